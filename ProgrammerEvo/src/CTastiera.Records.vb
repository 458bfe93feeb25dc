' Holds one keypad's settings for CTastiera and converts them between three forms: a value object
' (rkKeyPadVO) with strings and Booleans, a packed fixed-size record (rkKeyPad) with byte arrays
' and Short flags, and a TASTIERA XML element. The two init methods copy every field across, one
' in each direction, turning strings into byte arrays and Booleans into Shorts and back. SaveXml
' writes a TASTIERA element that LoadFromXml can read back, and IsValidNode recognises that
' element by name. The class-level methods act on the mKeyPad value object.
Imports System.Runtime.InteropServices
Imports System.Xml
Partial Friend Class CTastiera

    ''' <summary>
    ''' A structure field, so calls through it such as LoadFromXml and the bit change in
    ''' SgianciaAreaComune change the stored copy in place. Its arrays stay Nothing until Initialize
    ''' or an init from a record sets them.
    ''' </summary>
    Private mKeyPad As rkKeyPadVO


    ''' <summary>
    ''' Clears only bit nArea of the AreeTastiera mask and leaves the other area bits as they are.
    ''' </summary>
    Public Sub SgianciaAreaComune(ByVal nArea As Short)
        ' Worked example: AreeTastiera = 15 (binary 1111) and nArea = 2 give mask Not 4, so the
        ' result is 11 (binary 1011). For nArea 8 through 62 the mask's low eight bits are all
        ' ones, so the byte does not change.
        Me.mKeyPad.AreeTastiera = CByte(Me.mKeyPad.AreeTastiera And (Not CLng(2 ^ nArea)))
    End Sub

    ''' <summary>
    ''' Returns the result of the value object's loader: True only if every child element of root
    ''' was parsed without an exception.
    ''' </summary>
    Public Function LoadFromXml(ByVal root As XmlNode) As Boolean
        Return Me.mKeyPad.LoadFromXml(root)
    End Function

    ''' <summary>
    ''' Lets a caller check that a node is a TASTIERA element before handing it to LoadFromXml.
    ''' </summary>
    Public Shared Function IsValidNode(ByVal root As XmlNode) As Boolean
        Return rkKeyPadVO.IsValidNode(root)
    End Function

    ''' <summary>
    ''' Pack:=1 lays the fields out back to back with no padding, so each field's byte count adds
    ''' directly to the record size. Each VBFixedArray(n) gives n + 1 elements.
    ''' </summary>
    <StructLayout(LayoutKind.Sequential, Pack:=1)> _
        Private Structure rkKeyPad
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=1)> _
        <VBFixedArray(0)> Dim IDChar() As Byte    ' 1
        Dim Numero As Short   ' 2 
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=25)> _
        <VBFixedArray(24)> Dim Nome() As Byte    ' 25
        Dim Presente As Short
        Dim NLinee As Short   ' 2
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=50)> _
        <VBFixedArray(49)> Dim Descrizione() As Byte    ' 50
        Dim Escluso As Short
        Dim ModuloIngressi As Short  ' 2
        Dim AreeTastiera As Byte 'bit per ogni area  1= abilitata 0 = disabilitata
        Dim IlluminazioneTasti As Byte 'intensità illuminazione 0..n da definire
        Dim IlluminazioneLCD As Byte 'intensità illuminazione 0..n da definire
        Dim LED As Byte ' FIREb0 -AUXb1
        Dim Buzzer As Byte
        Dim TempoIlluminazione As Short 'Secondi
        Dim Contrasto As Short 'molt.x 5 dati da TM=4bit +intesità =4bit  per ogni dispositivo associato a un tasto   15	
        <VBFixedArray(11)> Dim AzioneTasto() As Byte  '12
        <VBFixedArray(11)> Dim UscitaTasto() As Short  '12

        Dim ToBeSend As Short
        <VBFixedArray(11)> Dim SecondaAzioneTasto() As Byte  '12
        <VBFixedArray(11)> Dim SecondaUscitaTasto() As Short  '12

        <VBFixedArray(11)> Dim AbilitazioneSuperTasti() As Int32 '48
        Dim ModelloTastiera As Byte
        Dim PartTotSuper As Int32

        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=76)> _
        <VBFixedArray(75)> Dim Void() As Byte   '76

        ''' <summary>
        ''' Fills the record from a value object. It is the reverse of rkKeyPadVO.init.
        ''' </summary>
        Public Sub init(ByVal valueObject As rkKeyPadVO)
            ' Strings become byte arrays through the helper; the record's fixed sizes are 1, 25
            ' and 50 bytes.
            IDChar = StringToBytesArray(valueObject.IDChar)
            Nome = StringToBytesArray(valueObject.Nome)
            Descrizione = StringToBytesArray(valueObject.Descrizione)
            ' Booleans are stored as Shorts in the record through the helper, and UInt16ToBoolean
            ' turns them back.
            Escluso = BooleanToUInt16(valueObject.Escluso)
            Presente = BooleanToUInt16(valueObject.Presente)
            ToBeSend = BooleanToUInt16(valueObject.ToBeSend)

            Numero = valueObject.Numero
         
            NLinee = valueObject.NLinee

            ModuloIngressi = valueObject.ModuloIngressi
            AreeTastiera = valueObject.AreeTastiera
            IlluminazioneTasti = valueObject.IlluminazioneTasti
            IlluminazioneLCD = valueObject.IlluminazioneLCD
            LED = valueObject.LED
            Buzzer = valueObject.Buzzer
            TempoIlluminazione = valueObject.TempoIlluminazione
            Contrasto = valueObject.Contrasto
            ' Array assignment copies only the reference, so after init the record and the value
            ' object share these five arrays, and a change made through one shows in the other.
            AzioneTasto = valueObject.AzioneTasto
            UscitaTasto = valueObject.UscitaTasto
            SecondaAzioneTasto = valueObject.SecondaAzioneTasto
            SecondaUscitaTasto = valueObject.SecondaUscitaTasto
            AbilitazioneSuperTasti = valueObject.AbilitazioneSuperTasti
            ModelloTastiera = valueObject.ModelloTastiera
            PartTotSuper = valueObject.PartTotSuper
        End Sub
    End Structure
    ''' <summary>
    ''' Working form of a keypad, with text as String and flags as Boolean. SaveXml and LoadFromXml
    ''' read and write this form.
    ''' </summary>
    Private Structure rkKeyPadVO
        Dim IDChar As String    ' 1
        Dim Numero As Short   ' 2 
        Dim Nome As String    ' 25 
        Dim Presente As Boolean
        Dim NLinee As Short   ' 2
        Dim Descrizione As String    ' 50 
        Dim Escluso As Boolean
        Dim ModuloIngressi As Short  ' 2
        Dim AreeTastiera As Byte 'bit per ogni area  1= abilitata 0 = disabilitata
        Dim IlluminazioneTasti As Byte 'intensità illuminazione 0..n da definire
        Dim IlluminazioneLCD As Byte 'intensità illuminazione 0..n da definire
        Dim LED As Byte ' FIREb0 -AUXb1
        Dim Buzzer As Byte
        Dim TempoIlluminazione As Short 'Secondi
        Dim Contrasto As Short 'molt.x 5 dati da TM=4bit +intesità =4bit  per ogni dispositivo associato a un tasto   15	
        Dim AzioneTasto() As Byte  '12
        Dim UscitaTasto() As Short  '12
        Dim ToBeSend As Boolean
        Dim SecondaAzioneTasto() As Byte  '12
        Dim SecondaUscitaTasto() As Short  '12
        Dim AbilitazioneSuperTasti() As Int32 '48
        Dim ModelloTastiera As Byte
        Dim PartTotSuper As Int32

        ''' <summary>
        ''' Gives each array 12 elements (indexes 0 to 11), matching the record's VBFixedArray(11).
        ''' Call this before LoadFromXml, because the loader tests the arrays' Length and fills only
        ''' existing slots.
        ''' </summary>
        Public Sub Initialize()
            ReDim AzioneTasto(11)
            ReDim UscitaTasto(11)
            ReDim SecondaAzioneTasto(11)
            ReDim SecondaUscitaTasto(11)
            ReDim AbilitazioneSuperTasti(11)
        End Sub

        ''' <summary>
        ''' Fills the value object from a packed record, converting byte arrays to strings and Short
        ''' flags to Booleans.
        ''' </summary>
        Public Sub init(ByVal record As rkKeyPad)

            IDChar = BytesArrayToString(record.IDChar)
            Nome = BytesArrayToString(record.Nome)
            Descrizione = BytesArrayToString(record.Descrizione)
            Escluso = UInt16ToBoolean(record.Escluso)
            Presente = UInt16ToBoolean(record.Presente)
            ToBeSend = UInt16ToBoolean(record.ToBeSend)
            Numero = record.Numero

            NLinee = record.NLinee

            ModuloIngressi = record.ModuloIngressi
            AreeTastiera = record.AreeTastiera
            IlluminazioneTasti = record.IlluminazioneTasti
            IlluminazioneLCD = record.IlluminazioneLCD
            LED = record.LED
            Buzzer = record.Buzzer
            TempoIlluminazione = record.TempoIlluminazione
            Contrasto = record.Contrasto
            ' Takes over the record's array references, so the value object's arrays end up the
            ' same length as the record's.
            AzioneTasto = record.AzioneTasto
            UscitaTasto = record.UscitaTasto
            SecondaAzioneTasto = record.SecondaAzioneTasto
            SecondaUscitaTasto = record.SecondaUscitaTasto
            AbilitazioneSuperTasti = record.AbilitazioneSuperTasti
            ModelloTastiera = record.ModelloTastiera
            PartTotSuper = record.PartTotSuper
        End Sub

        ''' <summary>
        ''' Appends one TASTIERA element under xmodinput, with one child per scalar field and a
        ''' container for each array.
        ''' </summary>
        Public Sub SaveXml(ByVal xmodinput As XmlNode)
            ' A missing parent writes nothing and raises no error.
            If xmodinput Is Nothing Then Return
            Dim NodoRoot As XmlNode
            ' Uses the parent's OwnerDocument, so xmodinput must be a node inside a document. An
            ' XmlDocument passed directly has no OwnerDocument.
            NodoRoot = xmodinput.OwnerDocument.CreateNode(XmlNodeType.Element, "TASTIERA", "")
            xmodinput.AppendChild(NodoRoot)

            Dim figlio As XmlNode

            figlio = NodoRoot.OwnerDocument.CreateNode(XmlNodeType.Element, "IDChar", "")
            figlio.InnerText = Me.IDChar.ToString
            NodoRoot.AppendChild(figlio)

            figlio = NodoRoot.OwnerDocument.CreateNode(XmlNodeType.Element, "Nome", "")
            figlio.InnerText = Me.Nome.ToString
            NodoRoot.AppendChild(figlio)

            figlio = NodoRoot.OwnerDocument.CreateNode(XmlNodeType.Element, "Descrizione", "")
            figlio.InnerText = Me.Descrizione.ToString
            NodoRoot.AppendChild(figlio)

            figlio = NodoRoot.OwnerDocument.CreateNode(XmlNodeType.Element, "Escluso", "")
            ' Booleans are written as "True" or "False", which Convert.ToBoolean in LoadFromXml
            ' accepts.
            figlio.InnerText = Me.Escluso.ToString
            NodoRoot.AppendChild(figlio)

            figlio = NodoRoot.OwnerDocument.CreateNode(XmlNodeType.Element, "Presente", "")
            figlio.InnerText = Me.Presente.ToString
            NodoRoot.AppendChild(figlio)

            figlio = NodoRoot.OwnerDocument.CreateNode(XmlNodeType.Element, "Numero", "")
            figlio.InnerText = Me.Numero.ToString
            NodoRoot.AppendChild(figlio)

            figlio = NodoRoot.OwnerDocument.CreateNode(XmlNodeType.Element, "NLinee", "")
            figlio.InnerText = Me.NLinee.ToString
            NodoRoot.AppendChild(figlio)

            figlio = NodoRoot.OwnerDocument.CreateNode(XmlNodeType.Element, "ModuloIngressi", "")
            figlio.InnerText = Me.ModuloIngressi.ToString
            NodoRoot.AppendChild(figlio)

            figlio = NodoRoot.OwnerDocument.CreateNode(XmlNodeType.Element, "AreeTastiera", "")
            figlio.InnerText = Me.AreeTastiera.ToString
            NodoRoot.AppendChild(figlio)

            figlio = NodoRoot.OwnerDocument.CreateNode(XmlNodeType.Element, "IlluminazioneTasti", "")
            figlio.InnerText = Me.IlluminazioneTasti.ToString
            NodoRoot.AppendChild(figlio)

            figlio = NodoRoot.OwnerDocument.CreateNode(XmlNodeType.Element, "IlluminazioneLCD", "")
            figlio.InnerText = Me.IlluminazioneLCD.ToString
            NodoRoot.AppendChild(figlio)


            figlio = NodoRoot.OwnerDocument.CreateNode(XmlNodeType.Element, "LED", "")
            figlio.InnerText = Me.LED.ToString
            NodoRoot.AppendChild(figlio)

            figlio = NodoRoot.OwnerDocument.CreateNode(XmlNodeType.Element, "Buzzer", "")
            figlio.InnerText = Me.Buzzer.ToString
            NodoRoot.AppendChild(figlio)


            figlio = NodoRoot.OwnerDocument.CreateNode(XmlNodeType.Element, "TempoIlluminazione", "")
            figlio.InnerText = Me.TempoIlluminazione.ToString
            NodoRoot.AppendChild(figlio)

            figlio = NodoRoot.OwnerDocument.CreateNode(XmlNodeType.Element, "Contrasto", "")
            figlio.InnerText = Me.Contrasto.ToString
            NodoRoot.AppendChild(figlio)

            ' A Nothing or empty array writes no container at all. LoadFromXml then finds no
            ' matching element and leaves that array as it was.
            If Me.AzioneTasto IsNot Nothing AndAlso Me.AzioneTasto.Length > 0 Then
                figlio = NodoRoot.OwnerDocument.CreateNode(XmlNodeType.Element, "AzioneTasto", "")
                NodoRoot.AppendChild(figlio)
                For t As Integer = 0 To Me.AzioneTasto.Length - 1
                    Dim nodo As XmlNode
                    ' Children are named with their index appended, for example AzioneTasto0 to
                    ' AzioneTasto11 for a 12-element array. The loader ignores these names and
                    ' reads the children by position.
                    nodo = NodoRoot.OwnerDocument.CreateNode(XmlNodeType.Element, "AzioneTasto" & t.ToString, "")
                    nodo.InnerText = Me.AzioneTasto(t).ToString
                    figlio.AppendChild(nodo)
                Next
            End If

            If Me.UscitaTasto IsNot Nothing AndAlso Me.UscitaTasto.Length > 0 Then
                figlio = NodoRoot.OwnerDocument.CreateNode(XmlNodeType.Element, "UscitaTasto", "")
                NodoRoot.AppendChild(figlio)
                For t As Integer = 0 To Me.UscitaTasto.Length - 1
                    Dim nodo As XmlNode
                    nodo = NodoRoot.OwnerDocument.CreateNode(XmlNodeType.Element, "UscitaTasto" & t.ToString, "")
                    nodo.InnerText = Me.UscitaTasto(t).ToString
                    figlio.AppendChild(nodo)
                Next
            End If

            If Me.SecondaAzioneTasto IsNot Nothing AndAlso Me.SecondaAzioneTasto.Length > 0 Then
                figlio = NodoRoot.OwnerDocument.CreateNode(XmlNodeType.Element, "SecondaAzioneTasto", "")
                NodoRoot.AppendChild(figlio)
                For t As Integer = 0 To Me.SecondaAzioneTasto.Length - 1
                    Dim nodo As XmlNode
                    nodo = NodoRoot.OwnerDocument.CreateNode(XmlNodeType.Element, "SecondaAzioneTasto" & t.ToString, "")
                    nodo.InnerText = Me.SecondaAzioneTasto(t).ToString
                    figlio.AppendChild(nodo)
                Next
            End If

            If Me.SecondaUscitaTasto IsNot Nothing AndAlso Me.SecondaUscitaTasto.Length > 0 Then
                figlio = NodoRoot.OwnerDocument.CreateNode(XmlNodeType.Element, "SecondaUscitaTasto", "")
                NodoRoot.AppendChild(figlio)
                For t As Integer = 0 To Me.SecondaUscitaTasto.Length - 1
                    Dim nodo As XmlNode
                    nodo = NodoRoot.OwnerDocument.CreateNode(XmlNodeType.Element, "SecondaUscitaTasto" & t.ToString, "")
                    nodo.InnerText = Me.SecondaUscitaTasto(t).ToString
                    figlio.AppendChild(nodo)
                Next
            End If

            If Me.AbilitazioneSuperTasti IsNot Nothing AndAlso Me.AbilitazioneSuperTasti.Length > 0 Then
                figlio = NodoRoot.OwnerDocument.CreateNode(XmlNodeType.Element, "AbilitazioneSuperTasti", "")
                NodoRoot.AppendChild(figlio)
                For t As Integer = 0 To Me.AbilitazioneSuperTasti.Length - 1
                    Dim nodo As XmlNode
                    nodo = NodoRoot.OwnerDocument.CreateNode(XmlNodeType.Element, "AbilitazioneSuperTasti" & t.ToString, "")
                    nodo.InnerText = Me.AbilitazioneSuperTasti(t).ToString
                    figlio.AppendChild(nodo)
                Next
            End If

            'ModelloTastiera
            figlio = NodoRoot.OwnerDocument.CreateNode(XmlNodeType.Element, "ModelloTastiera", "")
            figlio.InnerText = Me.ModelloTastiera.ToString
            NodoRoot.AppendChild(figlio)

            'PartTotSuper
            figlio = NodoRoot.OwnerDocument.CreateNode(XmlNodeType.Element, "PartTotSuper", "")
            figlio.InnerText = Me.PartTotSuper.ToString
            NodoRoot.AppendChild(figlio)
        End Sub

        ''' <summary>
        ''' Compares only the element name, case-sensitively, with the TASTIERA name that SaveXml
        ''' creates.
        ''' </summary>
        Public Shared Function IsValidNode(ByVal node As XmlNode) As Boolean
            If node.Name = "TASTIERA" Then Return True
            Return False
        End Function

        ''' <summary>
        ''' Reads a TASTIERA element made by SaveXml. Each child is matched by name, so the order of
        ''' the scalar elements does not matter, and unknown names are skipped.
        ''' </summary>
        Public Function LoadFromXml(ByVal root As XmlNode) As Boolean
            Dim mError As String = String.Empty
            LoadFromXml = False
            Try
                ' Elements missing from the XML leave their fields at their current values, so a
                ' load merges into what the structure already holds.
                For Each CurrentLeaf As XmlNode In root.ChildNodes
                    Dim tempNode As XmlNode : tempNode = CurrentLeaf : mError = CStr(tempNode.Name)
                    Select Case tempNode.Name
                        Case "IDChar" : Me.IDChar = CurrentLeaf.InnerText
                        ' Short fields are parsed as Int32 and then narrowed. Text outside -32768
                        ' to 32767 throws an OverflowException here; for example, "40000" makes
                        ' the method return False.
                        Case "Numero" : Me.Numero = CShort(Convert.ToInt32(CurrentLeaf.InnerText))
                        Case "Nome" : Me.Nome = CurrentLeaf.InnerText
                        ' Accepts "True" or "False" in any letter case; other text throws a
                        ' FormatException, which the Catch handles.
                        Case "Presente" : Me.Presente = Convert.ToBoolean(CurrentLeaf.InnerText)
                        Case "NLinee" : Me.NLinee = CShort(Convert.ToInt32(CurrentLeaf.InnerText))
                        Case "Descrizione" : Me.Descrizione = CurrentLeaf.InnerText
                        Case "Escluso" : Me.Escluso = Convert.ToBoolean(CurrentLeaf.InnerText)
                        Case "ModuloIngressi" : Me.ModuloIngressi = CShort(Convert.ToInt32(CurrentLeaf.InnerText))
                        ' Byte fields accept only 0 to 255; "256" or empty text throws and the
                        ' load fails.
                        Case "AreeTastiera" : Me.AreeTastiera = Convert.ToByte(CurrentLeaf.InnerText)
                        Case "IlluminazioneTasti" : Me.IlluminazioneTasti = Convert.ToByte(CurrentLeaf.InnerText)
                        Case "IlluminazioneLCD" : Me.IlluminazioneLCD = Convert.ToByte(CurrentLeaf.InnerText)
                        Case "LED" : Me.LED = Convert.ToByte(CurrentLeaf.InnerText)
                        Case "Buzzer" : Me.Buzzer = Convert.ToByte(CurrentLeaf.InnerText)
                        Case "TempoIlluminazione" : Me.TempoIlluminazione = CShort(Convert.ToInt32(CurrentLeaf.InnerText))
                        Case "Contrasto" : Me.Contrasto = CShort(Convert.ToInt32(CurrentLeaf.InnerText))
                        ' Array children are taken by position under the container: the first
                        ' child goes into element 0, and so on.
                        Case "AzioneTasto"
                            For f As Integer = 0 To CurrentLeaf.ChildNodes.Count - 1
                                ' Extra children beyond the array's length are ignored. Fewer
                                ' children leave the remaining elements unchanged. For example, 14
                                ' children fill only elements 0 to 11.
                                If f > Me.AzioneTasto.Length - 1 Then Exit For
                                AzioneTasto(f) = Convert.ToByte(CurrentLeaf.ChildNodes(f).InnerText)
                            Next
                        Case "UscitaTasto"
                            For f As Integer = 0 To CurrentLeaf.ChildNodes.Count - 1
                                If f > Me.UscitaTasto.Length - 1 Then Exit For
                                UscitaTasto(f) = CShort(Convert.ToInt32(CurrentLeaf.ChildNodes(f).InnerText))
                            Next

                        Case "SecondaAzioneTasto"
                            For f As Integer = 0 To CurrentLeaf.ChildNodes.Count - 1
                                If f > Me.SecondaAzioneTasto.Length - 1 Then Exit For
                                SecondaAzioneTasto(f) = Convert.ToByte(CurrentLeaf.ChildNodes(f).InnerText)
                            Next
                        Case "SecondaUscitaTasto"
                            For f As Integer = 0 To CurrentLeaf.ChildNodes.Count - 1
                                If f > Me.SecondaUscitaTasto.Length - 1 Then Exit For
                                SecondaUscitaTasto(f) = CShort(Convert.ToInt32(CurrentLeaf.ChildNodes(f).InnerText))
                            Next

                        Case "AbilitazioneSuperTasti"
                            For f As Integer = 0 To CurrentLeaf.ChildNodes.Count - 1
                                If f > Me.AbilitazioneSuperTasti.Length - 1 Then Exit For
                                AbilitazioneSuperTasti(f) = Convert.ToInt32(CurrentLeaf.ChildNodes(f).InnerText)
                            Next

                        Case "ModelloTastiera" : Me.ModelloTastiera = Convert.ToByte(CurrentLeaf.InnerText)

                        Case "PartTotSuper" : Me.PartTotSuper = Convert.ToInt32(CurrentLeaf.InnerText)
                    End Select
                Next
                ' Reached only when every child has parsed, so True means the whole element was
                ' read.
                LoadFromXml = True
            Catch ex As Exception
                mError = ex.Message
            End Try
        End Function

    End Structure

End Class
