' Keeps one numbered partition record that belongs to a CCentrale parent. It moves that record
' between a packed 215-byte binary layout, a PARTIZIONE XML element, a profile (INI-style)
' section, a report DataTable and a TreeView node. The working copy is mPartizione, a value object
' with strings and Boolean flags. Carica and Salva convert it to and from rkPartizione for
' FileGet/FilePut, and Salva also appends the XML form. Property setters react only to real
' changes: while the parent allows editing, they mark the record or its linked areas for sending
' and reset parent CRC slots that depend on the panel family. Carica, Importa, LoadFromXml and
' SganciaAreaComune write fields directly and skip that tracking.
Imports Pelromex
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6

Friend Class CPartizione
    'Elementi per la gestione dell'xml
    Private xmlParentNode As Xml.XmlNode

    ''' <summary>
    ''' Owning panel object. The setters tolerate Nothing and then only update local fields, but
    ''' Esporta and Importa call into it without checking.
    ''' </summary>
    Private mParent As CCentrale

    'Nome Sezione File .ini o .cfg
    Private strSezione As String

    '***Struttura Dati Partizione ***

    Private mPartizione As rkPartizioneVO

    ''' <summary>
    ''' Packed layout with one-byte alignment: 1+2+25+50+2+2+2+2+2+1+126 = 215 bytes, the size
    ''' checked at construction. The VBFixedArray sizes set the record length that FileGet and
    ''' FilePut use, so changing any of them changes how existing files are read.
    ''' </summary>
    <System.Runtime.InteropServices.StructLayout(System.Runtime.InteropServices.LayoutKind.Sequential, Pack:=1)> _
    Private Structure rkPartizione
        <VBFixedArray(0), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, Sizeconst:=1)> Dim IDChar As Byte()
        Dim Numero As Short
        <VBFixedArray(24), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, Sizeconst:=25)> Dim Nome As Byte()
        <VBFixedArray(49), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, Sizeconst:=50)> Dim Descrizione As Byte()
        Dim Area As Short
        Dim Assegnata As Short
        Dim Tipo As Short
        Dim Ordine As Short
        Dim ToBeSend As Short
        Dim OptPart As Byte
        ''' <summary>
        ''' Padding that brings the record to 215 bytes; neither init method fills it.
        ''' </summary>
        <VBFixedArray(125), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, Sizeconst:=126)> Dim Void As Byte()

        ''' <summary>
        ''' Copies the value object into the fixed layout. Strings go through StringToBytesArray and
        ''' the two flags become Short through BooleanToUInt16, the reverse of rkPartizioneVO.init.
        ''' </summary>
        Public Sub init(ByVal valueObject As rkPartizioneVO)
            Me.IDChar = StringToBytesArray(valueObject.IDChar)
            Me.Nome = StringToBytesArray(valueObject.Nome)
            Me.Descrizione = StringToBytesArray(valueObject.Descrizione)
            Me.Numero = valueObject.Numero
            Me.Area = valueObject.Area
            Me.Tipo = valueObject.Tipo
            Me.Ordine = valueObject.Ordine
            Me.OptPart = valueObject.OptPart
            Me.Assegnata = BooleanToUInt16(valueObject.Assegnata)
            Me.ToBeSend = BooleanToUInt16(valueObject.ToBeSend)
        End Sub
    End Structure


    ''' <summary>
    ''' In-memory form of the same record, with .NET strings and Boolean flags. It carries its own
    ''' XML save and load, which both leave out ToBeSend.
    ''' </summary>
    Private Structure rkPartizioneVO
        Dim IDChar As String
        Dim Numero As Short
        Dim Nome As String
        Dim Descrizione As String
        Dim Area As Short
        Dim Assegnata As Boolean
        Dim Tipo As Short
        Dim Ordine As Short
        Dim ToBeSend As Boolean
        Dim OptPart As Byte

        Public Sub init(ByVal record As rkPartizione)
            Me.IDChar = BytesArrayToString(record.IDChar)
            Me.Nome = BytesArrayToString(record.Nome)
            Me.Descrizione = BytesArrayToString(record.Descrizione)
            Me.Numero = record.Numero
            Me.Area = record.Area
            Me.Tipo = record.Tipo
            Me.Ordine = record.Ordine
            Me.OptPart = record.OptPart
            Me.Assegnata = UInt16ToBoolean(record.Assegnata)
            Me.ToBeSend = UInt16ToBoolean(record.ToBeSend)
        End Sub

        ''' <summary>
        ''' Appends a new PARTIZIONE element under xpart with one child per field. Nothing is
        ''' replaced, so calling it twice on the same parent gives two PARTIZIONE elements.
        ''' </summary>
        Public Sub SaveXml(ByVal xpart As Xml.XmlNode)

            If xpart Is Nothing Then Exit Sub

            Dim NewNode As Xml.XmlNode
            Dim ChildNode As Xml.XmlNode

            NewNode = xpart.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "PARTIZIONE", "")
            xpart.AppendChild(NewNode)

            ChildNode = NewNode.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "IDChar", "")
            ChildNode.InnerText = Me.IDChar.ToString
            NewNode.AppendChild(ChildNode)

            ChildNode = NewNode.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "Nome", "")
            ChildNode.InnerText = Me.Nome.ToString
            NewNode.AppendChild(ChildNode)

            ChildNode = NewNode.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "Descrizione", "")
            ChildNode.InnerText = Me.Descrizione.ToString
            NewNode.AppendChild(ChildNode)

            ChildNode = NewNode.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "Numero", "")
            ChildNode.InnerText = Me.Numero.ToString
            NewNode.AppendChild(ChildNode)

            ChildNode = NewNode.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "Area", "")
            ChildNode.InnerText = Me.Area.ToString
            NewNode.AppendChild(ChildNode)

            ChildNode = NewNode.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "Tipo", "")
            ChildNode.InnerText = Me.Tipo.ToString
            NewNode.AppendChild(ChildNode)

            ChildNode = NewNode.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "Ordine", "")
            ChildNode.InnerText = Me.Ordine.ToString
            NewNode.AppendChild(ChildNode)

            ChildNode = NewNode.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "OptPart", "")
            ChildNode.InnerText = Me.OptPart.ToString
            NewNode.AppendChild(ChildNode)

            ChildNode = NewNode.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "Assegnata", "")
            ' Boolean.ToString writes True or False, which Convert.ToBoolean in LoadFromXml reads
            ' back.
            ChildNode.InnerText = Me.Assegnata.ToString
            NewNode.AppendChild(ChildNode)
        End Sub

        ''' <summary>
        ''' Matches on the element name only, case-sensitively. The node must not be Nothing.
        ''' </summary>
        Public Shared Function IsValidNode(ByVal node As Xml.XmlNode) As Boolean
            If node.Name = "PARTIZIONE" Then Return True
            Return False
        End Function

        ''' <summary>
        ''' Expects the PARTIZIONE element itself. Children are matched by exact name, unknown ones
        ''' are ignored, and fields whose element is missing keep their current value.
        ''' </summary>
        Public Function LoadFromXml(ByVal root As Xml.XmlNode) As Boolean
            Dim lastnodeName As String = String.Empty
            LoadFromXml = False
            Try
                With root
                    For Each singlenode As Xml.XmlNode In .ChildNodes
                        lastnodeName = singlenode.Name
                        Select Case singlenode.Name
                            Case "IDChar"
                                Me.IDChar = singlenode.InnerText
                            Case "Numero"
                                ' Convert.ToInt32 is followed by an implicit narrowing to Short. A
                                ' number outside -32768..32767 raises an overflow and fails the
                                ' load, and fields assigned before that point stay assigned.
                                Me.Numero = Convert.ToInt32(singlenode.InnerText)
                            Case "Nome"
                                Me.Nome = singlenode.InnerText
                            Case "Descrizione"
                                Me.Descrizione = singlenode.InnerText
                            Case "Area"
                                Me.Area = Convert.ToInt32(singlenode.InnerText)
                            Case "Assegnata"
                                Me.Assegnata = Convert.ToBoolean(singlenode.InnerText)
                            Case "Tipo"
                                Me.Tipo = Convert.ToInt32(singlenode.InnerText)
                            Case "Ordine"
                                Me.Ordine = Convert.ToInt32(singlenode.InnerText)
                            Case "OptPart"
                                ' Convert.ToByte accepts only 0 to 255; anything else fails the
                                ' load the same way.
                                Me.OptPart = Convert.ToByte(singlenode.InnerText)
                        End Select
                    Next
                End With
                ' Reached only when every child converted. Any exception, including one from a
                ' Nothing root, makes the function return False.
                LoadFromXml = True
            Catch ex As Exception
                lastnodeName = ex.Message
            End Try
        End Function
    End Structure

    ''' <summary>
    ''' Where AggiungiNodo puts the new tree node: under Radice, or among Radice's siblings before
    ''' it, after it or at the end.
    ''' </summary>
    Public Enum Relationship
        Child
        Previous
        Following
        Last
    End Enum

#Region "Gestione Proprieta"
    ''' <summary>
    ''' Only stores a node. Salva takes its own XML parent argument, whose name hides this field
    ''' inside that method.
    ''' </summary>
    Public Property XNode() As Xml.XmlNode
        Get
            Return Me.xmlParentNode
        End Get
        Set(ByVal value As Xml.XmlNode)
            Me.xmlParentNode = value
        End Set
    End Property

    ReadOnly Property IDChar() As String
        Get
            Return Me.mPartizione.IDChar
        End Get
    End Property

    Public Property Descrizione() As String
        Get
            Descrizione = Trim$(mPartizione.Descrizione)
        End Get
        Set(ByVal value As String)
            ' No change tracking: a new description neither marks ToBeSend nor resets any CRC.
            mPartizione.Descrizione = value
        End Set
    End Property

    Public Property Nome() As String
        Get
            Nome = Trim$(mPartizione.Nome)
        End Get
        Set(ByVal value As String)
            ' Compares trimmed text, so a change in padding alone is not a rename. A real rename
            ' flags the parent's ToBeSent_Nomi(2) and, on DEFENDER, resets CRC 47, but leaves this
            ' record's own ToBeSend unchanged.
            If StrComp(Trim$(mPartizione.Nome), Trim$(value)) <> 0 Then
                If mParent IsNot Nothing Then
                    If mParent.EditEnabled = True Then
                        mParent.ToBeSent_Nomi(2) = True
                        Select Case Utils.GetFamigliaCentrale(mParent.ModelloCentrale)
                            Case Utils.PanelFamily.DEFENDER:
                                mParent.AzzeraCRC(47)
                            Case Utils.PanelFamily.CE64:
                                ' Nothing for the moment
                        End Select
                    End If
                End If
            End If
            mPartizione.Nome = value
        End Set
    End Property

    ''' <summary>
    ''' Used by Numero and Tipo. It resets parent CRC 5 only for DEFENDER and only while editing is
    ''' enabled; other families and a missing parent do nothing.
    ''' </summary>
    Private Sub AzzeraCRCPart()
        If mParent IsNot Nothing Then
            If mParent.EditEnabled = True Then
                Select Case Utils.GetFamigliaCentrale(mParent.ModelloCentrale)
                    Case Utils.PanelFamily.DEFENDER:
                        mParent.AzzeraCRC(5)
                    Case Utils.PanelFamily.CE64:
                        ' Nothing for the moment
                End Select
            End If
        End If
    End Sub

    Public Property Numero() As Short
        Get
            Numero = mPartizione.Numero
            ' Reading Numero also rebuilds strSezione as the localized label str1052, a space and
            ' the number; partition 3 gives the label followed by " 3".
            strSezione = GetLocaleString(IDLingua, "str" & 1052) & " " & CStr(mPartizione.Numero)
        End Get
        Set(ByVal value As Short)
            If mPartizione.Numero <> value Then
                ' ToBeSend is set before the parent checks, so it is raised even with no parent or
                ' with editing disabled.
                mPartizione.ToBeSend = True
                AzzeraCRCPart()
            End If
            mPartizione.Numero = value
            strSezione = GetLocaleString(IDLingua, "str" & 1052) & " " & CStr(mPartizione.Numero)
        End Set
    End Property

    Public Property Ordine() As Short
        Get
            Ordine = mPartizione.Ordine
        End Get
        Set(ByVal value As Short)
            ' A new order does not set this record's ToBeSend. On DEFENDER it resets CRC 5 and
            ' flags the assigned area instead, looked up by "A" plus two digits (area 4 gives
            ' "A04"). Area 0 skips the lookup.
            If mPartizione.Ordine <> value Then
                If mParent IsNot Nothing Then
                    If mParent.EditEnabled = True Then
                        Select Case Utils.GetFamigliaCentrale(mParent.ModelloCentrale)
                            Case Utils.PanelFamily.DEFENDER:
                                mParent.AzzeraCRC(5)
                                If mPartizione.Area <> 0 Then
                                    Dim objArea As CArea = mParent.Aree.Item("A" & VB6.Format(mPartizione.Area, "00"))
                                    objArea.ToBeSend = True
                                End If
                            Case Utils.PanelFamily.CE64:
                                ' Nothing for the moment
                        End Select
                    End If
                End If
            End If
            mPartizione.Ordine = value
        End Set
    End Property

    Public Property Tipo() As Short
        Get
            Tipo = mPartizione.Tipo
        End Get
        Set(ByVal value As Short)
            If mPartizione.Tipo <> value Then
                ' As in Numero, the flag is raised before any parent check.
                mPartizione.ToBeSend = True
                AzzeraCRCPart()
            End If
            mPartizione.Tipo = value
        End Set
    End Property

    Public Property Assegnata() As Boolean
        Get
            Assegnata = mPartizione.Assegnata
        End Get
        Set(ByVal value As Boolean)
            ' On DEFENDER, changing the assignment resets two CRCs, 5 and 3, where most other
            ' fields reset only 5.
            If mPartizione.Assegnata <> value Then
                mPartizione.ToBeSend = True
                If mParent IsNot Nothing Then
                    If mParent.EditEnabled = True Then
                        Select Case Utils.GetFamigliaCentrale(mParent.ModelloCentrale)
                            Case Utils.PanelFamily.DEFENDER:
                                mParent.AzzeraCRC(5)
                                mParent.AzzeraCRC(3)
                            Case Utils.PanelFamily.CE64:
                                ' Nothing for the moment
                        End Select
                    End If
                End If
            End If
            mPartizione.Assegnata = value
        End Set
    End Property

    Public Property Area() As Byte
        Get
            Area = mPartizione.Area
        End Get
        Set(ByVal value As Byte)
            ' On a real change while editing is enabled, the old and new areas are both flagged
            ' ToBeSend for every family, each skipped when 0. Moving from area 2 to area 5 flags
            ' "A02" and "A05". Only DEFENDER also resets CRC 3, and this record's ToBeSend is not
            ' touched.
            If mPartizione.Area <> value Then
                If mParent IsNot Nothing Then
                    If mParent.EditEnabled = True Then
                        Dim objArea As CArea
                        Select Case Utils.GetFamigliaCentrale(mParent.ModelloCentrale)
                            Case Utils.PanelFamily.DEFENDER:
                                mParent.AzzeraCRC(3)
                            Case Utils.PanelFamily.CE64:
                                ' Nothing for the moment
                        End Select
                        If mPartizione.Area <> 0 Then
                            objArea = mParent.Aree.Item("A" & VB6.Format(mPartizione.Area, "00"))
                            objArea.ToBeSend = True
                        End If
                        If value <> 0 Then
                            objArea = mParent.Aree.Item("A" & VB6.Format(value, "00"))
                            objArea.ToBeSend = True
                        End If
                    End If
                End If
            End If
            mPartizione.Area = value
        End Set
    End Property

    Public Property ToBeSend() As Boolean
        Get
            ToBeSend = mPartizione.ToBeSend
        End Get
        Set(ByVal value As Boolean)
            ' Plain assignment with no effect on the parent, unlike the other setters.
            mPartizione.ToBeSend = value
        End Set
    End Property

    Public Property OptPart() As Byte
        Get
            OptPart = mPartizione.OptPart
        End Get
        Set(ByVal value As Byte)
            ' Resets CRC 5 whenever editing is enabled, without checking the panel family.
            If mPartizione.OptPart <> value Then
                mPartizione.ToBeSend = True
                If mParent IsNot Nothing Then
                    If mParent.EditEnabled = True Then
                        mParent.AzzeraCRC(5)
                    End If
                End If
            End If
            mPartizione.OptPart = value
        End Set
    End Property
#End Region

#Region "Standard Class Stuff"
    ''' <summary>
    ''' Sets the defaults: IDChar "P", area 1, unassigned, nothing to send. Numero, Tipo and Ordine
    ''' stay 0, and strSezione stays unset until Numero is read or set.
    ''' </summary>
    Private Sub Class_Initialize_Renamed(ByVal parent As CCentrale)
        Dim rawPart As rkPartizione

        mParent = parent

        ' Len gives the record length from the VBFixedArray sizes, which should be the 215 worked
        ' out on the structure. A mismatch only shows a message box; construction still continues.
        If Len(rawPart) <> 215 Then
            MessageBox.Show(ToString() & _
                " record size invalid " & Len(rawPart))
        End If
        mPartizione.Nome = ""
        mPartizione.Descrizione = ""
        mPartizione.IDChar = "P"
        mPartizione.Area = 1
        mPartizione.Assegnata = False
        mPartizione.ToBeSend = False
        mPartizione.OptPart = 0
    End Sub


    Public Sub New(ByVal parent As CCentrale)
        Class_Initialize_Renamed(parent)

    End Sub
#End Region

#Region "Metodi Pubblici"

    ''' <summary>
    ''' Writes the record at position pos of the open file with FilePut, then appends its PARTIZIONE
    ''' element under the given node; the XML step is skipped when that node is Nothing. Returns the
    ''' record length.
    ''' </summary>
    Public Function Salva(ByVal FileNr As Short, ByVal pos As Integer, ByVal xmlParentNode As Xml.XmlNode) As Integer
        Dim rawPart As rkPartizione

        rawPart.init(Me.mPartizione)
        FilePut(FileNr, rawPart, pos)

        Me.mPartizione.SaveXml(xmlParentNode)

        Salva = Len(rawPart)
    End Function


    ''' <summary>
    ''' Reads record RkNr into a raw record and replaces every field of mPartizione, ToBeSend
    ''' included. Because the setters are bypassed, no CRC is reset.
    ''' </summary>
    Public Function Carica(ByVal FileNr As Short, ByVal RkNr As Integer) As Integer
        Dim rawPart As rkPartizione

        FileGet(FileNr, rawPart, RkNr)
        Me.mPartizione.init(rawPart)

        Carica = Len(rawPart)

    End Function

    ''' <summary>
    ''' Does nothing for an unassigned partition. The key is P plus the two-digit number and the
    ''' text adds the trimmed name: number 3 named Hall gives key P03 and text "P03: Hall". Image
    ''' index 2 is used for both the normal and the selected image.
    ''' </summary>
    Public Sub AggiungiNodo(ByRef tvwCorr As TreeView, ByRef Radice As TreeNode, ByRef Relazione As Relationship)
        Dim NewNode As TreeNode
        If Me.mPartizione.Assegnata Then
            If (Relazione = Relationship.Child) Then
                NewNode = Radice.Nodes.Add("P" & VB6.Format(Me.mPartizione.Numero, "00"), "P" & VB6.Format(Me.mPartizione.Numero, "00") & ": " & Trim$(Me.mPartizione.Nome), 2, 2)
            Else
                ' For sibling placement, i starts at Radice's index. With Radice at index 2 of 5
                ' siblings, Previous inserts at 2 and pushes Radice to 3, Following inserts at 3
                ' and Last at 5. On this path Radice must have a parent node.
                Dim i As Integer = Radice.Index
                If Relazione = Relationship.Previous Then
                    i = Radice.Index
                ElseIf Relazione = Relationship.Following Then
                    i += 1
                ElseIf Relazione = Relationship.Last Then
                    i = Radice.Parent.Nodes.Count
                Else
                    ' Any value outside the four defined ones inserts at the front.
                    i = 0
                End If
                ' An index outside the sibling list is clamped to the end.
                If i < 0 Or i > Radice.Parent.Nodes.Count Then i = Radice.Parent.Nodes.Count
                NewNode = Radice.Parent.Nodes.Insert(i, "P" & VB6.Format(Me.mPartizione.Numero, "00"), "P" & VB6.Format(Me.mPartizione.Numero, "00") & ": " & Trim$(Me.mPartizione.Nome), 2, 2)
            End If
        End If
    End Sub

#Region "Metodi per Cancellazione  Zone/Aree "

    Public Sub EliminaNodo(ByRef tvwCorr As TreeView, ByRef Radice As TreeNode)

        ' Clears the tree selection first when it is Radice, comparing by node name.
        If tvwCorr.SelectedNode IsNot Nothing AndAlso tvwCorr.SelectedNode.Name.Equals(Radice.Name) Then
            tvwCorr.SelectedNode = Nothing
        End If

        ' An unassigned partition keeps its node; only an assigned one clears its bit from its
        ' children and is removed.
        If Me.mPartizione.Assegnata Then
            Dim currentNode As TreeNode
            Dim currentLinea As CLinea
            Dim currentArea As CArea
            Dim pNum As Integer
            Dim pVal As Long

            ' This partition's bit in the line and area bitfields: partition 1 is bit 0, and
            ' partition 3 gives 4.
            pVal = 2 ^ (Me.mPartizione.Numero - 1)

            If mParent IsNot Nothing Then
                For Each currentNode In Radice.Nodes
                    ' Child nodes are recognised by their first letter, L for a line and A for an
                    ' area. The record key is rebuilt from the last two characters of the node
                    ' name.
                    If Left$(currentNode.Name, 1) = "L" Then
                        currentLinea = mParent.Linee.Item("L" & VB6.Format(Right$(currentNode.Name, 2), "00"))
                        ' Clears only this partition's bit: with pVal 4, a line value of 13 (1101)
                        ' becomes 9 (1001).
                        pNum = currentLinea.Partizione And (Not pVal)
                        currentLinea.Partizione = pNum
                    End If
                    If Left$(currentNode.Name, 1) = "A" Then
                        currentArea = mParent.Aree.Item("A" & VB6.Format(Right$(currentNode.Name, 2), "00"))
                        pNum = currentArea.PartAreaCom And (Not pVal)
                        currentArea.PartAreaCom = pNum
                    End If
                Next
            End If

            ' Removed only after the loop, because the loop walks this node's children.
            Radice.Remove()
        End If
    End Sub
#End Region


    Public Sub Esporta(ByRef NomeProFile As String)
        ' Each field becomes a key under strSezione, with the key names taken from localized
        ' strings. Importa therefore finds these keys only when the same IDLingua is active.
        WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & 1067), CStr(Me.mPartizione.Numero), NomeProFile)
        WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & 1068), CStr(Me.mPartizione.Assegnata), NomeProFile)
        WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & 1144), Trim$(Me.mPartizione.Nome), NomeProFile)
        WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & 1145), Trim$(Me.mPartizione.Descrizione), NomeProFile)
        WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & 1146), Trim$(Me.mPartizione.Area), NomeProFile)
        WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & 1147), VB6.Format(Me.mPartizione.Tipo, "00"), NomeProFile)
        WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & 1834), VB6.Format(Me.mPartizione.Ordine, "00"), NomeProFile)
        ' OptPart exists only for DEFENDER, and Importa reads it under the same condition. mParent
        ' must be set here.
        If Utils.GetFamigliaCentrale(mParent.ModelloCentrale) = Utils.PanelFamily.DEFENDER Then
            WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & 5270), CStr(Me.mPartizione.OptPart), NomeProFile)
        End If
    End Sub

    Public Sub Importa(ByRef NomeProFile As String)

        Dim Risp As New VB6.FixedLengthString(5)
        Dim SiglaLinguaID As New VB6.FixedLengthString(2)

        ' Fields are written straight into mPartizione, so an import never sets ToBeSend or resets
        ' a CRC. Missing keys fall back to 1 for Numero, Area, Tipo and Ordine, and to 0 for
        ' OptPart. strSezione is not rebuilt from the newly read number.
        mPartizione.Numero = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, "str" & 1067), 1, NomeProFile)
        GetPrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & 1068), "", Risp.Value, Len(Risp.Value) + 1, NomeProFile)
        ' Risp holds at most five characters. Only trimmed text equal to Falso.Value reads as
        ' unassigned; anything else reads as assigned.
        mPartizione.Assegnata = IIf(Trim$(Risp.Value) = Falso.Value, False, True)
        GetPrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & 1144), "", mPartizione.Nome, Len(mPartizione.Nome) + 1, NomeProFile)
        GetPrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & 1145), "", mPartizione.Descrizione, Len(mPartizione.Descrizione), NomeProFile)
        mPartizione.Area = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, "str" & 1146), 1, NomeProFile)
        mPartizione.Tipo = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, "str" & 1147), 1, NomeProFile)
        mPartizione.Ordine = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, "str" & 1834), 1, NomeProFile)
        ' mParent must be set here too, matching Esporta.
        If Utils.GetFamigliaCentrale(mParent.ModelloCentrale) = Utils.PanelFamily.DEFENDER Then
            mPartizione.OptPart = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, "str" & 5270), 0, NomeProFile)
        End If
    End Sub

    ''' <summary>
    ''' Adds or updates this partition in the shared report table, keyed on Numero: it finds the row
    ''' by number or creates one, fills it, adds it only when new, then calls UpdateData. ToBeSend
    ''' and OptPart are not stored, and IDChar is always written as "P".
    ''' </summary>
    Public Sub CreaDBReport()
        Dim tabPart As DataTable
        Dim Partizione As DataRow
        Dim fNew As Boolean

        fNew = False

        tabPart = rkPartizioni.Table

        ' The key is reassigned on every call, and Rows.Find depends on it.
        tabPart.PrimaryKey = New DataColumn() {tabPart.Columns.Item("Numero")}

        If tabPart.Rows.Count = 0 Then
            Partizione = tabPart.NewRow
            fNew = True
        Else
            Partizione = tabPart.Rows.Find(Me.mPartizione.Numero)
            If Partizione Is Nothing Then
                Partizione = tabPart.NewRow
                fNew = True
            End If
        End If

        Partizione("IDChar") = "P"
        Partizione("Numero") = mPartizione.Numero
        Partizione("Nome") = Trim$(mPartizione.Nome)
        Partizione("Descrizione") = Trim$(mPartizione.Descrizione)
        Partizione("Assegnata") = mPartizione.Assegnata
        Partizione("Tipo") = mPartizione.Tipo
        Partizione("Area") = mPartizione.Area
        Partizione("Ordine") = mPartizione.Ordine

        If fNew Then
            tabPart.Rows.Add(Partizione)
        End If

        rkPartizioni.UpdateData()
        tabPart = Nothing
    End Sub

    Public Sub SganciaAreaComune()
        'Caso Importante!
        'Quando si legge dalla centrale non si conosce a priori il numero 
        'delle partizioni da inserire eell'ordinamtno per tale motivo
        'inizialmente il numero è quello dell'indice del ciclo.
        'Per avere il nunerp giusto bisognerebbe scandire l'array delle partizioni
        'le gestione è molto più complessa
        'Conviene sfruttare l'ordine che viene inizializzato
        'a 255 in questo caso e utilizzare Partizione Non Assegnata 
        'per identificare lo stato

        mPartizione.Ordine = 255
        ' Assigning the fields directly skips the setters, so no ToBeSend flag, CRC reset or area
        ' flag follows.
        mPartizione.Area = 0
        mPartizione.Assegnata = False
    End Sub

    ''' <summary>
    ''' Delegates to the value object, which expects the PARTIZIONE element rather than its parent.
    ''' </summary>
    Public Function LoadFromXml(ByVal root As Xml.XmlNode) As Boolean
        Return mPartizione.LoadFromXml(root)
    End Function

    Public Shared Function IsValidNode(ByVal root As Xml.XmlNode) As Boolean
        Return rkPartizioneVO.IsValidNode(root)
    End Function

#End Region

End Class
