' Wraps one action record: mAzione holds its fields, which move between a 215-byte fixed-length
' file record, an AZIONE XML element, a profile file section, a tree node and a report table row.
' Salva and Carica convert through the packed rkAzione structure, while the XML path goes through
' rkAzioneVO itself. A setter that really changes a value marks the record for sending and asks
' the parent CCentrale to reset a CRC when editing is enabled. Importa and the XML loader write
' mAzione directly and so flag nothing. strSezione, the profile section used by Esporta and
' Importa, is rebuilt only when Numero or Area is read or set, so one of those must run before
' exporting or importing.
Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic.Compatibility
Friend Class CAzione

    ''' <summary>
    ''' Salva appends this action's AZIONE element under this node; while it is Nothing, SaveXml
    ''' returns without writing.
    ''' </summary>
    Private xmlParentNode As Xml.XmlNode
    Public Property XNode() As Xml.XmlNode
        Get
            XNode = xmlParentNode
        End Get
        Set(ByVal value As System.Xml.XmlNode)
            xmlParentNode = value
        End Set
    End Property

    ''' <summary>
    ''' Owning CCentrale, which may be Nothing; Nome and AzzeraCRCAzione check for that before using
    ''' it.
    ''' </summary>
    Private mParent As CCentrale

    Public Property IDChar() As String
        Get
            IDChar = mAzione.IDChar
        End Get
        Set(ByVal value As String)
            If mParent.EditEnabled Then
            End If
        End Set
    End Property

    Public Property Nome() As String
        Get
            ' Reads are trimmed, but the setter stores the value as given, untrimmed.
            Nome = Trim(mAzione.Nome)
        End Get
        Set(ByVal value As String)
            ' StrComp returns nonzero when the trimmed texts differ under a case-sensitive binary
            ' compare, so a change only in outer spaces flags nothing while a change of case does.
            ' A name change marks the parent's name list for sending, not this record's ToBeSend.
            If StrComp(Trim(mAzione.Nome), Trim(value), CompareMethod.Binary) Then
                If Not mParent Is Nothing Then
                    If mParent.EditEnabled Then
                        mParent.ToBeSent_Nomi(18) = True
                        mParent.AzzeraCRC(47)
                    End If
                End If
            End If
            ' Assigned even when unchanged or when there is no parent.
            mAzione.Nome = value
        End Set
    End Property

    ''' <summary>
    ''' Shared change hook for the setters: the parent resets its CRC only when a parent exists and
    ''' editing is enabled, so with no parent a change is tracked only through ToBeSend.
    ''' </summary>
    Private Sub AzzeraCRCAzione(ByVal Area As Integer)
        If Not mParent Is Nothing Then
            If mParent.EditEnabled Then
                mParent.AzzeraCRC(41) ' Azione
            End If
        End If
    End Sub

    Public Property Numero() As Short
        Get
            Numero = mAzione.Numero
            ' Reading Numero also refreshes strSezione: the localized prefix plus the running
            ' number (Area - 1) * NMAX_AZIONI + Numero, so Area 2 with Numero 5 gives NMAX_AZIONI
            ' + 5.
            strSezione = GetLocaleString(IDLingua, "str" & 1343) & " " & (mAzione.Area - 1) * NMAX_AZIONI + mAzione.Numero
        End Get
        Set(ByVal value As Short)
            ' Both sides are turned into text before comparing, so 5 against 5 counts as unchanged
            ' and raises no flag.
            If Not StrComp(Trim(mAzione.Numero), Trim(value), CompareMethod.Binary) = 0 Then
                mAzione.ToBeSend = True
                AzzeraCRCAzione(mAzione.Area)
            End If
            mAzione.Numero = value
            ' Rebuilt after the assignment so the section name follows the new number.
            strSezione = GetLocaleString(IDLingua, "str" & 1343) & " " & (mAzione.Area - 1) * NMAX_AZIONI + mAzione.Numero
        End Set
    End Property

    Public Property Definita() As Boolean
        Get
            Definita = mAzione.Definita
        End Get
        Set(ByVal value As Boolean)
            ' Same pattern as the other field setters below: only a real change sets ToBeSend and
            ' resets the CRC, while the assignment always happens.
            If Not mAzione.Definita = value Then
                mAzione.ToBeSend = True
                AzzeraCRCAzione(mAzione.Area)
            End If
            mAzione.Definita = value
        End Set
    End Property

    Public Property Area() As Short
        Get
            Area = mAzione.Area
            strSezione = GetLocaleString(IDLingua, "str" & 1343) & " " & (mAzione.Area - 1) * NMAX_AZIONI + mAzione.Numero
        End Get
        Set(ByVal value As Short)
            If Not mAzione.Area = value Then
                mAzione.ToBeSend = True
                ' Runs before the assignment, so it receives the old Area.
                AzzeraCRCAzione(mAzione.Area)
            End If
            mAzione.Area = value
            ' Rebuilt after the assignment so the section name follows the new area.
            strSezione = GetLocaleString(IDLingua, "str" & 1343) & " " & (mAzione.Area - 1) * NMAX_AZIONI + mAzione.Numero
        End Set
    End Property

    Public Property Tipo() As Byte
        Get
            Tipo = mAzione.Tipo
        End Get
        Set(ByVal value As Byte)
            If Not (mAzione.Tipo = value) Then
                mAzione.ToBeSend = True
                AzzeraCRCAzione(mAzione.Area)
            End If
            mAzione.Tipo = value
        End Set
    End Property

    Public Property TipoProg() As Byte
        Get
            TipoProg = mAzione.TipoProg
        End Get
        Set(ByVal value As Byte)
            If Not mAzione.TipoProg = value Then
                mAzione.ToBeSend = True
                AzzeraCRCAzione(mAzione.Area)
            End If
            mAzione.TipoProg = value
        End Set
    End Property

    Public Property Settimana() As Byte
        Get
            Settimana = mAzione.Settimana
        End Get
        Set(ByVal value As Byte)
            If Not mAzione.Settimana = value Then
                mAzione.ToBeSend = True
                AzzeraCRCAzione(mAzione.Area)
            End If
            mAzione.Settimana = value
        End Set
    End Property

    Public Property AnnoInizio() As Short
        Get
            AnnoInizio = mAzione.AnnoInizio
        End Get
        Set(ByVal value As Short)
            If Not mAzione.AnnoInizio = value Then
                mAzione.ToBeSend = True
                AzzeraCRCAzione(mAzione.Area)
            End If
            mAzione.AnnoInizio = value
        End Set
    End Property

    Public Property AnnoFine() As Short
        Get
            AnnoFine = mAzione.AnnoFine
        End Get
        Set(ByVal value As Short)
            If Not mAzione.AnnoFine = value Then
                mAzione.ToBeSend = True
                AzzeraCRCAzione(mAzione.Area)
            End If
            mAzione.AnnoFine = value
        End Set
    End Property

    Public Property MeseInizio() As Byte
        Get
            MeseInizio = mAzione.MeseInizio
        End Get
        Set(ByVal value As Byte)
            If Not mAzione.MeseInizio = value Then
                mAzione.ToBeSend = True
                AzzeraCRCAzione(mAzione.Area)
            End If
            mAzione.MeseInizio = value
        End Set
    End Property

    Public Property MeseFine() As Byte
        Get
            MeseFine = mAzione.MeseFine
        End Get
        Set(ByVal value As Byte)
            If Not mAzione.MeseFine = value Then
                mAzione.ToBeSend = True
                AzzeraCRCAzione(mAzione.Area)
            End If
            mAzione.MeseFine = value
        End Set
    End Property

    Public Property GiornoInizio() As Byte
        Get
            GiornoInizio = mAzione.GiornoInizio
        End Get
        Set(ByVal value As Byte)
            If Not mAzione.GiornoInizio = value Then
                mAzione.ToBeSend = True
                AzzeraCRCAzione(mAzione.Area)
            End If
            mAzione.GiornoInizio = value
        End Set
    End Property

    Public Property GiornoFine() As Byte
        Get
            GiornoFine = mAzione.GiornoFine
        End Get
        Set(ByVal value As Byte)
            If Not mAzione.GiornoFine = value Then
                mAzione.ToBeSend = True
                AzzeraCRCAzione(mAzione.Area)
            End If
            mAzione.GiornoFine = value
        End Set
    End Property

    Public Property OraAzione() As Byte
        Get
            OraAzione = mAzione.OraAzione
        End Get
        Set(ByVal value As Byte)
            If Not mAzione.OraAzione = value Then
                mAzione.ToBeSend = True
                AzzeraCRCAzione(mAzione.Area)
            End If
            mAzione.OraAzione = value
        End Set
    End Property

    Public Property MinAzione() As Byte
        Get
            MinAzione = mAzione.MinAzione
        End Get
        Set(ByVal value As Byte)
            If Not mAzione.MinAzione = value Then
                mAzione.ToBeSend = True
                AzzeraCRCAzione(mAzione.Area)
            End If
            mAzione.MinAzione = value
        End Set
    End Property

    Public Property ParAzione() As Byte
        Get
            ParAzione = mAzione.ParAzione
        End Get
        Set(ByVal value As Byte)
            If Not mAzione.ParAzione = value Then
                mAzione.ToBeSend = True
                AzzeraCRCAzione(mAzione.Area)
            End If
            mAzione.ParAzione = value
        End Set
    End Property

    Public Property ToBeSend() As Boolean
        Get
            ToBeSend = mAzione.ToBeSend
        End Get
        Set(ByVal Value As Boolean)
            ' Written directly, with no CRC reset; the constructor uses it to start with no
            ' pending send.
            mAzione.ToBeSend = Value
        End Set
    End Property
    ''' <summary>
    ''' In-memory form of the record, with text held as String and flags as Boolean; init fills it
    ''' from the file record, LoadFromXml from an AZIONE element, and SaveXml writes it out as XML.
    ''' </summary>
    Private Structure rkAzioneVO
        Dim IDChar As String
        Dim Numero As Short
        Dim Nome As String
        Dim Area As Short
        Dim Definita As Boolean
        Dim Tipo As Byte
        Dim TipoProg As Byte
        Dim Settimana As Byte
        Dim AnnoInizio As Short
        Dim AnnoFine As Short
        Dim MeseInizio As Byte
        Dim MeseFine As Byte
        Dim GiornoInizio As Byte
        Dim GiornoFine As Byte
        Dim OraAzione As Byte
        Dim MinAzione As Byte
        Dim ParAzione As Byte
        Dim ToBeSend As Boolean
        ''' <summary>
        ''' Converts a record read by Carica: byte arrays become strings and 16-bit flags become
        ''' Booleans, and ToBeSend is also taken from the file.
        ''' </summary>
        Public Sub init(ByVal record As rkAzione)
            IDChar = BytesArrayToString(record.IDChar)
            Nome = BytesArrayToString(record.Nome)
            ToBeSend = UInt16ToBoolean(record.ToBeSend)
            Definita = UInt16ToBoolean(record.Definita)
            Area = record.Area
            Numero = record.Numero
            Tipo = record.Tipo
            TipoProg = record.TipoProg
            Settimana = record.Settimana
            AnnoInizio = record.AnnoInizio
            AnnoFine = record.AnnoFine
            MeseInizio = record.MeseInizio
            MeseFine = record.MeseFine
            GiornoInizio = record.GiornoInizio
            GiornoFine = record.GiornoFine
            OraAzione = record.OraAzione
            MinAzione = record.MinAzione
            ParAzione = record.ParAzione
        End Sub

        ''' <summary>
        ''' Appends one AZIONE element with one child per field in a fixed order. ToBeSend is not
        ''' written, so a reload through LoadFromXml leaves ToBeSend as it was. Booleans are written
        ''' as their ToString text, which Convert.ToBoolean reads back.
        ''' </summary>
        Public Sub SaveXml(ByVal xarea As Xml.XmlNode)
            If (xarea Is Nothing) Then Return

            Dim NodeAzione As Xml.XmlNode
            NodeAzione = xarea.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "AZIONE", "")
            xarea.AppendChild(NodeAzione)

            Dim NodeData As Xml.XmlNode
            NodeData = NodeAzione.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "IDChar", "")
            NodeData.InnerText = IDChar.ToString
            NodeAzione.AppendChild(NodeData)
            NodeData = NodeAzione.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "Nome", "")
            NodeData.InnerText = Nome.ToString
            NodeAzione.AppendChild(NodeData)
            NodeData = NodeAzione.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "Definita", "")
            NodeData.InnerText = Definita.ToString
            NodeAzione.AppendChild(NodeData)
            NodeData = NodeAzione.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "Area", "")
            NodeData.InnerText = Area.ToString
            NodeAzione.AppendChild(NodeData)
            NodeData = NodeAzione.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "Numero", "")
            NodeData.InnerText = Numero.ToString
            NodeAzione.AppendChild(NodeData)
            NodeData = NodeAzione.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "Tipo", "")
            NodeData.InnerText = Tipo.ToString
            NodeAzione.AppendChild(NodeData)
            NodeData = NodeAzione.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "TipoProg", "")
            NodeData.InnerText = TipoProg.ToString
            NodeAzione.AppendChild(NodeData)
            NodeData = NodeAzione.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "Settimana", "")
            NodeData.InnerText = Settimana.ToString
            NodeAzione.AppendChild(NodeData)
            NodeData = NodeAzione.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "AnnoInizio", "")
            NodeData.InnerText = AnnoInizio.ToString
            NodeAzione.AppendChild(NodeData)
            NodeData = NodeAzione.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "AnnoFine", "")
            NodeData.InnerText = AnnoFine.ToString
            NodeAzione.AppendChild(NodeData)
            NodeData = NodeAzione.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "MeseInizio", "")
            NodeData.InnerText = MeseInizio.ToString
            NodeAzione.AppendChild(NodeData)
            NodeData = NodeAzione.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "MeseFine", "")
            NodeData.InnerText = MeseFine.ToString
            NodeAzione.AppendChild(NodeData)
            NodeData = NodeAzione.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "GiornoInizio", "")
            NodeData.InnerText = GiornoInizio.ToString
            NodeAzione.AppendChild(NodeData)
            NodeData = NodeAzione.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "GiornoFine", "")
            NodeData.InnerText = GiornoFine.ToString
            NodeAzione.AppendChild(NodeData)
            NodeData = NodeAzione.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "OraAzione", "")
            NodeData.InnerText = OraAzione.ToString
            NodeAzione.AppendChild(NodeData)
            NodeData = NodeAzione.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "MinAzione", "")
            NodeData.InnerText = MinAzione.ToString
            NodeAzione.AppendChild(NodeData)
            NodeData = NodeAzione.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "ParAzione", "")
            NodeData.InnerText = ParAzione.ToString
            NodeAzione.AppendChild(NodeData)

        End Sub

        ''' <summary>
        ''' Matches the element name exactly, case included, as SaveXml writes it.
        ''' </summary>
        Public Shared Function IsValidNode(ByVal node As Xml.XmlNode) As Boolean
            Return (node.Name = "AZIONE")
        End Function
        ''' <summary>
        ''' Assigns the structure's own fields, not CAzione properties, so loading sets no ToBeSend
        ''' and resets no CRC. Children are matched by name, so their order does not matter, unknown
        ''' names are skipped, and a repeated name keeps its last value. The first text that fails
        ''' to convert or overflows its type, such as 300 for a Byte field, ends the loop with False
        ''' and keeps the fields assigned before it.
        ''' </summary>
        Public Function LoadFromXml(ByVal root As Xml.XmlNode) As Boolean
            Dim currName As String = String.Empty
            Dim bRet As Boolean = False
            Try
                For Each child As Xml.XmlNode In root.ChildNodes
                    currName = child.Name
                    Select Case CStr(child.Name)
                        Case "IDChar"
                            Me.IDChar = child.InnerText
                        Case "Numero"
                            ' The Int32 result is narrowed to Short implicitly under Option Strict
                            ' Off, which throws for values outside the Short range and so returns
                            ' False.
                            Me.Numero = Convert.ToInt32(child.InnerText)

                        Case "Nome"
                            Me.Nome = child.InnerText

                        Case "Definita"
                            Me.Definita = Convert.ToBoolean(child.InnerText)

                        Case "Area"
                            Me.Area = Convert.ToInt16(child.InnerText)

                        Case "Tipo"
                            Me.Tipo = Convert.ToByte(child.InnerText)
                        Case "TipoProg"
                            Me.TipoProg = Convert.ToByte(child.InnerText)
                        Case "Settimana"
                            Me.Settimana = Convert.ToByte(child.InnerText)
                        Case "AnnoInizio"
                            Me.AnnoInizio = Convert.ToInt16(child.InnerText)
                        Case "AnnoFine"
                            Me.AnnoFine = Convert.ToInt16(child.InnerText)
                        Case "MeseInizio"
                            Me.MeseInizio = Convert.ToByte(child.InnerText)
                        Case "MeseFine"
                            Me.MeseFine = Convert.ToByte(child.InnerText)
                        Case "GiornoInizio"
                            Me.GiornoInizio = Convert.ToByte(child.InnerText)
                        Case "GiornoFine"
                            Me.GiornoFine = Convert.ToByte(child.InnerText)
                        Case "OraAzione"
                            Me.OraAzione = Convert.ToByte(child.InnerText)
                        Case "MinAzione"
                            Me.MinAzione = Convert.ToByte(child.InnerText)
                        Case "ParAzione"
                            Me.ParAzione = Convert.ToByte(child.InnerText)

                    End Select
                Next
                bRet = True
            Catch ex As Exception
                ' The message is kept only in a local, so the caller sees just the False result.
                currName = ex.Message
            End Try
            Return bRet
        End Function

    End Structure
    ''' <summary>
    ''' Fixed file layout packed to 1 byte: 1 + 2 + 16 + 2 + 2 + 3 + 4 + 4 + 3 + 2 + 176 = 215
    ''' bytes, the size the constructor checks. Field order and sizes are the file format, so any
    ''' change here breaks reading of existing files.
    ''' </summary>
    <Runtime.InteropServices.StructLayout(Runtime.InteropServices.LayoutKind.Sequential, Pack:=1)> _
    Private Structure rkAzione
        <VBFixedArray(0), Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1)> Dim IDChar() As Byte
        Dim Numero As Short
        <VBFixedArray(15), Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=16)> Dim Nome() As Byte
        Dim Area As Short
        Dim Definita As Short
        Dim Tipo As Byte
        Dim TipoProg As Byte
        Dim Settimana As Byte
        Dim AnnoInizio As Short
        Dim AnnoFine As Short
        Dim MeseInizio As Byte
        Dim MeseFine As Byte
        Dim GiornoInizio As Byte
        Dim GiornoFine As Byte
        Dim OraAzione As Byte
        Dim MinAzione As Byte
        Dim ParAzione As Byte
        Dim ToBeSend As Short
        ''' <summary>
        ''' Trailing reserve that pads the record to 215 bytes; init does not set it.
        ''' </summary>
        <VBFixedArray(175), System.Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=176)> Dim Void() As Byte
        ''' <summary>
        ''' Reverse of rkAzioneVO.init: strings become byte arrays and Booleans become 16-bit
        ''' values, ready for FilePut.
        ''' </summary>
        Public Sub init(ByVal valueObject As rkAzioneVO)
            IDChar = StringToBytesArray(valueObject.IDChar)
            Nome = StringToBytesArray(valueObject.Nome)
            ToBeSend = BooleanToUInt16(valueObject.ToBeSend)
            Definita = BooleanToUInt16(valueObject.Definita)
            Numero = valueObject.Numero
            Area = valueObject.Area
            Tipo = valueObject.Tipo
            TipoProg = valueObject.TipoProg
            Settimana = valueObject.Settimana
            AnnoInizio = valueObject.AnnoInizio
            AnnoFine = valueObject.AnnoFine
            MeseInizio = valueObject.MeseInizio
            MeseFine = valueObject.MeseFine
            GiornoInizio = valueObject.GiornoInizio
            GiornoFine = valueObject.GiornoFine
            OraAzione = valueObject.OraAzione
            MinAzione = valueObject.MinAzione
            ParAzione = valueObject.ParAzione
        End Sub


    End Structure

    ''' <summary>
    ''' Working copy of every field; all properties read and write it.
    ''' </summary>
    Private mAzione As rkAzioneVO
    ''' <summary>
    ''' Profile section name for Esporta and Importa, set only by the Numero and Area accessors.
    ''' </summary>
    Private strSezione As String

    Private Sub Class_Initialize_Renamed(ByVal parent As CCentrale)
        Dim rk As rkAzione

        ' Len gives the record's file length. Any value other than 215 means the layout no longer
        ' matches the stored format; a message is shown, but construction goes on.
        If Len(rk) <> 215 Then
            MessageBox.Show(Me.ToString & " record size invalid " & CStr(Len(rk)))
        End If
        mParent = parent

        ' Defaults: IDChar Z, an empty name, Area 0, and start and end dates set to today, so
        ' DataInizio and DataFine return valid dates before any load.
        With mAzione
            .Nome = ""
            .IDChar = "Z"
            .Area = 0
            .GiornoInizio = Now.Day
            .MeseInizio = Now.Month
            .AnnoInizio = Now.Year
            .GiornoFine = Now.Day
            .MeseFine = Now.Month
            .AnnoFine = Now.Year
            .Definita = False
        End With
        Me.ToBeSend = False
    End Sub

    Public Sub New(ByVal parent As CCentrale)
        MyBase.New()
        Class_Initialize_Renamed(parent)
    End Sub

    ''' <summary>
    ''' Converts mAzione to the fixed record, writes it at position pos of the open file FileNr,
    ''' then appends its XML under XNode rather than under the xmlParentNode argument. Returns
    ''' Len(rk), which is 215.
    ''' </summary>
    Public Function Salva(ByVal FileNr As Short, ByVal pos As Integer, ByVal xmlParentNode As System.Xml.XmlNode) As Integer
        Dim rk As rkAzione

        rk.init(mAzione)
        FilePut(FileNr, rk, pos)
        Call mAzione.SaveXml(XNode)
        Salva = Len(rk)

    End Function

    ''' <summary>
    ''' Reads record RkNr of the open file FileNr into mAzione, replacing every field including
    ''' ToBeSend, and returns the record length. strSezione is not rebuilt here.
    ''' </summary>
    Public Function Carica(ByVal FileNr As Short, ByVal RkNr As Integer) As Integer
        Dim rk As rkAzione

        FileGet(FileNr, rk, RkNr)
        mAzione.init(rk)
        Carica = Len(rk)

    End Function

    ''' <summary>
    ''' Adds a child to Radice only for the tree named trvwCentrale and only for a defined action.
    ''' The text is IDChar, Area with at least one digit, Numero with two, then the trimmed name, so
    ''' Z, Area 2, Numero 5 and the name Ingresso give "Z205: Ingresso".
    ''' </summary>
    Public Sub AggiungiNodo(ByRef tvwCorr As System.Windows.Forms.TreeView, ByRef Radice As System.Windows.Forms.TreeNode)

        Dim nodX As System.Windows.Forms.TreeNode
        Dim blnAddNodo As Boolean
        Dim strKey, strText As String

        If tvwCorr.Name = "trvwCentrale" Then
            blnAddNodo = mAzione.Definita
            ' The key is set only when Radice's name starts with G; otherwise strKey stays Nothing
            ' and the check below adds no node.
            If Left(Radice.Name, 1) = "G" Then strKey = mAzione.IDChar & VB6.Format(mAzione.Area, "0") & VB6.Format(mAzione.Numero, "00")
            strText = mAzione.IDChar & VB6.Format(mAzione.Area, "0") & VB6.Format(mAzione.Numero, "00") & ": " & Trim(mAzione.Nome)
        End If

        ' Key, text and the defined flag must all be present; 23 is passed through as the image
        ' index.
        If blnAddNodo And Not IsNothing(strKey) And Not IsNothing(strText) Then
            nodX = Radice.Nodes.Add(strKey, strText, 23)
        End If

    End Sub

    ''' <summary>
    ''' First clears the selection when the selected node has Radice's name. It then removes Radice
    ''' itself, but only for a defined action, matching AggiungiNodo, which adds nodes only for
    ''' defined actions.
    ''' </summary>
    Public Sub EliminaNodo(ByRef tvwCorr As System.Windows.Forms.TreeView, ByRef Radice As System.Windows.Forms.TreeNode)

        If tvwCorr.SelectedNode.Name.Equals(Radice.Name) Then
            tvwCorr.SelectedNode = Nothing
        End If

        If mAzione.Definita Then
            Call Radice.Remove()
        End If

    End Sub

    ''' <summary>
    ''' Writes one key per field into section strSezione of the profile file. Key names are
    ''' localized strings, so export and import must run with the same IDLingua to match keys. The
    ''' "00" format only pads, so 5 becomes 05 while a four-digit year keeps all its digits.
    ''' </summary>
    Public Sub Esporta(ByRef NomeProFile As String)

        'Radice
        WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & 1067), VB6.Format(mAzione.Numero, "00"), NomeProFile)
        WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & 1357), Trim(mAzione.Nome), NomeProFile)
        ' Definita is passed as a Boolean and converted to text implicitly; Importa compares that
        ' text with Falso.Value.
        WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & 1057), mAzione.Definita, NomeProFile)
        WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & 1051), VB6.Format(mAzione.Area, "00"), NomeProFile)
        WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & 1358), VB6.Format(mAzione.Tipo, "00"), NomeProFile)
        WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & 1359), VB6.Format(mAzione.TipoProg, "00"), NomeProFile)
        WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & 1360), VB6.Format(mAzione.Settimana, "00"), NomeProFile)
        WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & 1361), VB6.Format(mAzione.AnnoInizio, "00"), NomeProFile)
        WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & 1362), VB6.Format(mAzione.MeseInizio, "00"), NomeProFile)
        WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & 1363), VB6.Format(mAzione.GiornoInizio, "00"), NomeProFile)
        WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & 1364), VB6.Format(mAzione.AnnoFine, "00"), NomeProFile)
        WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & 1365), VB6.Format(mAzione.MeseFine, "00"), NomeProFile)
        WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & 1366), VB6.Format(mAzione.GiornoFine, "00"), NomeProFile)
        WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & 1367), VB6.Format(mAzione.OraAzione, "00"), NomeProFile)
        WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & 1368), VB6.Format(mAzione.MinAzione, "00"), NomeProFile)
        WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & 1369), VB6.Format(mAzione.ParAzione, "00"), NomeProFile)
    End Sub

    ''' <summary>
    ''' Reads the same keys back straight into mAzione, so no ToBeSend flag or CRC reset follows. A
    ''' missing key falls back to the default shown: 1 for Numero, Area, months and days, the
    ''' current year for both years, and 0 for the rest. strSezione is used as it stands and is not
    ''' rebuilt from the imported Numero and Area.
    ''' </summary>
    Public Sub Importa(ByRef NomeProFile As String)

        ' Five-character fixed buffer that receives the Definita text.
        Dim NewValue As New VB6.FixedLengthString(5)

        'Tabella
        mAzione.Numero = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, "str" & 1067), 1, NomeProFile)
        GetPrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & 1057), "", NewValue.Value, Len(NewValue.Value) + 1, NomeProFile)
        ' Only text equal to Falso.Value gives False; any other text, including a missing key,
        ' gives True.
        mAzione.Definita = IIf(NewValue.Value = Falso.Value, False, True)
        ' The call writes into mAzione.Nome with a buffer size of its current length plus one, so
        ' the name read is limited by the length the name had before.
        GetPrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & 1357), "", mAzione.Nome, Len(mAzione.Nome) + 1, NomeProFile)
        mAzione.Area = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, "str" & 1051), 1, NomeProFile)
        mAzione.Tipo = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, "str" & 1358), 0, NomeProFile)
        mAzione.TipoProg = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, "str" & 1359), 0, NomeProFile)
        mAzione.Settimana = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, "str" & 1360), 0, NomeProFile)
        mAzione.AnnoInizio = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, "str" & 1361), Now.Year, NomeProFile)
        mAzione.MeseInizio = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, "str" & 1362), 1, NomeProFile)
        mAzione.GiornoInizio = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, "str" & 1363), 1, NomeProFile)
        mAzione.AnnoFine = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, "str" & 1364), Now.Year, NomeProFile)
        mAzione.MeseFine = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, "str" & 1365), 1, NomeProFile)
        mAzione.GiornoFine = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, "str" & 1366), 1, NomeProFile)
        mAzione.OraAzione = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, "str" & 1367), 0, NomeProFile)
        mAzione.MinAzione = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, "str" & 1368), 0, NomeProFile)
        mAzione.ParAzione = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, "str" & 1369), 0, NomeProFile)
    End Sub

    ''' <summary>
    ''' Inserts or updates this action's row in rkAzioni.Table, keyed by IDAzione = Area * 100 +
    ''' Numero (Area 2 with Numero 5 gives 205), then calls rkAzioni.UpdateData. The primary key is
    ''' set on every call so that Rows.Find can look the row up.
    ''' </summary>
    Public Sub CreaDBReport()
        Dim objUtente As CUtente = Nothing
        Dim objUscita As CUscita = Nothing
        Dim nWDay As Short
        Dim bAddNewRecord As Boolean

        With rkAzioni.Table
            .PrimaryKey = New DataColumn() {.Columns("IdAzione")}
            Dim objRow As DataRow
            ' An empty table skips the lookup and always gets a new row.
            If .Rows.Count = 0 Then
                objRow = .NewRow
                bAddNewRecord = True
            Else
                objRow = .Rows.Find(mAzione.Area * 100 + mAzione.Numero)
                If objRow Is Nothing Then
                    objRow = .NewRow
                    bAddNewRecord = True
                End If
            End If
            objRow!IDChar = "Z"
            objRow!IDAzione = mAzione.Area * 100 + mAzione.Numero
            objRow!Area = mAzione.Area
            objRow!Numero = mAzione.Numero
            objRow!Nome = Trim(mAzione.Nome)
            objRow!Definita = mAzione.Definita
            ' Cleared first, so it stays empty when no user or output is found or when Tipo is
            ' outside 0 to 4.
            objRow!ParAzione = ""
            ' Tipo selects the localized type label and what ParAzione refers to: nothing for 0, a
            ' user for 1 and 2, an output for 3 and 4. A Tipo outside 0 to 4 leaves the Tipo
            ' column unset.
            Select Case mAzione.Tipo
                Case 0 : objRow!Tipo = GetLocaleString(IDLingua, "str" & 1249)
                Case 1 : objRow!Tipo = GetLocaleString(IDLingua, "str" & 1254)
                    If Not mParent Is Nothing Then
                        ' A ParAzione up to NMAX_UTENTI is the user key XU plus two digits (3
                        ' gives XU03), and 0 looks up nothing. Above that limit the excess gives
                        ' XM plus the number, so NMAX_UTENTI + 2 gives XM2.
                        If mAzione.ParAzione <= NMAX_UTENTI Then
                            If mAzione.ParAzione > 0 Then
                                objUtente = mParent.Utenti.Item("XU" & VB6.Format(mAzione.ParAzione, "00"))
                            End If
                        Else
                            objUtente = mParent.Utenti.Item("XM" & VB6.Format(mAzione.ParAzione - NMAX_UTENTI, "0"))
                        End If
                    End If
                    If Not objUtente Is Nothing Then
                        objRow!ParAzione = objUtente.Nome
                    End If
                Case 2 : objRow!Tipo = GetLocaleString(IDLingua, "str" & 1255)
                    If Not mParent Is Nothing Then
                        If mAzione.ParAzione <= NMAX_UTENTI Then
                            If mAzione.ParAzione > 0 Then
                                objUtente = mParent.Utenti.Item("XU" & VB6.Format(mAzione.ParAzione, "00"))
                            End If
                        Else
                            objUtente = mParent.Utenti.Item("XM" & VB6.Format(mAzione.ParAzione - NMAX_UTENTI, "0"))
                        End If
                    End If
                    If Not objUtente Is Nothing Then
                        objRow!ParAzione = objUtente.Nome
                    End If
                Case 3 : objRow!Tipo = GetLocaleString(IDLingua, "str" & 1250)
                    If Not mParent Is Nothing Then
                        ' Outputs are keyed U plus two digits, so ParAzione 7 gives U07.
                        objUscita = mParent.Uscite.Item("U" & VB6.Format(mAzione.ParAzione, "00"))
                    End If
                    If Not objUscita Is Nothing Then
                        objRow!ParAzione = objUscita.Nome
                    End If
                Case 4 : objRow!Tipo = GetLocaleString(IDLingua, "str" & 1251)
                    If Not mParent Is Nothing Then
                        objUscita = mParent.Uscite.Item("U" & VB6.Format(mAzione.ParAzione, "00"))
                    End If
                    If Not objUscita Is Nothing Then
                        objRow!ParAzione = objUscita.Nome
                    End If
            End Select
            objRow!Settimanale = ""
            objRow!Giornaliero = ""
            ' Settimana is a bit mask: bits 0 to 6 mark the columns Lunedì through Domenica and
            ' bit 7 marks Festivi. For example, Settimana 65 sets bits 0 and 6, so Lunedì and
            ' Domenica get x and the other columns stay empty.
            For nWDay = 0 To 7
                Select Case nWDay
                    Case 0 : objRow!Lunedì = IIf((mAzione.Settimana And 2 ^ nWDay) = 2 ^ nWDay, "x", "")
                    Case 1 : objRow!Martedì = IIf((mAzione.Settimana And 2 ^ nWDay) = 2 ^ nWDay, "x", "")
                    Case 2 : objRow!Mercoledì = IIf((mAzione.Settimana And 2 ^ nWDay) = 2 ^ nWDay, "x", "")
                    Case 3 : objRow!Giovedì = IIf((mAzione.Settimana And 2 ^ nWDay) = 2 ^ nWDay, "x", "")
                    Case 4 : objRow!Venerdì = IIf((mAzione.Settimana And 2 ^ nWDay) = 2 ^ nWDay, "x", "")
                    Case 5 : objRow!Sabato = IIf((mAzione.Settimana And 2 ^ nWDay) = 2 ^ nWDay, "x", "")
                    Case 6 : objRow!Domenica = IIf((mAzione.Settimana And 2 ^ nWDay) = 2 ^ nWDay, "x", "")
                    Case 7 : objRow!Festivi = IIf((mAzione.Settimana And 2 ^ nWDay) = 2 ^ nWDay, "x", "")
                End Select
            Next nWDay
            ' These build DateTime values from the stored parts and throw on impossible ones, such
            ' as month 0, day 31 in a 30-day month or hour 24. That ends the update before a new
            ' row is added or data is saved.
            objRow!DataInizio = DataInizio()
            objRow!DataFine = DataFine()
            objRow!OraAzione = ActionTime()
            ' A row found by Find is already in the table and was changed in place.
            If bAddNewRecord Then
                .Rows.Add(objRow)
            End If
            rkAzioni.UpdateData()
        End With
    End Sub
    Public Function DataInizio() As Date
        ' The DateTime constructor throws ArgumentOutOfRangeException for a year, month or day out
        ' of range.
        Dim dataI As DateTime = New DateTime(mAzione.AnnoInizio, mAzione.MeseInizio, mAzione.GiornoInizio)
        Return dataI
    End Function
    Public Function DataFine() As Date
        Dim dataI As DateTime = New DateTime(mAzione.AnnoFine, mAzione.MeseFine, mAzione.GiornoFine)
        Return dataI
    End Function
    Public Function ActionTime() As DateTime
        ' Only the time of day matters here: the date is fixed to 1 January of year 1 and seconds
        ' to 0, so OraAzione 7 with MinAzione 30 gives 07:30:00.
        Dim dataI As DateTime = New DateTime(1, 1, 1, mAzione.OraAzione, mAzione.MinAzione, 0)
        Return dataI
    End Function


    ''' <summary>
    ''' Delegates to the value structure, so the same rules apply: no change flags are set, and the
    ''' result is False at the first bad value.
    ''' </summary>
    Public Function LoadFromXml(ByVal root As Xml.XmlNode) As Boolean
        Return mAzione.LoadFromXml(root)
    End Function

    ''' <summary>
    ''' Lets callers test an element's name before passing it to LoadFromXml.
    ''' </summary>
    Public Shared Function IsValidNode(ByVal root As Xml.XmlNode) As Boolean
        Return rkAzioneVO.IsValidNode(root)
    End Function
End Class
