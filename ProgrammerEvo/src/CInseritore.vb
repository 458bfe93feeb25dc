' Keeps the settings of one inseritore and moves them between several forms: a working copy, a
' fixed 215-byte binary record, an XML element, an INI-style profile section, a report table row
' and a tree-view node. rkActivatorVO is the working copy kept in mActivator. rkActivator exists
' only for binary file I/O, and each structure's init converts one form into the other. Property
' setters compare against the current value and, when the owning CCentrale has editing enabled,
' flag data for sending, so changes meant for the panel must go through the properties rather than
' the field. Esporta and Importa use the section name that only the Numero property builds, so
' Numero must be read or set before them.
Imports System.Windows.Forms
Imports System.Runtime.InteropServices
Imports Microsoft.VisualBasic.Compatibility
Imports Pelromex.Utils

Friend Class CInseritore
    ' ************************************
    ' ** Descrizione dello stato di ogni inseritore	
    ' ************************************
    <StructLayout(LayoutKind.Sequential, Pack:=1)>
    Private Structure rkActivator
        ''' <summary>
        ''' Fields are laid out in declaration order with Pack 1, and the sizes sum to
        ''' 1+2+25+2+1+50+2+132 = 215 bytes, the length Class_Initialize_Renamed checks; changing
        ''' any size or the field order changes how existing records are read by FileGet.
        ''' </summary>
        <VBFixedArray(0), MarshalAs(UnmanagedType.ByValArray, SizeConst:=1)> Public IDChar() As Byte
        Public Numero As Short				 'Numero
        <VBFixedArray(24), MarshalAs(UnmanagedType.ByValArray, SizeConst:=25)> Public Nome() As Byte 'Nome da visualizzare per identificazione Inseritore
        Public Presente As Short
        Public Area As Byte					 'Autorizzazione
        <VBFixedArray(49), MarshalAs(UnmanagedType.ByValArray, SizeConst:=50)> Public Descrizione() As Byte 'Descrizione estesa Inseritore specifica dell'utente
        Public Escluso As Short
        ''' <summary>
        ''' Padding that fills the record out to 215 bytes; init never assigns it.
        ''' </summary>
        <VBFixedArray(131), MarshalAs(UnmanagedType.ByValArray, SizeConst:=132)> Public [Void]() As Byte

        ''' <summary>
        ''' Builds the on-disk record from the working copy; the two booleans are stored as Short
        ''' values through BooleanToUInt16.
        ''' </summary>
        Public Sub init(ByVal valueObject As rkActivatorVO)
            IDChar = StringToBytesArray(valueObject.IDChar)
            Nome = StringToBytesArray(valueObject.Nome)
            Descrizione = StringToBytesArray(valueObject.Descrizione)
            Presente = BooleanToUInt16(valueObject.Presente)
            Escluso = BooleanToUInt16(valueObject.Escluso)
            Numero = valueObject.Numero
            Area = valueObject.Area
        End Sub
    End Structure

    'VO
    Private Structure rkActivatorVO
        Public IDChar As String
        Public Numero As Short                 'Numero
        Public Nome As String 'Nome da visualizzare per identificazione Inseritore
        Public Presente As Boolean
        Public Area As Byte                    'Autorizzazione
        Public Descrizione As String 'Descrizione estesa Inseritore specifica dell'utente
        Public Escluso As Boolean

        ''' <summary>
        ''' Reverse of rkActivator.init, used by Carica right after FileGet has filled the record.
        ''' </summary>
        Public Sub init(ByVal record As rkActivator)
            IDChar = BytesArrayToString(record.IDChar)
            Nome = BytesArrayToString(record.Nome)
            Descrizione = BytesArrayToString(record.Descrizione)
            Presente = UInt16ToBoolean(record.Presente)
            Escluso = UInt16ToBoolean(record.Escluso)
            Numero = record.Numero
            Area = record.Area
        End Sub

        ''' <summary>
        ''' Appends one INSERITORE element under the given node, with one child element per field; a
        ''' Nothing node writes nothing. Booleans are written through ToString, which LoadFromXml
        ''' reads back with Convert.ToBoolean.
        ''' </summary>
        Public Sub SaveXml(ByVal xactivator As System.Xml.XmlNode)
            If xactivator Is Nothing Then Exit Sub
            Dim xActivatorNode As System.Xml.XmlNode = xactivator.OwnerDocument.CreateNode(System.Xml.XmlNodeType.Element, "INSERITORE", "")
            xactivator.AppendChild(xActivatorNode)
            'IDChar
            Dim xTemp As System.Xml.XmlNode = xActivatorNode.OwnerDocument.CreateNode(System.Xml.XmlNodeType.Element, "IDChar", "")
            xTemp.InnerText = IDChar.ToString
            xActivatorNode.AppendChild(xTemp)
            'Nome
            xTemp = xActivatorNode.OwnerDocument.CreateNode(System.Xml.XmlNodeType.Element, "Nome", "")
            xTemp.InnerText = Nome.ToString
            xActivatorNode.AppendChild(xTemp)
            'Descrizione
            xTemp = xActivatorNode.OwnerDocument.CreateNode(System.Xml.XmlNodeType.Element, "Descrizione", "")
            xTemp.InnerText = Descrizione.ToString
            xActivatorNode.AppendChild(xTemp)
            'Presente
            xTemp = xActivatorNode.OwnerDocument.CreateNode(System.Xml.XmlNodeType.Element, "Presente", "")
            xTemp.InnerText = Presente.ToString
            xActivatorNode.AppendChild(xTemp)
            'Escluso
            xTemp = xActivatorNode.OwnerDocument.CreateNode(System.Xml.XmlNodeType.Element, "Escluso", "")
            xTemp.InnerText = Escluso.ToString
            xActivatorNode.AppendChild(xTemp)
            'Numero
            xTemp = xActivatorNode.OwnerDocument.CreateNode(System.Xml.XmlNodeType.Element, "Numero", "")
            xTemp.InnerText = Numero.ToString
            xActivatorNode.AppendChild(xTemp)
            'Area
            xTemp = xActivatorNode.OwnerDocument.CreateNode(System.Xml.XmlNodeType.Element, "Area", "")
            xTemp.InnerText = Area.ToString
            xActivatorNode.AppendChild(xTemp)
        End Sub
        ''' <summary>
        ''' Recognises the element name SaveXml writes; the node passed in must not be Nothing.
        ''' </summary>
        Public Shared Function IsValidNode(ByVal node As System.Xml.XmlNode) As Boolean
            If node.Name = "INSERITORE" Then Return True
            Return False
        End Function

        ''' <summary>
        ''' Reads child elements by name in any order; unknown names are ignored and a missing
        ''' element leaves the current value. A conversion error, such as text in Numero, stops the
        ''' loop and returns False, and fields assigned before the error keep their new values.
        ''' </summary>
        Public Function LoadFromXml(ByVal root As System.Xml.XmlNode) As Boolean
            Dim inodename As String : inodename = String.Empty
            Dim l_ret As Boolean : l_ret = False
            Try
                For Each inode As System.Xml.XmlNode In root.ChildNodes
                    inodename = inode.Name
                    Select Case inodename
                        Case "IDChar"
                            IDChar = inode.InnerText
                        Case "Numero"
                            Numero = Convert.ToInt32(inode.InnerText)
                        Case "Nome"
                            Nome = inode.InnerText
                        Case "Presente"
                            Presente = Convert.ToBoolean(inode.InnerText)
                        Case "Area"
                            Area = Convert.ToByte(inode.InnerText)
                        Case "Descrizione"
                            Descrizione = inode.InnerText
                        Case "Escluso"
                            Escluso = Convert.ToBoolean(inode.InnerText)
                    End Select
                Next
                l_ret = True
            Catch ex As Exception
                inodename = ex.Message
            End Try
            Return l_ret
        End Function
    End Structure

    ''' <summary>
    ''' Node handed in through XNode; Salva takes its own node parameter, which hides this field.
    ''' </summary>
    Private xmlParentNode As System.Xml.XmlNode
    Private mParent As CCentrale
    Private bHasBeenRead As Boolean
    Private ToBeSend As Boolean
    ''' <summary>
    ''' Section name for Esporta and Importa, built only in the Numero getter and setter.
    ''' </summary>
    Private strSezione As String
    ''' <summary>
    ''' Working copy of every field; all properties read and write it.
    ''' </summary>
    Private mActivator As rkActivatorVO

    Public Property XNode As System.Xml.XmlNode
        Get
            Return xmlParentNode
        End Get
        Set(ByVal value As System.Xml.XmlNode)
            xmlParentNode = value
        End Set
    End Property
    Public ReadOnly Property IDChar() As String
        Get
            IDChar = mActivator.IDChar
        End Get
    End Property
    Public Property HasBeenRead() As Boolean
        Get
            HasBeenRead = bHasBeenRead
        End Get
        Set(ByVal Value As Boolean)
            bHasBeenRead = Value
        End Set
    End Property
    ''' <summary>
    ''' Reading or writing also rebuilds strSezione from localized string 1073 followed by a space
    ''' and the number, so number 3 gives that label plus " 3".
    ''' </summary>
    Public Property Numero() As Short
        Get
            Numero = mActivator.Numero
            strSezione = GetLocaleString(IDLingua, "str" & CStr(1073)) & " " & mActivator.Numero
        End Get
        Set(ByVal Value As Short)
            ' Only a real change flags data for sending; the value is stored either way. Presente
            ' and Escluso follow the same pattern.
            If mActivator.Numero <> Value Then
                SetToBeSent()
            End If
            mActivator.Numero = Value
            strSezione = GetLocaleString(IDLingua, "str" & CStr(1073)) & " " & mActivator.Numero
        End Set
    End Property
    Public Property Presente() As Boolean
        Get
            Presente = mActivator.Presente
        End Get
        Set(ByVal Value As Boolean)
            If mActivator.Presente <> Value Then
                SetToBeSent()
            End If
            mActivator.Presente = Value
        End Set
    End Property
    Public Property Descrizione() As String
        Get
            Descrizione = Trim(mActivator.Descrizione)
        End Get
        Set(ByVal Value As String)
            ' Unlike the other setters, changing the description flags nothing for sending.
            mActivator.Descrizione = Value
        End Set
    End Property
    Public Property Nome() As String
        Get
            Nome = Trim(mActivator.Nome)
        End Get
        Set(ByVal Value As String)
            Dim l_panel_family As Pelromex.Utils.PanelFamily

            ' The change is detected on trimmed text, so "Ab " to "Ab" flags nothing; a real
            ' change marks only the names slot 8, not the modules slot that SetToBeSent also
            ' marks.
            If StrComp(Trim(mActivator.Nome), Trim(Value)) <> 0 Then
                If Not mParent Is Nothing Then
                    If mParent.EditEnabled Then
                        mParent.ToBeSent_Nomi(8) = True
                        l_panel_family = GetFamigliaCentrale(mParent.ModelloCentrale)
                        Select Case l_panel_family
                            Case Pelromex.Utils.PanelFamily.DEFENDER
                                ' Only the DEFENDER family also resets the CRC of the device
                                ' names.
                                mParent.AzzeraCRC(CENTRALE_PARAMETRI.NOMI_OUTPUT.INSERITORI)
                        End Select
                    End If
                End If
            End If
            mActivator.Nome = Value
        End Set
    End Property

    ''' <summary>
    ''' Shared by the Numero, Presente, Escluso and Area setters; does nothing without a parent or
    ''' while the parent's editing is off. Marks names slot 8 and modules slot 1 for sending, and
    ''' for the DEFENDER family also resets the CRC of the inseritori parameters.
    ''' </summary>
    Private Sub SetToBeSent()
        Dim l_panel_family As Pelromex.Utils.PanelFamily

        If Not mParent Is Nothing Then
            If mParent.EditEnabled Then
                mParent.ToBeSent_Nomi(8) = True
                mParent.ToBeSent_Modules(1) = True
                l_panel_family = GetFamigliaCentrale(mParent.ModelloCentrale)
                Select Case l_panel_family
                    Case Pelromex.Utils.PanelFamily.DEFENDER
                        mParent.AzzeraCRC(CENTRALE_PARAMETRI.INSERITORI)
                End Select
            End If
        End If
    End Sub

    Public Property Escluso() As Boolean
        Get
            Escluso = mActivator.Escluso
        End Get
        Set(ByVal Value As Boolean)
            If mActivator.Escluso <> Value Then
                SetToBeSent()
            End If
            mActivator.Escluso = Value
        End Set
    End Property
    Public Property Area() As Byte
        Get
            Area = mActivator.Area
        End Get
        Set(ByVal Value As Byte)
            Dim ind As Integer
            Dim l_cArea As CArea
            ' Area is a bit mask of areas 1 to 8, bit 0 being A01. Every area set in the old or
            ' the new mask is marked for sending, not only changed ones: old 5 (A01, A03) to new 6
            ' (A02, A03) marks A01, A02 and A03.
            If mActivator.Area <> Value Then
                SetToBeSent()
                For ind = 0 To 7
                    If (((Value And (2 ^ ind)) Or (mActivator.Area And (2 ^ ind))) <> 0) Then
                        If Not mParent Is Nothing Then
                            ' Area keys are "A" plus two digits, so bit 7 looks up "A08".
                            l_cArea = mParent.Aree.Item("A" & VB6.Format(ind + 1, "00"))
                            l_cArea.ToBeSend = True
                        End If
                    End If
                Next ind
            End If
            mActivator.Area = Value
        End Set
    End Property
    ''' <summary>
    ''' Called from New. A wrong record size only shows a message and construction continues.
    ''' Defaults IDChar to "C" and Presente to False, while Numero and Area keep 0.
    ''' </summary>
    Private Sub Class_Initialize_Renamed(ByVal parent As CCentrale)
        Dim l_inseritore As rkActivator
        l_inseritore = New rkActivator
        If Len(l_inseritore) <> 215 Then
            MessageBox.Show(Me.ToString & " record size invalid " & Len(l_inseritore))
        End If
        mParent = parent
        bHasBeenRead = False
        mActivator.Nome = ""
        mActivator.Descrizione = ""
        mActivator.IDChar = "C"
        mActivator.Presente = False
        ToBeSend = False
    End Sub
    Public Sub New(ByVal parent As CCentrale)
        Class_Initialize_Renamed(parent)
    End Sub

    ''' <summary>
    ''' Writes the record at position pos of an open random-access file, then appends the same data
    ''' as XML under the node parameter; returns the record length, 215.
    ''' </summary>
    Public Function Salva(ByVal FileNr As Short, ByVal pos As Integer, ByVal xmlParentNode As System.Xml.XmlNode) As Integer
        Dim l_rec As rkActivator
        l_rec = New rkActivator
        l_rec.init(mActivator)
        FilePut(FileNr, l_rec, pos)
        mActivator.SaveXml(xmlParentNode)
        Salva = Len(l_rec)
    End Function
    ''' <summary>
    ''' Reads record RkNr straight into the working copy without the setters, so nothing is flagged
    ''' and strSezione is not rebuilt.
    ''' </summary>
    Public Function Carica(ByVal FileNr As Short, ByVal RkNr As Integer) As Integer
        Dim l_rec As rkActivator
        l_rec = New rkActivator
        FileGet(FileNr, l_rec, RkNr)
        mActivator.init(l_rec)
        Carica = Len(l_rec)
    End Function

    ''' <summary>
    ''' Adds a child only for a present inseritore; key and text come from IDChar plus the two-digit
    ''' Numero, e.g. "C03" and "C03: " followed by the trimmed name, with image index 15.
    ''' </summary>
    Public Sub AggiungiNodo(ByRef tvwCorr As TreeView, ByRef Radice As TreeNode)
        Dim MyNode As TreeNode

        If mActivator.Presente Then
            MyNode = Radice.Nodes.Add(mActivator.IDChar & VB6.Format(mActivator.Numero, "00"), mActivator.IDChar & VB6.Format(mActivator.Numero, "00") & ": " & Trim(mActivator.Nome), 15)
        End If
    End Sub
    ''' <summary>
    ''' Clears the selection first when the selected node has Radice's name, then removes Radice
    ''' itself, but only for a present inseritore.
    ''' </summary>
    Public Sub EliminaNodo(ByRef tvwCorr As TreeView, ByRef Radice As TreeNode)
        If tvwCorr.SelectedNode.Name.Equals(Radice.Name) Then
            tvwCorr.SelectedNode = Nothing
        End If
        If mActivator.Presente Then
            Radice.Remove()
        End If
    End Sub
    ''' <summary>
    ''' Writes six keys under strSezione. Each key name is a localized string, so Importa finds them
    ''' only with the same IDLingua. Booleans are written as CStr text.
    ''' </summary>
    Public Sub Esporta(ByRef NomeProFile As String)
        WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & CStr(1067)), CStr(mActivator.Numero), NomeProFile)
        WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & CStr(1271)), Trim(mActivator.Nome), NomeProFile)
        WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & CStr(1069)), CStr(mActivator.Presente), NomeProFile)
        WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & CStr(1272)), Trim(mActivator.Descrizione), NomeProFile)
        WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & CStr(1273)), Trim(CStr(mActivator.Area)), NomeProFile)
        WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & CStr(1274)), Trim(CStr(mActivator.Escluso)), NomeProFile)
    End Sub
    ''' <summary>
    ''' Writes the fields directly, so nothing is flagged. Missing Numero or Area keys default to 1.
    ''' Presente and Escluso are read into a five-character buffer and become False only when it
    ''' equals Falso.Value; any other text gives True.
    ''' </summary>
    Public Sub Importa(ByRef NomeProFile As String)
        Dim l_stringa As New VB6.FixedLengthString(5)
        mActivator.Numero = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, "str" & CStr(1067)), 1, NomeProFile)
        GetPrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & CStr(1271)), "", mActivator.Nome, Len(mActivator.Nome) + 1, NomeProFile)
        GetPrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & CStr(1272)), "", mActivator.Descrizione, Len(mActivator.Descrizione) + 1, NomeProFile)
        GetPrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & CStr(1069)), "", l_stringa.Value, Len(l_stringa.Value) + 1, NomeProFile)
        mActivator.Presente = IIf(l_stringa.Value = Falso.Value, False, True)
        mActivator.Area = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, "str" & CStr(1273)), 1, NomeProFile)
        GetPrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & CStr(1274)), "", l_stringa.Value, Len(l_stringa.Value) + 1, NomeProFile)
        mActivator.Escluso = IIf(l_stringa.Value = Falso.Value, False, True)
    End Sub
    ''' <summary>
    ''' Updates or inserts this inseritore's row in rkInseritori, keyed by Numero: an existing row
    ''' with the same number is overwritten, otherwise a new row is added, and UpdateData is called
    ''' after either. IDChar and IdCentrale are always written as "C" and "Y".
    ''' </summary>
    Public Sub CreaDBReport()
        Dim NewRecord As Boolean
        Dim l_row As DataRow
        NewRecord = False
        With rkInseritori.Table
            ' The primary key must be set for Rows.Find to look up by Numero.
            .PrimaryKey = New DataColumn() {.Columns("Numero")}
            If .Rows.Count = 0 Then
                l_row = .NewRow()
                NewRecord = True
            Else
                l_row = .Rows.Find(mActivator.Numero)
                If l_row Is Nothing Then
                    l_row = .NewRow()
                    NewRecord = True
                End If
            End If
            l_row.Item("IDChar") = "C"
            l_row.Item("Numero") = mActivator.Numero
            l_row.Item("IdCentrale") = "Y"
            l_row.Item("Nome") = Trim(mActivator.Nome)
            l_row.Item("Descrizione") = Trim(mActivator.Descrizione)
            l_row.Item("Presente") = mActivator.Presente
            ' Each area bit becomes an "x" column: Area 5 marks Area1 and Area3 and leaves the
            ' other six empty.
            l_row.Item("Area1") = IIf((mActivator.Area And 1) = 1, "x", "")
            l_row.Item("Area2") = IIf((mActivator.Area And 2) = 2, "x", "")
            l_row.Item("Area3") = IIf((mActivator.Area And 4) = 4, "x", "")
            l_row.Item("Area4") = IIf((mActivator.Area And 8) = 8, "x", "")

            l_row.Item("Area5") = IIf((mActivator.Area And 16) = 16, "x", "")
            l_row.Item("Area6") = IIf((mActivator.Area And 32) = 32, "x", "")
            l_row.Item("Area7") = IIf((mActivator.Area And 64) = 64, "x", "")
            l_row.Item("Area8") = IIf((mActivator.Area And 128) = 128, "x", "")

            l_row.Item("Escluso") = mActivator.Escluso
            If NewRecord Then
                .Rows.Add(l_row)
            End If
            rkInseritori.UpdateData()
        End With
    End Sub
    ''' <summary>
    ''' Clears bit nArea directly in the working copy without flagging anything: Area 7 with nArea 1
    ''' becomes 5. nArea is the zero-based bit, so 0 clears A01.
    ''' </summary>
    Public Sub SgianciaAreaComune(ByVal nArea As Short)
        mActivator.Area = mActivator.Area And Not (2 ^ nArea)
    End Sub

    ''' <summary>
    ''' Loads into the working copy; on a conversion error it returns False with the fields read
    ''' before the error already changed.
    ''' </summary>
    Public Function LoadFromXml(ByVal root As System.Xml.XmlNode) As Boolean
        Return mActivator.LoadFromXml(root)
    End Function
    Public Shared Function IsValidNode(ByVal root As System.Xml.XmlNode) As Boolean
        Return rkActivatorVO.IsValidNode(root)
    End Function

End Class
