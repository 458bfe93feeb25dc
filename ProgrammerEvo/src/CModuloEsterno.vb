' Holds the settings of one external module of a panel in the rkModProVO structure and moves them
' between several stores: a 215-byte fixed record for random-access files, XML nodes, INI
' sections, a tree view node and a row of a report table. Carica reads a record with FileGet and
' converts it through rkModProVO.init; Salva converts back through rkModPro.init, writes it with
' FilePut and then writes XML. Property setters change mModPro and, when the parent CCentrale
' allows editing, mark data to send and call the parent's AzzeraCRC. This module's own AzzeraCRC
' sets bits in mCRCModificato, which IsDifferentOrModified checks together with a byte-level CRC
' comparison. Esporta and Importa use strSezione as the INI section, so the Numero property must
' be read or written first.
Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic.Compatibility.VB6
Friend Class CModuloEsterno
    ''' <summary>
    ''' Packed file record whose field sizes add up to 1+2+25+2+2+50+1+2+1+4+125 = 215 bytes, the
    ''' length that Class_Initialize_Renamed checks for. Booleans are stored as 16-bit values and
    ''' text as fixed byte arrays.
    ''' </summary>
    <Runtime.InteropServices.StructLayout(Runtime.InteropServices.LayoutKind.Sequential, Pack:=1)> Protected Structure rkModPro

        <VBFixedArray(1 - 1),
            Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1)>
        Dim IDChar() As Byte
        Dim Numero As Short
        <VBFixedArray(25 - 1),
            Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=25)>
        Dim Nome() As Byte
        Dim Presente As Short
        Dim Escluso As Short
        <VBFixedArray(50 - 1),
            Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=50)>
        Dim Descrizione() As Byte

        Dim Tipo As Byte
        Dim ToBeSent As Short
        Dim Versione As Byte
        <VBFixedArray(4 - 1)> Public Serial() As Byte
        <VBFixedArray(125 - 1),
            Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=125)>
        Dim Void() As Byte
        ''' <summary>
        ''' Converts the in-memory values into record form: strings to byte arrays and Booleans to
        ''' 16-bit values. Numero, Tipo and Versione are copied unchanged.
        ''' </summary>
        Public Sub init(ByVal valueObject As rkModProVO)
            IDChar = StringToBytesArray(valueObject.IDChar)
            Nome = StringToBytesArray(valueObject.Nome)
            Descrizione = StringToBytesArray(valueObject.Descrizione)
            Numero = valueObject.Numero
            Tipo = valueObject.Tipo
            Versione = valueObject.Versione
            Presente = BooleanToUInt16(valueObject.Presente)
            Escluso = BooleanToUInt16(valueObject.Escluso)
            ToBeSent = BooleanToUInt16(valueObject.ToBeSent)
            ' Array assignment copies the reference, so the record and the value object share one
            ' Serial array.
            Serial = valueObject.Serial
        End Sub
    End Structure

    ''' <summary>
    ''' In-memory form of the record, with strings and Booleans in place of byte arrays and 16-bit
    ''' flags. The class keeps this structure in mModPro.
    ''' </summary>
    Protected Structure rkModProVO
        Dim IDChar As String
        Dim Numero As Short
        Dim Nome As String
        Dim Presente As Boolean
        Dim Escluso As Boolean
        Dim Descrizione As String
        Dim Tipo As Byte
        Dim ToBeSent As Boolean
        Dim Versione As Byte
        Dim Serial() As Byte
        ''' <summary>
        ''' Has no field in rkModPro, so it is never written to the file.
        ''' </summary>
        Dim CodiceCRC() As Byte

        ''' <summary>
        ''' Reverse of rkModPro.init. It also gives CodiceCRC a new zeroed buffer each time a record
        ''' is loaded.
        ''' </summary>
        Public Sub init(ByVal record As rkModPro)
            IDChar = BytesArrayToString(record.IDChar)
            Nome = BytesArrayToString(record.Nome)
            Descrizione = BytesArrayToString(record.Descrizione)
            Numero = record.Numero
            Tipo = record.Tipo
            Presente = UInt16ToBoolean(record.Presente)
            Escluso = UInt16ToBoolean(record.Escluso)
            ToBeSent = UInt16ToBoolean(record.ToBeSent)
            Versione = record.Versione

            ' ReDim with an upper bound of 105 allocates 106 bytes, the same count as the 27 * 4 -
            ' 2 passed to BitVar in the class.
            ReDim CodiceCRC(105)
            Array.Clear(CodiceCRC, 0, CodiceCRC.Length)

            Serial = record.Serial
        End Sub

        ''' <summary>
        ''' Appends a new MODULOESTERNO element under xmodules and fills it with IDChar followed by
        ''' the fields from SaveBaseXml. A Nothing node makes it return without writing anything.
        ''' </summary>
        Public Sub SaveXml(ByVal xmodules As Xml.XmlNode)

            If xmodules Is Nothing Then Exit Sub

            Const CLASS_XML_TAG As String = "MODULOESTERNO"
            Dim node As Xml.XmlNode
            Dim root_node As Xml.XmlNode

            root_node = xmodules.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, CLASS_XML_TAG, "")
            xmodules.AppendChild(root_node)

            node = root_node.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "IDChar", "")
            node.InnerText = IDChar.ToString
            root_node.AppendChild(node)

            SaveBaseXml(xmodules, root_node)
        End Sub

        ''' <summary>
        ''' Appends the Nome, Numero, Descrizione, Tipo, Presente, Escluso and Versione elements to
        ''' parent. Booleans are written as "True"/"False", which Convert.ToBoolean in LoadFromXml
        ''' reads back.
        ''' </summary>
        Public Sub SaveBaseXml(ByVal xmodules As Xml.XmlNode, ByVal parent As Xml.XmlNode)
            Dim node As Xml.XmlNode

            node = parent.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "Nome", "")
            node.InnerText = Nome
            parent.AppendChild(node)

            node = parent.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "Numero", "")
            node.InnerText = Numero.ToString
            parent.AppendChild(node)

            node = parent.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "Descrizione", "")
            node.InnerText = Descrizione
            parent.AppendChild(node)

            node = parent.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "Tipo", "")
            node.InnerText = Tipo.ToString
            parent.AppendChild(node)

            node = parent.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "Presente", "")
            node.InnerText = Presente.ToString
            parent.AppendChild(node)

            node = parent.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "Escluso", "")
            node.InnerText = Escluso.ToString
            parent.AppendChild(node)

            node = parent.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "Versione", "")
            node.InnerText = Versione.ToString
            parent.AppendChild(node)
        End Sub

        ''' <summary>
        ''' Matches only the exact, case-sensitive element name that SaveXml writes.
        ''' </summary>
        Public Shared Function IsValidNode(ByVal node As Xml.XmlNode) As Boolean
            Const CLASS_XML_TAG As String = "MODULOESTERNO"

            If node.Name = CLASS_XML_TAG Then Return True

            Return False
        End Function

        ''' <summary>
        ''' Reads child elements by name and ignores any names it does not know. Fields that were
        ''' assigned before an exception keep their new values, so a failed load can leave the
        ''' structure partly updated.
        ''' </summary>
        Public Function LoadFromXml(ByVal root As Xml.XmlNode) As Boolean
            Dim sDebugMessage As String = String.Empty
            Dim bSuccess As Boolean = False

            Try
                For Each node As Xml.XmlNode In root.ChildNodes
                    sDebugMessage = node.Name
                    Select Case node.Name
                        Case "IDChar"
                            IDChar = node.InnerText
                        Case "Nome"
                            Nome = node.InnerText
                        Case "Numero"
                            ' Convert.ToInt32 followed by the implicit narrowing to Short throws
                            ' on text that is not a number or is outside the Short range. The
                            ' Catch turns that into a False result.
                            Numero = Convert.ToInt32(node.InnerText)
                        Case "Descrizione"
                            Descrizione = node.InnerText
                        Case "Tipo"
                            Tipo = Convert.ToByte(node.InnerText)
                        Case "Presente"
                            Presente = Convert.ToBoolean(node.InnerText)
                        Case "Escluso"
                            Escluso = Convert.ToBoolean(node.InnerText)
                    End Select
                Next
                bSuccess = True

            Catch ex As Exception
                ' The message is only stored in a local variable, so the caller sees nothing but
                ' the False return.
                sDebugMessage = ex.Message
            End Try
            Return bSuccess
        End Function
    End Structure

    Public Const CLASS_XML_TAG As String = "MODULOESTERNO"
    ''' <summary>
    ''' Salva writes into this node when it is set and creates a new MODULOESTERNO element when it
    ''' is Nothing.
    ''' </summary>
    Public xmlBaseNode As Xml.XmlNode

    ''' <summary>
    ''' May be Nothing. The setters then skip all change tracking on the parent.
    ''' </summary>
    Protected mParent As CCentrale

    Private bHasBeenRead As Boolean
    Protected bInternalModule As Boolean
    ''' <summary>
    ''' INI section name used by Esporta and Importa. It is built only inside the Numero getter and
    ''' setter.
    ''' </summary>
    Private strSezione As String
    Protected mModPro As rkModProVO

    Private bEditEnabled As Boolean
    ''' <summary>
    ''' One flag per CRC position; AzzeraCRC and IsCRCModificato map a position to bit pos / 2.
    ''' </summary>
    Private mCRCModificato As BitVar

    Public Overridable Function GetDafaultModuleName() As String
        Return "MOD-AUX"
    End Function

    Public Overridable ReadOnly Property IDChar() As String
        Get
            Return mModPro.IDChar
        End Get
    End Property

    Public Overridable Property HasBeenRead() As Boolean
        Get
            Return bHasBeenRead
        End Get
        Set(ByVal Value As Boolean)
            bHasBeenRead = Value
        End Set
    End Property

    ''' <summary>
    ''' The getter returns the internal array itself, so a caller that changes its elements changes
    ''' this module.
    ''' </summary>
    Public Property Serial() As Byte()
        Get
            Return mModPro.Serial
        End Get
        Set(ByVal Value As Byte())
            ' Copies element by element into the existing 4-byte array. Value must have at least
            ' four elements, and mModPro.Serial must already be allocated, which the constructors
            ' do.
            mModPro.Serial(0) = Value(0)
            mModPro.Serial(1) = Value(1)
            mModPro.Serial(2) = Value(2)
            mModPro.Serial(3) = Value(3)
        End Set
    End Property

    Public ReadOnly Property SerialString() As String
        Get
            Dim retValue As String = ""
            Dim i As Integer

            ' Writes the bytes from index 3 down to 0 as two hex digits each. For example, Serial
            ' {&H01, &H02, &H03, &H04} gives "04030201".
            For i = 3 To 0 Step -1
                retValue &= mModPro.Serial(i).ToString("X2")
            Next
            Return retValue
        End Get
    End Property

    Public Overridable Property Numero() As Byte
        Get
            Numero = mModPro.Numero
            ' Reading Numero also rebuilds strSezione from the localized label and the number.
            strSezione = GetLocaleString(IDLingua, "str" & 1767) & " " & mModPro.Numero
        End Get
        Set(ByVal Value As Byte)
            ' A change is tracked only when the value differs and the parent allows editing. In
            ' that case this module's ToBeSent is set and the parent's CRC position 37 is reset.
            If mModPro.Numero = Value Then
            ElseIf Not mParent Is Nothing Then
                If mParent.EditEnabled Then
                    mModPro.ToBeSent = True
                    mParent.AzzeraCRC(37)
                End If
            End If

            mModPro.Numero = Value
            strSezione = GetLocaleString(IDLingua, "str" & 1767) & " " & mModPro.Numero
        End Set
    End Property

    Public Property Presente() As Boolean
        Get
            Return mModPro.Presente
        End Get
        Set(ByVal Value As Boolean)
            ' Presente and Escluso share the parent's ToBeSent_Modules(10) flag and CRC position
            ' 35.
            If mModPro.Presente = Value Then
            ElseIf Not mParent Is Nothing Then
                If mParent.EditEnabled Then
                    mParent.ToBeSent_Modules(10) = True
                    mParent.AzzeraCRC(35)
                End If
            End If
            mModPro.Presente = Value
        End Set
    End Property

    Public Property Escluso() As Boolean
        Get
            Return mModPro.Escluso
        End Get
        Set(ByVal Value As Boolean)
            If mModPro.Escluso = Value Then
            ElseIf Not mParent Is Nothing Then
                If mParent.EditEnabled Then
                    mParent.ToBeSent_Modules(10) = True
                    mParent.AzzeraCRC(35)
                End If
            End If
            mModPro.Escluso = Value
        End Set
    End Property

    Public Function IsCombinatore() As Boolean
        Select Case mModPro.Tipo
            Case ModuloCombinatore.WMB_ID_MODULE, ModuloCombinatore.WM4G_ID_MODULE, ModuloCombinatore.WMBS_ID_MODULE
                Return True
        End Select

        Return False
    End Function

    Public Property Descrizione() As String
        Get
            Return Trim(mModPro.Descrizione)
        End Get
        Set(ByVal Value As String)
            mModPro.Descrizione = Value
        End Set
    End Property

    Public Property Nome() As String
        Get
            Return Trim(mModPro.Nome)
        End Get
        Set(ByVal Value As String)
            ' Compares trimmed values, so a change that only adds or removes spaces marks nothing
            ' to send. The untrimmed Value is stored all the same.
            If StrComp(Trim(mModPro.Nome), Trim(Value)) <> 0 Then
                If Not mParent Is Nothing Then
                    If mParent.EditEnabled Then
                        mParent.ToBeSent_Nomi(17) = True
                        mParent.AzzeraCRC(47)
                    End If
                End If
            End If
            mModPro.Nome = Value
        End Set
    End Property

    Public Property Tipo() As Byte
        Get
            Return mModPro.Tipo
        End Get
        Set(ByVal Value As Byte)
            ' Unlike the other setters, this one sets ToBeSent on any change, whether there is a
            ' parent and whether editing is allowed.
            If mModPro.Tipo <> Value Then
                mModPro.ToBeSent = True
            End If
            mModPro.Tipo = Value
        End Set
    End Property

    Public Property Versione() As Byte
        Get
            Versione = mModPro.Versione
        End Get
        Set(ByVal Value As Byte)
            mModPro.Versione = Value
        End Set
    End Property

    Public Overridable Property ToBeSent() As Boolean
        Get
            Return mModPro.ToBeSent
        End Get
        Set(ByVal value As Boolean)
            mModPro.ToBeSent = value
        End Set
    End Property

    Public Overridable ReadOnly Property GetPanel() As CCentrale
        Get
            Return mParent
        End Get
    End Property

    ''' <summary>
    ''' Sets defaults for a new module: IDChar "W", type TIPO_NON_DEFINITO, all flags False and a
    ''' 4-byte zeroed Serial.
    ''' </summary>
    Private Sub Class_Initialize_Renamed(ByVal parent As CCentrale)
        Dim test As New rkModPro

        ' Checks that the record still marshals to 215 bytes; if it does not, it only shows a
        ' message and construction goes on.
        If Len(test) <> 215 Then
            MessageBox.Show(ToString & " record size invalid " & Len(test))
        End If

        bHasBeenRead = False
        bInternalModule = False

        mParent = parent

        mModPro.Nome = ""
        mModPro.Descrizione = ""
        mModPro.IDChar = "W"
        mModPro.Tipo = Costanti.TIPO_NON_DEFINITO
        mModPro.Versione = 0
        mModPro.Presente = False
        mModPro.Escluso = False
        mModPro.ToBeSent = False
        bEditEnabled = False
        ' 27 * 4 - 2 = 106, the same size as the CodiceCRC buffer of rkModProVO.
        mCRCModificato = New BitVar(27 * 4 - 2)
        xmlBaseNode = Nothing
        ReDim mModPro.Serial(3)
    End Sub

    Public Sub New(ByVal parent As CCentrale)
        MyBase.New()
        Class_Initialize_Renamed(parent)
    End Sub

    ''' <summary>
    ''' Copies another module's values but does not call Class_Initialize_Renamed. bInternalModule,
    ''' strSezione and xmlBaseNode stay at their type defaults, and no record size check runs.
    ''' </summary>
    Public Sub New(ByVal m As CModuloEsterno, ByVal parent As CCentrale)
        MyBase.New()

        mParent = parent

        Dim moduloestPro As New rkModPro

        mModPro.Nome = m.Nome
        mModPro.Descrizione = m.Descrizione
        mModPro.IDChar = m.IDChar
        mModPro.Tipo = m.Tipo
        mModPro.Versione = m.Versione
        mModPro.ToBeSent = m.ToBeSent
        mModPro.Numero = m.Numero
        mModPro.Presente = m.Presente
        mModPro.Escluso = m.Escluso

        bEditEnabled = m.bEditEnabled
        mCRCModificato = New BitVar(27 * 4 - 2)
        ' The val setter copies the flags into this module's own array.
        mCRCModificato.val = m.mCRCModificato.val
        ' The Serial array is copied, so the Serial setter of either module writes only into its
        ' own array.
        mModPro.Serial = CType(m.Serial.Clone(), Byte())
        bHasBeenRead = m.bHasBeenRead

    End Sub

    ''' <summary>
    ''' Writes the record at position pos of the open file, then writes XML. The return value is the
    ''' record length (215), which callers can use to advance pos.
    ''' </summary>
    Public Overridable Function Salva(ByVal FileNr As Short, ByVal pos As Integer, ByVal xmlParentNode As Xml.XmlNode) As Integer
        Dim ModuloEstPro As rkModPro = New rkModPro

        ModuloEstPro.init(mModPro)

        FilePut(FileNr, ModuloEstPro, pos)

        ' With no base node, a new MODULOESTERNO element including IDChar is created under
        ' xmlParentNode; otherwise only the base fields are appended to xmlBaseNode.
        If xmlBaseNode Is Nothing Then
            mModPro.SaveXml(xmlParentNode)
        Else
            mModPro.SaveBaseXml(xmlParentNode, xmlBaseNode)
        End If

        Salva = Len(ModuloEstPro)
    End Function

    ''' <summary>
    ''' Reads record RkNr from the open file and replaces every field of mModPro with it. The return
    ''' value is the record length, as in Salva.
    ''' </summary>
    Public Overridable Function Carica(ByVal FileNr As Short, ByVal RkNr As Integer) As Integer
        ' Per leggere una singola scheda
        Dim tmp_record As New rkModPro

        FileGet(FileNr, tmp_record, RkNr)
        mModPro.init(tmp_record)

        Carica = Len(tmp_record)
    End Function

    ''' <summary>
    ''' Adds a node only for a module that is present. The key is "W" plus the two-digit number,
    ''' e.g. Numero 3 gives "W03", and the text gets the "W03: " prefix only when Numero is below
    ''' NMAX_MPE. The image index 36 is the same value ImgIndex returns.
    ''' </summary>
    Public Overridable Sub AggiungiNodo(ByRef tvwCorr As TreeView, ByRef Radice As TreeNode)
        If mModPro.Presente = True Then
            Dim Nodo As TreeNode
            Dim NodeName As String = "W" & mModPro.Numero.ToString("00")

            Dim tmpstring As String = Trim(mModPro.Nome)
            If mModPro.Numero < Costanti.NMAX_MPE Then
                tmpstring = "W" & mModPro.Numero.ToString("00") & ": " & tmpstring
            End If

            Nodo = Radice.Nodes.Add(NodeName, tmpstring, 36)
        End If
    End Sub

    Public Overridable ReadOnly Property ImgIndex() As Integer
        Get
            Return 36
        End Get
    End Property

    ''' <summary>
    ''' Expects tvwCorr to have a selected node. The selection is cleared when it is Radice, but
    ''' Radice is removed only when the module is present.
    ''' </summary>
    Public Overridable Sub EliminaNodo(ByRef tvwCorr As TreeView, ByRef Radice As TreeNode)
        If tvwCorr.SelectedNode.Name.Equals(Radice.Name) Then
            tvwCorr.SelectedNode = Nothing
        End If

        If mModPro.Presente = True Then
            Radice.Remove()
        End If
    End Sub

    ''' <summary>
    ''' Writes each value under a localized key in section strSezione, so the same language must be
    ''' active when Importa reads the file back.
    ''' </summary>
    Public Overridable Sub Esporta(ByRef NomeProFile As String)
        WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & 1067), mModPro.Numero, NomeProFile)
        WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & 1069), mModPro.Presente, NomeProFile)
        WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & 1772), Trim(mModPro.Nome), NomeProFile)
        WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & 5607), Trim(mModPro.Descrizione), NomeProFile)
        WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & 1241) & " : ", Trim(mModPro.Escluso), NomeProFile)
        WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & 1384) & " :", mModPro.Tipo, NomeProFile)
    End Sub

    Public Overridable Sub Importa(ByRef NomeProFile As String)
        Dim B As FixedLengthString = New FixedLengthString(5)

        ' Values are written straight into mModPro, bypassing the setters, so an import marks
        ' nothing to send and resets no CRC. Missing keys give Numero 1 and leave Tipo as it is.
        mModPro.Numero = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, "str" & 1067), 1, NomeProFile)
        GetPrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & 1069), "", B.Value, Len(B.Value) + 1, NomeProFile)
        ' Only text equal to Falso.Value gives False; any other text read into B makes the flag
        ' True.
        mModPro.Presente = IIf(B.Value = Falso.Value, False, True)
        GetPrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & 1772), "", mModPro.Nome, Len(mModPro.Nome) + 1, NomeProFile)
        GetPrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & 5607), "", mModPro.Descrizione, Len(mModPro.Descrizione), NomeProFile)
        GetPrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & 1241) & " : ", "", B.Value, Len(B.Value) + 1, NomeProFile)
        mModPro.Escluso = IIf(B.Value = Falso.Value, False, True)
        mModPro.Tipo = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, "str" & 1384) & " :", mModPro.Tipo, NomeProFile)
    End Sub

    ''' <summary>
    ''' Updates or inserts this module's row in the rkModAux table, which is keyed on Numero, and
    ''' then calls UpdateData.
    ''' </summary>
    Public Overridable Sub CreaDBReport()
        Dim isNew As Boolean = False
        Dim tb As DataTable = rkModAux.Table

        tb.PrimaryKey = New DataColumn() {tb.Columns.Item("Numero")}

        Dim WRow As DataRow
        ' An empty table and a failed Find both lead to a new row; only new rows are added at the
        ' end.
        If tb.Rows.Count = 0 Then
            ' It is the first time that the program executes this method
            WRow = tb.NewRow
            isNew = True
        Else
            WRow = tb.Rows.Find(mModPro.Numero)
            If WRow Is Nothing Then
                WRow = tb.NewRow
                isNew = True
            End If
        End If

        WRow.Item("IDChar") = IDChar
        WRow.Item("Numero") = mModPro.Numero
        WRow.Item("Nome") = Trim(mModPro.Nome)
        WRow.Item("Descrizione") = Trim(mModPro.Descrizione)

        ' Types that are not listed leave the Tipo text untouched. For a new row it keeps the
        ' column default; for an existing row it keeps the earlier text. IDTipo always receives
        ' the raw value.
        Select Case mModPro.Tipo
            Case ModuloCombinatore.WMB_ID_MODULE
                WRow.Item("Tipo") = GetLocaleString(IDLingua, "str" & 1769)
            Case ModuloCombinatore.WM4G_ID_MODULE
                WRow.Item("Tipo") = GetLocaleString(IDLingua, "str" & 1770)
            Case ModuloCombinatore.WMBS_ID_MODULE
                WRow.Item("Tipo") = GetLocaleString(IDLingua, "str" & 1981)
            Case ModuloCombinatore.WMB8_ID_MODULE
                WRow.Item("Tipo") = GetLocaleString(IDLingua, "str" & 9020)
            Case ModuloCombinatore.WMB8A_ID_MODULE
                WRow.Item("Tipo") = GetLocaleString(IDLingua, "str" & 9122)
            Case Costanti.TIPO_NON_DEFINITO
                WRow.Item("Tipo") = GetLocaleString(IDLingua, "str" & 9021)
        End Select

        WRow.Item("IDTipo") = CStr(mModPro.Tipo)
        WRow.Item("Escluso") = mModPro.Escluso
        WRow.Item("Presente") = mModPro.Presente
        WRow.Item("IdCentrale") = "Y"
        WRow.Item("Versione") = VersioneString()
        WRow.Item("SN") = SerialString
        WRow.Item("InternalModule") = bInternalModule

        If isNew = True Then
            tb.Rows.Add(WRow)
        End If

        rkModAux.UpdateData()
        tb = Nothing
    End Sub

    Public Overridable Function LoadFromXml(ByVal root As Xml.XmlNode) As Boolean
        Return mModPro.LoadFromXml(root)
    End Function

    Public Shared Function IsValidNode(ByVal root As Xml.XmlNode) As Boolean
        Return rkModProVO.IsValidNode(root)
    End Function

    Public Overridable Function StringaEvento(ByVal Evento As frmEventi.MEM_EV_Struct) As String
        Dim TmpStr As String = ""
        Return TmpStr
    End Function

    Public Property EditEnabled() As Boolean
        Get
            EditEnabled = bEditEnabled
        End Get
        Set(ByVal Value As Boolean)
            bEditEnabled = Value
        End Set
    End Property

    ''' <summary>
    ''' Sets the flag only while editing is enabled. CInt rounds halves to even, so pos 5 (2.5) maps
    ''' to bit 2 while pos 7 (3.5) maps to bit 4, and each bit covers two positions.
    ''' </summary>
    Public Sub AzzeraCRC(ByVal pos As Integer)
        If bEditEnabled Then
            mCRCModificato.SetBit(CInt(pos / 2))
        End If
    End Sub

    Public Function IsCRCModificato(ByVal pos As Integer) As Boolean
        If mCRCModificato.IsBitSet(CInt(pos / 2)) Then Return True
        Return False
    End Function

    ''' <summary>
    ''' Returns True when the bytes at offset differ according to IsSameCRC or when that position
    ''' was flagged by AzzeraCRC.
    ''' </summary>
    Public Function IsDifferentOrModified(ByRef crc() As Byte, ByVal offset As Integer) As Boolean
        If (Not IsSameCRC(crc, CodiceCRC, offset)) Or (IsCRCModificato(offset)) Then
            Return True
        End If
        Return False
    End Function

    Public Sub ClearCRCModificato()
        mCRCModificato.clear()
    End Sub

    ''' <summary>
    ''' High nibble, a dot, then the low nibble in decimal. For example, &amp;H23 gives "2.3" and
    ''' &amp;H1A gives "1.10".
    ''' </summary>
    Public Overridable Function VersioneString() As String
        VersioneString = ((mModPro.Versione And &HF0) \ 16).ToString() & "." & (mModPro.Versione And &HF).ToString()
    End Function

    ''' <summary>
    ''' Base implementation always reports OK; derived modules may override it with real checks.
    ''' </summary>
    Public Overridable Function CheckSetup() As Costanti.Check
        Return Costanti.Check.OK
    End Function

End Class
