' Holds the configuration of one input or output module that belongs to a CCentrale panel object,
' and keeps it in a single value object, mMod. That value is converted to the fixed-layout rkMod
' record for random-access files (Salva/Carica), and the value object itself writes and reads XML
' elements. The class also exports to and imports from INI-style profile files, adds and removes
' its tree view node, and fills a report table row. Property setters compare the new value with
' the old one before storing it, so they only signal real changes. A signal can set ToBeSend, flag
' the parent's ToBeSent tables, or reset the parent's CRCs, and the parent is involved only when
' it is present and editing is enabled. The constructor fixes the module kind, which decides the
' XML element name, the IDChar letter, the INI keys and the report table.
Option Strict Off
Option Explicit On


Imports System.Xml
Imports Microsoft.VisualBasic.Compatibility.VB6

Imports ProgrammerEvo.Costanti
Imports Pelromex.Utils

Friend Class CModuloInOut

    ''' <summary>
    ''' Binary file layout: Pack:=1 removes padding, and each VBFixedArray(n) holds n+1 elements to
    ''' match SizeConst. The sizes add up to 1+2+25+2+2+50+2+2+2+1+126 = 215 bytes, the size the
    ''' constructor checks. Field order is the on-disk order, so reordering or resizing fields
    ''' breaks existing files.
    ''' </summary>
    <System.Runtime.InteropServices.StructLayout(System.Runtime.InteropServices.LayoutKind.Sequential, Pack:=1)> _
    Private Structure rkMod
        <VBFixedArray(0), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1)> Public IDChar() As Byte
        Public Numero As Short
        <VBFixedArray(24), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=25)> Public Nome() As Byte
        Public Presente As Short
        Public NMorsetti As Short
        <VBFixedArray(49), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=50)> Public Descrizione() As Byte
        Public Escluso As Short
        Public Wireless As Short
        Public ToBeSend As Short
        Public Type As Byte
        <VBFixedArray(125), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=126)> Public Void() As Byte

        ''' <summary>
        ''' Copies the value object into the record: strings go through StringToBytesArray and
        ''' Booleans through BooleanToUInt16 into the Short fields. XML_NODE_NAME exists only in the
        ''' value object and Void is not assigned here.
        ''' </summary>
        Public Sub init(ByVal valueObject As rkModVO)
            IDChar = StringToBytesArray(valueObject.IDChar)
            Nome = StringToBytesArray(valueObject.Nome)
            Descrizione = StringToBytesArray(valueObject.Descrizione)
            Numero = valueObject.Numero
            NMorsetti = valueObject.NMorsetti
            Type = valueObject.Type
            Presente = BooleanToUInt16(valueObject.Presente)
            Escluso = BooleanToUInt16(valueObject.Escluso)
            Wireless = BooleanToUInt16(valueObject.Wireless)
            ToBeSend = BooleanToUInt16(valueObject.ToBeSend)
        End Sub

    End Structure
    ''' <summary>
    ''' In-memory form of a module, with .NET strings and Booleans plus the XML element name. The
    ''' class keeps exactly one of these in mMod.
    ''' </summary>
    Private Structure rkModVO
        Public IDChar As String
        Public Numero As Short
        Public Nome As String
        Public Presente As Boolean
        Public NMorsetti As Short
        Public Descrizione As String
        Public Escluso As Boolean
        Public Wireless As Boolean
        Public ToBeSend As Boolean
        Public Type As Byte
        Public XML_NODE_NAME As String
        ''' <summary>
        ''' Reverse of rkMod.init. Type is copied from the record, which Carica overwrites
        ''' beforehand so a file record cannot change the module kind.
        ''' </summary>
        Public Sub init(ByVal record As rkMod)
            IDChar = BytesArrayToString(record.IDChar)
            Nome = BytesArrayToString(record.Nome)
            Descrizione = BytesArrayToString(record.Descrizione)
            Numero = record.Numero
            NMorsetti = record.NMorsetti
            Type = record.Type
            Presente = UInt16ToBoolean(record.Presente)
            Escluso = UInt16ToBoolean(record.Escluso)
            Wireless = UInt16ToBoolean(record.Wireless)
            ToBeSend = UInt16ToBoolean(record.ToBeSend)
        End Sub

        ''' <summary>
        ''' Appends one element named XML_NODE_NAME under xmod, with one child per field, and does
        ''' nothing when xmod is Nothing. ToBeSend and Type are not written. Booleans are written
        ''' with ToString ("True"/"False"), which Convert.ToBoolean in LoadFromXml reads back.
        ''' </summary>
        Public Sub SaveXml(ByVal xmod As XmlNode)
            Dim nodeModulo As XmlNode
            Dim node As XmlNode

            If xmod Is Nothing Then Exit Sub
            nodeModulo = xmod.OwnerDocument.CreateNode(XmlNodeType.Element, XML_NODE_NAME, "")
            xmod.AppendChild(nodeModulo)

            node = nodeModulo.OwnerDocument.CreateNode(XmlNodeType.Element, "IDChar", "")
            node.InnerText = IDChar.ToString()
            nodeModulo.AppendChild(node)

            node = nodeModulo.OwnerDocument.CreateNode(XmlNodeType.Element, "Nome", "")
            node.InnerText = Nome.ToString()
            nodeModulo.AppendChild(node)

            node = nodeModulo.OwnerDocument.CreateNode(XmlNodeType.Element, "Descrizione", "")
            node.InnerText = Descrizione.ToString()
            nodeModulo.AppendChild(node)

            node = nodeModulo.OwnerDocument.CreateNode(XmlNodeType.Element, "Numero", "")
            node.InnerText = Numero.ToString()
            nodeModulo.AppendChild(node)

            ' The element name for the count depends on the kind, but LoadFromXml maps both NLinee
            ' and NUscite back into NMorsetti.
            If Type = TYPE_MODULO_INPUT Then
                node = nodeModulo.OwnerDocument.CreateNode(XmlNodeType.Element, "NLinee", "")
            Else
                node = nodeModulo.OwnerDocument.CreateNode(XmlNodeType.Element, "NUscite", "")
            End If
            node.InnerText = NMorsetti.ToString()
            nodeModulo.AppendChild(node)

            node = nodeModulo.OwnerDocument.CreateNode(XmlNodeType.Element, "Presente", "")
            node.InnerText = Presente.ToString()
            nodeModulo.AppendChild(node)

            node = nodeModulo.OwnerDocument.CreateNode(XmlNodeType.Element, "Escluso", "")
            node.InnerText = Escluso.ToString()
            nodeModulo.AppendChild(node)

            node = nodeModulo.OwnerDocument.CreateNode(XmlNodeType.Element, "Wireless", "")
            node.InnerText = Wireless.ToString()
            nodeModulo.AppendChild(node)

        End Sub

        ''' <summary>
        ''' Matches each direct child of root by element name, so root must be the module element
        ''' itself. Unknown names are ignored and missing ones leave current values untouched. If a
        ''' conversion throws (for example "abc" in Numero, or a number above 32767 narrowed into a
        ''' Short), the exception is caught and False is returned. Fields already assigned before
        ''' the failure stay changed.
        ''' </summary>
        Public Function LoadFromXml(ByVal root As XmlNode) As Boolean
            Dim tmp As String
            Dim retval As Boolean

            tmp = String.Empty
            retval = False
            Try
                For Each node As XmlNode In root.ChildNodes
                    tmp = node.Name
                    Select Case node.Name
                        Case "IDChar"
                            IDChar = node.InnerText
                        Case "Numero"
                            Numero = Convert.ToInt32(node.InnerText)
                        Case "Nome"
                            Nome = node.InnerText
                        Case "Presente"
                            Presente = Convert.ToBoolean(node.InnerText)
                        Case "NLinee"
                            NMorsetti = Convert.ToInt32(node.InnerText)
                        Case "NUscite"
                            NMorsetti = Convert.ToInt32(node.InnerText)
                        Case "Descrizione"
                            Descrizione = node.InnerText
                        Case "Escluso"
                            Escluso = Convert.ToBoolean(node.InnerText)
                        Case "Wireless"
                            Wireless = Convert.ToBoolean(node.InnerText)
                    End Select
                Next

                retval = True
            Catch ex As Exception
                tmp = ex.Message
            End Try

            Return retval
        End Function

    End Structure

    '**********************

    Private xmlParentNode As XmlNode
    ''' <summary>
    ''' Only stored and exposed through HasBeenRead; the constructor clears it and nothing else in
    ''' this class reads it.
    ''' </summary>
    Private bHasBeenRead As Boolean

    ''' <summary>
    ''' Owning panel; may be Nothing, so every setter tests it before flagging changes or resetting
    ''' CRCs.
    ''' </summary>
    Private mParent As CCentrale

    ''' <summary>
    ''' One of these two names is copied into mMod.XML_NODE_NAME by the constructor, according to
    ''' the module kind.
    ''' </summary>
    Private Const XML_NODE_NAME_IN As String = "MODULOIN"
    Private Const XML_NODE_NAME_OUT As String = "MODULOOUT"
    'Tipo del modulo (indice di ToBeSent_Modules): ingressi 2, uscite 3
    Public Const INPUT_MODULE_ON_MPE As Byte = 2
    Public Const OUTPUT_MODULE_ON_MPE As Byte = 3

    ''' <summary>
    ''' INI section used by Esporta and Importa. It is built only in the Numero getter and setter,
    ''' so Numero must be read or set before exporting or importing, or the section is not yet
    ''' assigned.
    ''' </summary>
    Private strSezione As String
    Private mMod As rkModVO

    ''' <summary>
    ''' Salva writes XML under its own parameter, not under the node stored here.
    ''' </summary>
    Public Property XNode() As XmlNode
        Get
            Return xmlParentNode
        End Get
        Set(value As XmlNode)
            xmlParentNode = value
        End Set
    End Property

    Public ReadOnly Property IDChar() As String
        Get
            Return mMod.IDChar
        End Get
    End Property

    ''' <summary>
    ''' ToBeSend is set even when there is no parent or editing is off. The panel CRCs are reset
    ''' only for an editable DEFENDER-family panel, and only the one matching the module kind.
    ''' </summary>
    Private Sub AzzeraCRC()
        mMod.ToBeSend = True
        If mParent Is Nothing Then Exit Sub
        If mParent.EditEnabled = False Then Exit Sub

        Select Case GetFamigliaCentrale(mParent.ModelloCentrale)
            Case PanelFamily.DEFENDER
                If mMod.Type = TYPE_MODULO_INPUT Then
                    mParent.AzzeraCRC(CRC_INPUTS_DATA)
                Else
                    mParent.AzzeraCRC(33)
                End If
        End Select
    End Sub

    ''' <summary>
    ''' The field is a Short but is exposed as a Byte. The getter also rebuilds strSezione as a side
    ''' effect: for input module 5 it becomes the localized text of str1058, a space, and 5; output
    ''' modules use str1065.
    ''' </summary>
    Public Property Numero() As Byte
        Get
            Numero = mMod.Numero
            If mMod.Type = TYPE_MODULO_INPUT Then
                strSezione = GetLocaleString(IDLingua, "str" & CStr(1058)) & " " & mMod.Numero
            Else
                strSezione = GetLocaleString(IDLingua, "str" & CStr(1065)) & " " & mMod.Numero
            End If
        End Get
        Set(ByVal Value As Byte)
            ' Compares before assigning, so setting the same number does not reset CRCs or set
            ' ToBeSend.
            If mMod.Numero <> Value Then AzzeraCRC()
            mMod.Numero = Value

            If mMod.Type = TYPE_MODULO_INPUT Then
                strSezione = GetLocaleString(IDLingua, "str" & CStr(1058)) & " " & mMod.Numero
            Else
                strSezione = GetLocaleString(IDLingua, "str" & CStr(1065)) & " " & mMod.Numero
            End If
        End Set
    End Property

    Public Property HasBeenRead() As Boolean
        Get
            HasBeenRead = bHasBeenRead
        End Get
        Set(ByVal Value As Boolean)
            bHasBeenRead = Value
        End Set
    End Property

    Public Property Presente() As Boolean
        Get
            Presente = mMod.Presente
        End Get
        Set(ByVal Value As Boolean)

            ' On a real change ToBeSend is always set. With an editable parent, the modules table
            ' is also flagged for the kind: inputs use TYPE_MODULO_INPUT, outputs the literal 3,
            ' the same value as OUTPUT_MODULE_ON_MPE. DEFENDER panels then reset three CRCs for
            ' inputs and two for outputs.
            If mMod.Presente <> Value Then
                mMod.ToBeSend = True
                If mParent IsNot Nothing Then
                    If mParent.EditEnabled Then
                        If mMod.Type = TYPE_MODULO_INPUT Then
                            mParent.ToBeSent_Modules(TYPE_MODULO_INPUT) = True
                            Select Case GetFamigliaCentrale(mParent.ModelloCentrale)
                                Case PanelFamily.DEFENDER
                                    mParent.AzzeraCRC(CRC_INPUTS_DATA)
                                    mParent.AzzeraCRC(27)
                                    mParent.AzzeraCRC(CRC_TASTIERE_DATA)
                            End Select
                        Else
                            mParent.ToBeSent_Modules(3) = True
                            Select Case GetFamigliaCentrale(mParent.ModelloCentrale)
                                Case PanelFamily.DEFENDER
                                    mParent.AzzeraCRC(CRC_USCITE_DATA)
                                    mParent.AzzeraCRC(33)
                            End Select
                        End If
                    End If
                End If
            End If
            ' Stored only after the notifications, because the change test above needs the old
            ' value.
            mMod.Presente = Value
        End Set
    End Property

    ''' <summary>
    ''' Changing the description flags nothing; the getter returns it trimmed.
    ''' </summary>
    Public Property Descrizione() As String
        Get
            Descrizione = Trim(mMod.Descrizione)
        End Get
        Set(ByVal Value As String)
            mMod.Descrizione = Value
        End Set
    End Property

    Public Property Nome() As String
        Get
            Nome = Trim(mMod.Nome)
        End Get
        Set(ByVal Value As String)

            ' Binary StrComp on trimmed values: "Ab " against "Ab" counts as equal and flags
            ' nothing, while "ab" against "Ab" counts as a change. A name change flags the names
            ' table, not the module's ToBeSend.
            If StrComp(Trim(mMod.Nome), Trim(Value)) <> 0 Then
                If mParent IsNot Nothing Then
                    If mParent.EditEnabled Then
                        If mMod.Type = TYPE_MODULO_INPUT Then
                            mParent.ToBeSent_Nomi(MODULO_INPUT_NOME) = True
                        Else
                            mParent.ToBeSent_Nomi(MODULO_OUTPUT_NOME) = True
                        End If
                        Select Case GetFamigliaCentrale(mParent.ModelloCentrale)
                            Case PanelFamily.DEFENDER
                                mParent.AzzeraCRC(CRC_NOMI_MODULI_EXT)
                        End Select
                    End If
                End If
            End If

            ' The untrimmed value is stored; only the getter and the exporters trim it.
            mMod.Nome = Value
        End Set
    End Property

    ''' <summary>
    ''' NLinee, NUscite and NMorsetti all read and write the same field. Any of the three setters
    ''' calls AzzeraCRC on a change, so going from 8 to 16 sets ToBeSend.
    ''' </summary>
    Public Property NLinee() As Short
        Get
            NLinee = mMod.NMorsetti
        End Get
        Set(ByVal Value As Short)
            If mMod.NMorsetti <> Value Then
                AzzeraCRC()
            End If

            mMod.NMorsetti = Value
        End Set
    End Property

    Public Property NUscite() As Short
        Get
            NUscite = mMod.NMorsetti
        End Get
        Set(ByVal Value As Short)
            If mMod.NMorsetti <> Value Then AzzeraCRC()
            mMod.NMorsetti = Value
        End Set
    End Property

    Public Property NMorsetti() As Short
        Get
            NMorsetti = mMod.NMorsetti
        End Get
        Set(ByVal Value As Short)
            If mMod.NMorsetti <> Value Then AzzeraCRC()
            mMod.NMorsetti = Value
        End Set
    End Property

    Public Property Escluso() As Boolean
        Get
            Escluso = mMod.Escluso
        End Get
        Set(ByVal Value As Boolean)

            ' Unlike Presente, this flags ToBeSent_Modules indexed directly by mMod.Type and never
            ' sets the module's own ToBeSend.
            If mMod.Escluso <> Value Then
                If mParent IsNot Nothing Then
                    If mParent.EditEnabled Then
                        mParent.ToBeSent_Modules(mMod.Type) = True
                        Select Case GetFamigliaCentrale(mParent.ModelloCentrale)
                            Case PanelFamily.DEFENDER
                                If mMod.Type = TYPE_MODULO_INPUT Then
                                    mParent.AzzeraCRC(27)
                                    mParent.AzzeraCRC(CRC_INPUTS_DATA)
                                Else
                                    mParent.AzzeraCRC(CRC_USCITE_DATA)
                                    mParent.AzzeraCRC(33)
                                End If
                        End Select
                    End If
                End If
            End If

            mMod.Escluso = Value
        End Set
    End Property

    Public Property Wireless() As Boolean
        Get
            Return mMod.Wireless
        End Get
        Set(ByVal value As Boolean)
            If mMod.Wireless <> value Then AzzeraCRC()
            mMod.Wireless = value
        End Set
    End Property

    ''' <summary>
    ''' Plain setter with no side effects, so a caller can clear the flag once the module has been
    ''' sent.
    ''' </summary>
    Public Property ToBeSend() As Boolean
        Get
            Return mMod.ToBeSend
        End Get
        Set(ByVal Value As Boolean)
            mMod.ToBeSend = Value
        End Set
    End Property

    Public ReadOnly Property Type() As Byte
        Get
            Return mMod.Type
        End Get
    End Property

    ''' <summary>
    ''' Any type other than TYPE_MODULO_INPUT is treated as an output module: IDChar "O" and element
    ''' MODULOOUT.
    ''' </summary>
    Private Sub Class_Initialize_Renamed(ByVal type As Byte, ByVal parent As CCentrale)
        Dim mod1 As rkMod

        mParent = parent

        ' Len on a structure measures its declared layout. A mismatch with 215 only shows a
        ' message box and construction continues.
        If Len(mod1) <> 215 Then MessageBox.Show(ToString & " record size invalid " & CStr(Len(mod1)))

        mMod.Nome = ""
        mMod.Descrizione = ""

        mMod.Type = type

        If type = TYPE_MODULO_INPUT Then
            mMod.IDChar = "I"
            mMod.XML_NODE_NAME = XML_NODE_NAME_IN
        Else
            mMod.IDChar = "O"
            mMod.XML_NODE_NAME = XML_NODE_NAME_OUT
        End If
        ' A new module starts with 8 terminals and ToBeSend cleared, so creating it does not count
        ' as a change.
        mMod.NMorsetti = 8 ' Default
        mMod.ToBeSend = False

        bHasBeenRead = False

    End Sub

    Public Sub New(ByVal type As Byte, ByVal parent As CCentrale)
        Class_Initialize_Renamed(type, parent)
    End Sub

    ''' <summary>
    ''' Converts mMod into a record and writes it with FilePut, passing pos as the record position.
    ''' It then appends the XML element under the given node, which is skipped when that node is
    ''' Nothing. It returns the record length (215 when the layout matches) so callers can advance
    ''' their offsets.
    ''' </summary>
    Public Function Salva(ByVal FileNr As Short, ByVal pos As Integer, ByVal xmlParentNode As XmlNode) As Integer

        Dim record As rkMod

        record = Nothing
        record.init(mMod)
        FilePut(FileNr, record, pos)

        mMod.SaveXml(xmlParentNode)

        Return Len(record)

    End Function

    ''' <summary>
    ''' Reads record RkNr into a fresh record and forces Type to this object's kind before loading
    ''' it into mMod. Returns the record length, like Salva.
    ''' </summary>
    Public Function Carica(ByVal FileNr As Short, ByVal RkNr As Int32) As Integer
        Dim rk As rkMod

        rk = Nothing
        FileGet(FileNr, rk, RkNr)

        rk.Type = Type ' per sicurezza
        mMod.init(rk)

        Return Len(rk)
    End Function

    ''' <summary>
    ''' Only present modules get a node. The key is IDChar plus the number in two digits, so input 7
    ''' gives "I07". Numbers below the kind's maximum show that key followed by ": " and the trimmed
    ''' name; higher numbers show the name only. Both kinds use image index 3.
    ''' </summary>
    Public Sub AggiungiNodo(ByRef tvwCorr As TreeView, ByRef Radice As TreeNode)

        If mMod.Presente = False Then Exit Sub

        Dim item As TreeNode

        Dim sKey, sText As String

        sKey = mMod.IDChar & mMod.Numero.ToString("00")
        sText = Trim(mMod.Nome)

        If mMod.Numero < IIf(mMod.Type = TYPE_MODULO_INPUT, NMAX_MODULI_INPUT, NMAX_MODULI_OUTPUT) Then
            sText = mMod.IDChar & mMod.Numero.ToString("00") & ": " & sText
        End If

        item = Radice.Nodes.Add(sKey, sText, IIf(mMod.Type = TYPE_MODULO_INPUT, 3S, 3S))

    End Sub

    ''' <summary>
    ''' If the selected node has the same Name as the passed node, the selection is cleared before
    ''' removal. The node is removed only when the module is present, matching AggiungiNodo, which
    ''' adds nodes only for present modules.
    ''' </summary>
    Public Sub EliminaNodo(ByRef tvwCorr As TreeView, ByRef Radice As TreeNode)
        If tvwCorr.SelectedNode.Name.Equals(Radice.Name) Then tvwCorr.SelectedNode = Nothing
        If mMod.Presente Then Radice.Remove()
    End Sub

    ''' <summary>
    ''' Key names are localized strings, so export and import must run in the same language. Inputs
    ''' and outputs share the keys for number, present, excluded and wireless, but use different
    ''' keys for name, description and count. The excluded key ends with " : " for inputs and ": "
    ''' for outputs, and Importa uses the same suffix for each kind, so change them together.
    ''' </summary>
    Public Sub Esporta(ByRef NomeProFile As String)
        If mMod.Type = TYPE_MODULO_INPUT Then
            WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & CStr(1067)), mMod.Numero, NomeProFile)
            WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & CStr(1069)), CStr(mMod.Presente), NomeProFile)
            WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & CStr(1281)), Trim(mMod.Nome), NomeProFile)
            WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & CStr(1282)), Trim(mMod.Descrizione), NomeProFile)
            WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & CStr(1283)), Trim(CStr(mMod.NMorsetti)), NomeProFile)
            WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & CStr(1241)) & " : ", Trim(CStr(mMod.Escluso)), NomeProFile)
            WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & CStr(1284)), Trim(CStr(mMod.Wireless)), NomeProFile)
        Else
            WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & CStr(1067)), mMod.Numero, NomeProFile)
            WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & CStr(1069)), CStr(mMod.Presente), NomeProFile)
            WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & CStr(1285)), Trim(mMod.Nome), NomeProFile)
            WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & CStr(1286)), Trim(mMod.Descrizione), NomeProFile)
            WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & CStr(1287)), Trim(CStr(mMod.NMorsetti)), NomeProFile)
            WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & CStr(1241)) & ": ", Trim(CStr(mMod.Escluso)), NomeProFile)
            WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & CStr(1284)), Trim(CStr(mMod.Wireless)), NomeProFile)
        End If

    End Sub

    ''' <summary>
    ''' Booleans are read into a 5-character buffer, and any text other than Falso.Value becomes
    ''' True. The number defaults to 1 and the count to 8 when their keys are absent. strSezione is
    ''' used as it stands, so it reflects the number from before the import.
    ''' </summary>
    Public Sub Importa(ByRef NomeProFile As String)
        Dim sAppName As String
        Dim DefaultStr As FixedLengthString
        DefaultStr = New FixedLengthString(5)

        If mMod.Type = TYPE_MODULO_INPUT Then
            mMod.Numero = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, "str" & CStr(1067)), 1, NomeProFile)
            sAppName = GetLocaleString(IDLingua, "str" & CStr(1069))
            GetPrivateProfileString(strSezione, sAppName, "", DefaultStr.Value, Len(DefaultStr.Value) + 1, NomeProFile)
            mMod.Presente = IIf(DefaultStr.Value = Falso.Value, False, True)
            GetPrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & CStr(1281)), "", mMod.Nome, Len(mMod.Nome) + 1, NomeProFile)
            GetPrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & CStr(1282)), "", mMod.Descrizione, Len(mMod.Descrizione), NomeProFile)
            mMod.NMorsetti = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, "str" & CStr(1283)), 8, NomeProFile)
            sAppName = GetLocaleString(IDLingua, "str" & CStr(1241)) & " : "
            GetPrivateProfileString(strSezione, sAppName, "", DefaultStr.Value, Len(DefaultStr.Value) + 1, NomeProFile)
            mMod.Escluso = IIf(DefaultStr.Value = Falso.Value, False, True)
            sAppName = GetLocaleString(IDLingua, "str" & CStr(1284))
            GetPrivateProfileString(strSezione, sAppName, "", DefaultStr.Value, Len(DefaultStr.Value) + 1, NomeProFile)
            mMod.Wireless = IIf(DefaultStr.Value = Falso.Value, False, True)
        Else
            mMod.Numero = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, "str" & CStr(1067)), 1, NomeProFile)
            sAppName = GetLocaleString(IDLingua, "str" & CStr(1069))
            GetPrivateProfileString(strSezione, sAppName, "", DefaultStr.Value, Len(DefaultStr.Value) + 1, NomeProFile)
            mMod.Presente = IIf(DefaultStr.Value = Falso.Value, False, True)
            GetPrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & CStr(1285)), "", mMod.Nome, Len(mMod.Nome) + 1, NomeProFile)
            GetPrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & CStr(1286)), "", mMod.Descrizione, Len(mMod.Descrizione), NomeProFile)
            mMod.NMorsetti = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, "str" & CStr(1287)), 8, NomeProFile)
            sAppName = GetLocaleString(IDLingua, "str" & CStr(1241)) & ": "
            GetPrivateProfileString(strSezione, sAppName, "", DefaultStr.Value, Len(DefaultStr.Value) + 1, NomeProFile)
            mMod.Escluso = IIf(DefaultStr.Value = Falso.Value, False, True)
            sAppName = GetLocaleString(IDLingua, "str" & CStr(1284))
            GetPrivateProfileString(strSezione, sAppName, "", DefaultStr.Value, Len(DefaultStr.Value) + 1, NomeProFile)
            mMod.Wireless = IIf(DefaultStr.Value = Falso.Value, False, True)
        End If

    End Sub

    ''' <summary>
    ''' Picks the input or output report table by kind and locates the row by Numero. A second call
    ''' for the same number updates that row instead of adding a duplicate. IdCentrale is always
    ''' "Y", and the count goes to NLinee or NUscite depending on the kind.
    ''' </summary>
    Public Sub CreaDBReport()
        Dim bResult As Boolean

        Dim recordset As DbRecordset
        bResult = False

        If Me.Type = TYPE_MODULO_INPUT Then
            recordset = rkModuliInput
        Else
            recordset = rkModuliOutput
        End If

        With recordset.Table

            ' Rows.Find needs a primary key, so the key is set on every call before the lookup.
            .PrimaryKey = New DataColumn() {.Columns("Numero")}

            Dim dbRow As DataRow
            ' An empty table skips the lookup and always gets a new row.
            If .Rows.Count = 0 Then
                dbRow = .NewRow
                bResult = True
            Else

                dbRow = .Rows.Find(mMod.Numero)
                If dbRow Is Nothing Then
                    dbRow = .NewRow
                    bResult = True
                End If
            End If

            dbRow.Item("IDChar") = mMod.IDChar
            dbRow.Item("Numero") = mMod.Numero
            dbRow.Item("IdCentrale") = "Y"
            dbRow.Item("Nome") = Trim(mMod.Nome)
            dbRow.Item("Descrizione") = Trim(mMod.Descrizione)
            dbRow.Item("Presente") = mMod.Presente

            If mMod.Type = TYPE_MODULO_INPUT Then
                dbRow.Item("NLinee") = mMod.NMorsetti
            Else
                dbRow.Item("NUscite") = mMod.NMorsetti
            End If

            dbRow.Item("Escluso") = mMod.Escluso
            dbRow.Item("Wireless") = mMod.Wireless

            ' Only rows created in this call are added; an existing row was edited in place.
            ' UpdateData then runs in both cases.
            If bResult Then .Rows.Add(dbRow)

            recordset.UpdateData()

        End With

    End Sub

    ''' <summary>
    ''' root must be the module element itself (MODULOIN or MODULOOUT), not its parent, because only
    ''' its direct children are matched.
    ''' </summary>
    Public Function LoadFromXml(ByVal root As XmlNode) As Boolean
        Return mMod.LoadFromXml(root)
    End Function


End Class
