' Keeps one wireless device's configuration in an in-memory record (rkModProVO) and exposes it to
' the rest of the program through properties. Most setters write the record, then set mToBeSent,
' which marks modules of the parent's panel for sending, and call AzzeraCRC, which passes a
' per-family code to the parent module. The record is converted to and from a fixed 215-byte
' binary layout (rkModPro) for FilePut/FileGet, and is also written as XML, report DataTable rows
' and tree-view nodes. SetHouseAddress parses a hex address, checks its checksum digit when the
' model needs one, and rejects an address already used by another defined device of the same kind.
' On success it resets the device to the defaults for its type and renames the linked line or
' output.
Imports System.Runtime.InteropServices

Friend Class CWLDevice
    Private strSezione As String
    ''' <summary>
    ''' The working record behind every property. Its arrays are allocated by Initialize in the
    ''' constructor, so no property may touch HouseAddress, EventiSirena or Tasti before New has
    ''' run.
    ''' </summary>
    Private mModPro As rkModProVO
    ''' <summary>
    ''' Read and written only through TastoCorrente. Nothing shown here uses it to index Tasti.
    ''' </summary>
    Private mTastoCorrente As Byte
    Public xmlParentNode As Xml.XmlNode
    ''' <summary>
    ''' Backing store for mToBeSent. Write through the property, not this field, when the panel must
    ''' also be told which modules to send.
    ''' </summary>
    Private _mToBeSent As Boolean
    ''' <summary>
    ''' Image index for the tree node built in AggiungiNodo. The Famiglia setter and Carica set it
    ''' to 31, 32, 33 or 34 for families 0 to 3. Unknown families get 31.
    ''' </summary>
    Public ImgIndex As Integer
    ''' <summary>
    ''' The owning module. It supplies GetPanel, the virtual modules, AzzeraCRC and the device list
    ''' for the duplicate check. Most setters reach it with no null check, so it must be set before
    ''' any property is written.
    ''' </summary>
    Private mParent As CModuloWL

    ''' <summary>
    ''' Upper bound applied by the Impulsi setter. Larger values are clamped to 12, not rejected.
    ''' </summary>
    Public Const MAX_IMPULSI_MC As Integer = 12

    ''' <summary>
    ''' These three values match MCFiltro and are the values stored in Filtro. Only filter 2 makes
    ''' CreaDBReport show the pulse count.
    ''' </summary>
    Public Const IMPULSI_STANDARD_MC As Integer = 0
    Public Const IMPULSI_NC_MC As Integer = 1
    Public Const IMPULSI_FILO_DEFAULT_MC As Integer = 2

    ''' <summary>
    ''' Number of key slots per device. The binary record stores each key as two bytes (Action, then
    ''' Param), so 8 keys fill the 16-byte TastiTelecomando array.
    ''' </summary>
    Public Const MAX_TASTI_TELECOMANDO As Integer = 8


    Private Const MAX_EVENTS_PROTOCOLLO As Integer = 32

    ''' <summary>
    ''' Size of the EventiSirena byte array. Four bytes of 8 bits give the 32 event bits that
    ''' MaxEvents reports.
    ''' </summary>
    Public Const EVENTI_USATI As Integer = 4

    ''' <summary>
    ''' Element name written by SaveXml and the only name IsValidNode accepts.
    ''' </summary>
    Private Const XML_TAG_WLDEVICE As String = "DISPOSITIVO_WIRELESS"



    ''' <summary>
    ''' Initialize has to run before Class_Initialize_Renamed so the record's arrays exist before
    ''' anything else touches them.
    ''' </summary>
    Public Sub New(ByRef Parent As CModuloWL)
        MyBase.New()
        mModPro.Initialize()
        Class_Initialize_Renamed(Parent)
    End Sub

    ''' <summary>
    ''' Len of the binary record is the sum of its fixed-size fields:
    ''' 1+25+4+2+1+2+2+1+1+1+1+2+1+1+2+1+1+4+16+146 = 215. A different length means the layout no
    ''' longer matches the stored files, and a message box reports the size found.
    ''' </summary>
    Private Sub Class_Initialize_Renamed(ByVal parent As CModuloWL)
        Dim rk As rkModPro
        rk = New rkModPro()
        mParent = parent
        If Len(rk) <> 215 Then
            MessageBox.Show(Me.ToString & " record size invalid " & Len(rk))
        End If
        ' A new device starts with no read flag and nothing pending. This matters because
        ' HasBeenRead locks Tipo and AbsolutePosition.
        mModPro.HasBeenRead = False
        _mToBeSent = False
    End Sub

    ''' <summary>
    ''' One-letter kind code ("s", "u", "t" or "k") assigned by the Famiglia setter. It is used in
    ''' LKey, the report rows and the duplicate-address check.
    ''' </summary>
    Public ReadOnly Property IDChar() As String
        Get
            IDChar = mModPro.IDChar
        End Get
    End Property

    ''' <summary>
    ''' Only replaces the owner reference. It neither flags the device for sending nor clears the
    ''' checksum.
    ''' </summary>
    Public WriteOnly Property Parent() As CModuloWL
        Set(ByVal Value As CModuloWL)
            mParent = Value
        End Set
    End Property

    Public Enum Types
        Sensore
        Uscita
        Telecomando
        Tastiera
    End Enum
    '
    Public Enum TipoDispositivoEn
        ''' <summary>
        ''' Values stored in the record's Tipo byte. Tipo_Str and CreaDBReport build localized name
        ''' keys as "str" plus 9200 plus this value. Codes 1 to 12 of the address checksum map to
        ''' and from these values through ConvertHATypeToType and ConvertTypeToHAType.
        ''' </summary>
        IR = 0
        MC = 1
        Sirena = 2
        Out = 3
        Tel4 = 4
        Tel5 = 5
        Tel7 = 6
        Tel1 = 7
        TelX = 8
        TelY = 9
        Tastiera = 10
        IR_ext = 11
        IR_Teatro = 12
        MagneticoDoppio_1ch = 13
        MagneticoDoppio_2ch = 14
        Unknown = 253
    End Enum

    Public Enum TipoAzioni
        ''' <summary>
        ''' Stored as each key's Action byte. For Arm and Unarm, Param is a zero-based user index.
        ''' For the three output actions, Param is a zero-based output index (CreaDBReport adds 1 to
        ''' both).
        ''' </summary>
        None = 0
        Arm
        Unarm
        Burlglary
        Technologic
        Emergency
        RemoteRescue
        Theft
        Duress
        ActivateOut
        DeactivateOut
        ToggleOut
        Status
    End Enum

    Public Enum MCFiltro
        Standard = 0
        NC = 1
        Filo = 2
    End Enum

    ''' <summary>
    ''' Writing a family also resets IDChar, the default Tipo and the image. For example, Famiglia =
    ''' 2 gives "t", Tel4 and image 33. An out-of-range value is stored as given but gets the input
    ''' defaults ("s", IR, 31).
    ''' </summary>
    Public Property Famiglia() As Byte
        Get
            Famiglia = mModPro.Famiglia
        End Get
        Set(ByVal Value As Byte)
            mModPro.Famiglia = Value
            ' Any type set earlier is overwritten here, so set the family before the type. The
            ' Tipo setter only accepts types that belong to the current family.
            Select Case Value
                Case 0 'CE64DipSwitch.FamigliaEn.Ingresso
                    mModPro.IDChar = "s"
                    mModPro.Tipo = TipoDispositivoEn.IR
                    ImgIndex = 31
                Case 1 'CE64DipSwitch.FamigliaEn.Uscita
                    mModPro.IDChar = "u"
                    mModPro.Tipo = TipoDispositivoEn.Sirena
                    ImgIndex = 32
                Case 2 'CE64DipSwitch.FamigliaEn.Telecomando
                    mModPro.IDChar = "t"
                    mModPro.Tipo = TipoDispositivoEn.Tel4
                    ImgIndex = 33
                Case 3 'CE64DipSwitch.FamigliaEn.Tastiera_Hold_up
                    mModPro.IDChar = "k"
                    mModPro.Tipo = TipoDispositivoEn.Tastiera
                    ImgIndex = 34
                Case Else
                    mModPro.IDChar = "s"
                    mModPro.Tipo = TipoDispositivoEn.IR
                    ImgIndex = 31
            End Select
            mToBeSent = True
        End Set
    End Property

    ''' <summary>
    ''' Tree-node key made of IDChar, a two-digit Numero, "w" and the module digit. For example,
    ''' "s", 5 and module 1 give "s05w1".
    ''' </summary>
    Public ReadOnly Property LKey() As String
        Get
            LKey = mModPro.IDChar & mModPro.Numero.ToString("00") & "w" & mModPro.modulo.ToString("0")
        End Get
    End Property

    ''' <summary>
    ''' Setting True marks panel modules for sending by family: 0 marks modules 2 and 0, 1 marks 3
    ''' and 1, 2 marks 2, and 3 marks none. Setting False clears only the local flag.
    ''' </summary>
    Private Property mToBeSent() As Boolean
        Get
            mToBeSent = _mToBeSent
        End Get
        Set(ByVal Value As Boolean)
            _mToBeSent = Value
            If Value Then
                Select Case mModPro.Famiglia
                    Case 0
                        mParent.GetPanel.ToBeSent_Modules(2) = True
                        mParent.GetPanel.ToBeSent_Modules(0) = True
                    Case 1
                        mParent.GetPanel.ToBeSent_Modules(3) = True
                        mParent.GetPanel.ToBeSent_Modules(1) = True
                    Case 2
                        mParent.GetPanel.ToBeSent_Modules(2) = True
                End Select

            End If

        End Set
    End Property

    ''' <summary>
    ''' Changes the module digit used in LKey. It marks the device for sending but leaves the
    ''' checksum alone.
    ''' </summary>
    Public Property Modulo() As Byte
        Get
            Modulo = mModPro.modulo
        End Get
        Set(ByVal Value As Byte)
            mModPro.modulo = Value
            mToBeSent = True
        End Set
    End Property

    ''' <summary>
    ''' The getter trims. The setter stores the raw text, which the binary conversion later packs
    ''' into a 25-byte field.
    ''' </summary>
    Public Property Nome() As String
        Get
            Nome = Trim(mModPro.Nome)
        End Get
        Set(ByVal value As String)
            mModPro.Nome = value
            mToBeSent = True
            AzzeraCRC()
        End Set
    End Property

    ''' <summary>
    ''' Part of LKey and of the duplicate-address check, which tells devices apart by this number.
    ''' </summary>
    Public Property Numero() As Short
        Get
            Numero = mModPro.Numero
        End Get
        Set(ByVal Value As Short)
            mModPro.Numero = Value
            mToBeSent = True
            AzzeraCRC()
        End Set
    End Property

    Public Property Definito() As Boolean
        Get
            Definito = mModPro.Definito
        End Get
        Set(ByVal Value As Boolean)
            mModPro.Definito = Value
            mToBeSent = True
            AzzeraCRC()
        End Set
    End Property

    ''' <summary>
    ''' Writes the type directly. It skips the HasBeenRead lock and the family check and does not
    ''' mark the device for sending.
    ''' </summary>
    Public Property ForceTipo() As Byte
        Get
            ForceTipo = mModPro.Tipo
        End Get
        Set(ByVal value As Byte)
            mModPro.Tipo = value
        End Set
    End Property

    ''' <summary>
    ''' The getter returns the record's own array, so changing the returned array changes the
    ''' device. The setter copies exactly four bytes, so Value needs at least four elements.
    ''' </summary>
    Public Property HouseAddress() As Byte()
        Get
            HouseAddress = mModPro.HouseAddress
        End Get
        Set(ByVal Value As Byte())
            mModPro.HouseAddress(0) = Value(0)
            mModPro.HouseAddress(1) = Value(1)
            mModPro.HouseAddress(2) = Value(2)
            mModPro.HouseAddress(3) = Value(3)
            mToBeSent = True
            AzzeraCRC()
        End Set
    End Property

    ''' <summary>
    ''' Resolves the input line wired to this device: the virtual input module at
    ''' IndiceModuloVirtuale, then the terminal at IndiceMorsetto. Either index at &amp;HFF means
    ''' not assigned and returns Nothing.
    ''' </summary>
    Public Property LineaAssociata() As CLinea
        Get
            Dim cMod As CModuloVirtuale
            Dim cRet As CLinea

            If mModPro.IndiceModuloVirtuale = &HFF Then Return Nothing
            cMod = mParent.GetModuloVirtualeIN(mModPro.IndiceModuloVirtuale)
            If mModPro.IndiceMorsetto = &HFF Then Return Nothing
            ' The stored terminal index is zero-based and GetLineOfModule takes a one-based
            ' number. For example, IndiceMorsetto 0 asks for terminal 1.
            cRet = mParent.GetPanel.GetLineOfModule(cMod.Indirizzo, mModPro.IndiceMorsetto + 1)
            LineaAssociata = cRet
        End Get
        Set(ByVal Value As CLinea)
            Dim cRet As CLinea
            Dim cMod As CModuloVirtuale

            ' With no module or terminal assigned, the setter does nothing, so the indexes must be
            ' set before a line can be linked.
            If mModPro.IndiceModuloVirtuale = &HFF Then Exit Property
            cMod = mParent.GetModuloVirtualeIN(mModPro.IndiceModuloVirtuale)
            If mModPro.IndiceMorsetto = &HFF Then Exit Property

            cRet = mParent.GetPanel.GetLineOfModule(cMod.Indirizzo, mModPro.IndiceMorsetto + 1)
            ' The old association on the terminal is removed before the new line is attached to
            ' the same zero-based terminal index.
            mParent.GetPanel.DisassociaMorsetto(cMod.GetModulo, mModPro.IndiceMorsetto)
            mParent.GetPanel.AssociaMorsetto((cMod.GetModulo), mModPro.IndiceMorsetto, Value)
            ' The newly linked line gets RF type 4.
            Value.TipoRFL = 4

        End Set
    End Property

    ''' <summary>
    ''' Gives Nothing rather than an empty string when no line is linked, so callers must allow for
    ''' a null name.
    ''' </summary>
    Public ReadOnly Property LineaAssociataName() As String
        Get
            Dim l As CLinea
            l = LineaAssociata
            If l Is Nothing = False Then
                LineaAssociataName = l.Nome
            Else
                LineaAssociataName = Nothing
            End If
        End Get
    End Property


    ''' <summary>
    ''' Same lookup as LineaAssociata, but through the virtual output modules and the panel's
    ''' outputs.
    ''' </summary>
    Public Property UscitaAssociata() As CUscita
        Get
            Dim cMod As CModuloVirtuale
            Dim cRet As CUscita

            If mModPro.IndiceModuloVirtuale = &HFF Then Return Nothing
            cMod = mParent.GetModuloVirtualeOUT(mModPro.IndiceModuloVirtuale)
            If mModPro.IndiceMorsetto = &HFF Then Return Nothing
            cRet = mParent.GetPanel.GetOutputOfModule(cMod.Indirizzo, mModPro.IndiceMorsetto + 1)
            UscitaAssociata = cRet
        End Get
        Set(ByVal Value As CUscita)
            Dim cRet As CUscita
            Dim cMod As CModuloVirtuale

            If mModPro.IndiceModuloVirtuale = &HFF Then Exit Property
            cMod = mParent.GetModuloVirtualeOUT(mModPro.IndiceModuloVirtuale)
            If mModPro.IndiceMorsetto = &HFF Then Exit Property

            ' As in the line setter, the existing link on the terminal is removed before Value is
            ' attached.
            cRet = mParent.GetPanel.GetOutputOfModule(cMod.Indirizzo, mModPro.IndiceMorsetto + 1)
            mParent.GetPanel.DisassociaMorsetto(cMod.GetModulo, mModPro.IndiceMorsetto)
            mParent.GetPanel.AssociaMorsetto((cMod.GetModulo), mModPro.IndiceMorsetto, Value)
        End Set
    End Property

    Public ReadOnly Property UscitaAssociataName() As String
        Get
            Dim l As CUscita
            l = UscitaAssociata
            If IsNothing(l) = False Then
                UscitaAssociataName = l.Nome
            Else
                UscitaAssociataName = Nothing
            End If
        End Get
    End Property

    ''' <summary>
    ''' Ignored once the device has been read. Otherwise it accepts only types of the current
    ''' family: IR/MC for 0, Sirena/Out for 1, Tel1/Tel4/Tel5/Tel7 for 2, and Tastiera for 3. A
    ''' rejected value leaves Tipo unchanged but still marks the device for sending and clears the
    ''' checksum.
    ''' </summary>
    Public Property Tipo() As Byte
        Get
            Tipo = mModPro.Tipo
        End Get
        Set(ByVal Value As Byte)
            If mModPro.HasBeenRead Then Exit Property
            Select Case Value
                ' IR_ext, IR_Teatro and the two double-magnetic types are not accepted here. They
                ' are set only through ForceTipo or from an address checksum in SetHouseAddress.
                Case TipoDispositivoEn.IR, TipoDispositivoEn.MC
                    If mModPro.Famiglia = 0 Then mModPro.Tipo = Value
                Case TipoDispositivoEn.Sirena, TipoDispositivoEn.Out
                    If mModPro.Famiglia = 1 Then mModPro.Tipo = Value
                Case TipoDispositivoEn.Tel4, TipoDispositivoEn.Tel5, TipoDispositivoEn.Tel7, TipoDispositivoEn.Tel1
                    If mModPro.Famiglia = 2 Then mModPro.Tipo = Value
                Case TipoDispositivoEn.Tastiera
                    If mModPro.Famiglia = 3 Then mModPro.Tipo = Value
            End Select
            mToBeSent = True
            AzzeraCRC()
        End Set
    End Property

    ''' <summary>
    ''' Looks up the localized type name under key "str" plus 9200 plus Tipo. For example, Tel5 (5)
    ''' reads "str9205".
    ''' </summary>
    Public ReadOnly Property Tipo_Str() As String
        Get
            Dim cLocID As Short
            Dim cStrKey As String

            cLocID = IDLingua
            cStrKey = "str" & CStr(9200 + mModPro.Tipo)
            Tipo_Str = GetLocaleString(cLocID, cStrKey)
        End Get
    End Property

    ''' <summary>
    ''' Index of the virtual module used by LineaAssociata and UscitaAssociata. &amp;HFF means not
    ''' assigned.
    ''' </summary>
    Public Property IndiceModuloVirtuale() As Byte
        Get
            IndiceModuloVirtuale = mModPro.IndiceModuloVirtuale
        End Get
        Set(ByVal Value As Byte)
            mModPro.IndiceModuloVirtuale = Value
            mToBeSent = True
            AzzeraCRC()
        End Set
    End Property

    ''' <summary>
    ''' Zero-based terminal on that virtual module. &amp;HFF means not assigned.
    ''' </summary>
    Public Property IndiceMorsetto() As Byte
        Get
            IndiceMorsetto = mModPro.IndiceMorsetto
        End Get
        Set(ByVal Value As Byte)
            mModPro.IndiceMorsetto = Value
            mToBeSent = True
            AzzeraCRC()
        End Set
    End Property

    ''' <summary>
    ''' Read flag that locks the Tipo and AbsolutePosition setters. Writing it neither marks the
    ''' device for sending nor touches the checksum.
    ''' </summary>
    Public Property HasBeenRead() As Boolean
        Get
            HasBeenRead = mModPro.HasBeenRead
        End Get
        Set(ByVal Value As Boolean)
            mModPro.HasBeenRead = Value
        End Set
    End Property

    ''' <summary>
    ''' Ignored once the device has been read. The value forms the last three digits of the report
    ''' row Id built in CreaDBReport.
    ''' </summary>
    Public Property AbsolutePosition() As Byte
        Get
            AbsolutePosition = mModPro.AbsolutePosition
        End Get
        Set(ByVal value As Byte)
            If mModPro.HasBeenRead Then Exit Property
            mModPro.AbsolutePosition = value
            mToBeSent = True
            AzzeraCRC()
        End Set
    End Property

    ''' <summary>
    ''' True for the three infrared types and False for the three magnetic ones. Any other type
    ''' reaches End Get without a Return and yields the Boolean default, False.
    ''' </summary>
    Public ReadOnly Property IsIR() As Boolean
        Get
            Select Case mModPro.Tipo
                Case TipoDispositivoEn.IR, TipoDispositivoEn.IR_ext, TipoDispositivoEn.IR_Teatro
                    Return True
                Case TipoDispositivoEn.MC, TipoDispositivoEn.MagneticoDoppio_1ch, TipoDispositivoEn.MagneticoDoppio_2ch
                    Return False
            End Select
        End Get
    End Property
    ''' <summary>
    ''' Filter mode as in MCFiltro (0 standard, 1 NC, 2 wire). No range check is done. CreaDBReport
    ''' leaves the filter and pulse columns unset for other values.
    ''' </summary>
    Public Property Filtro() As Byte
        Get
            Filtro = mModPro.Filtro
        End Get
        Set(ByVal Value As Byte)
            mModPro.Filtro = Value
            mToBeSent = True
            AzzeraCRC()
        End Set
    End Property
    ''' <summary>
    ''' For example, 20 is stored as 12.
    ''' </summary>
    Public Property Impulsi() As Byte
        Get
            Impulsi = mModPro.Impulsi
        End Get
        Set(ByVal Value As Byte)
            If Value > MAX_IMPULSI_MC Then Value = MAX_IMPULSI_MC
            mModPro.Impulsi = Value
            mToBeSent = True
            AzzeraCRC()
        End Set
    End Property

    Public Property Escluso() As Boolean
        Get
            Escluso = mModPro.Escluso
        End Get
        Set(ByVal Value As Boolean)
            mModPro.Escluso = Value
            mToBeSent = True
            AzzeraCRC()
        End Set
    End Property
    ''' <summary>
    ''' The setter copies only the first EVENTI_USATI (4) bytes, so Value needs at least four
    ''' elements.
    ''' </summary>
    Public Property EventiSirena() As Byte()
        Get
            EventiSirena = mModPro.EventiSirena
        End Get
        Set(ByVal Value As Byte())
            Dim i As Integer
            For i = 0 To EVENTI_USATI - 1
                mModPro.EventiSirena(i) = Value(i)
            Next
            mToBeSent = True
            AzzeraCRC()
        End Set
    End Property
    ''' <summary>
    ''' Key and Item are the names callers use for Tasto (a remote-control key).
    ''' </summary>
    Public Property Key(ByVal index As Byte) As CTastoTelecomando
        Get
            Return Tasto(index)
        End Get
        Set(ByVal Value As CTastoTelecomando)
            Tasto(index) = Value
        End Set
    End Property
    Public ReadOnly Property Item(ByVal index As Byte) As CTastoTelecomando
        Get
            Return Tasto(index)
        End Get
    End Property
    ''' <summary>
    ''' Famiglia values of a device tied to a line (family 0, inputs) or to an output (family 1).
    ''' </summary>
    Public Enum FAType
        FALinea = 0
        FAOutput = 1
    End Enum
    ''' <summary>
    ''' Default indexed property over the 8 key slots, indexes 0 to 7. A larger index raises an
    ''' array bounds exception.
    ''' </summary>
    Default Public Property Tasto(ByVal index As Byte) As CTastoTelecomando
        Get
            Tasto = mModPro.Tasti(index)
        End Get
        Set(ByVal Value As CTastoTelecomando)
            mModPro.Tasti(index) = Value
            mToBeSent = True
            AzzeraCRC()
        End Set
    End Property


    ''' <summary>
    ''' Maps a checksum type code to a family: 1 to 6 are inputs, 7 and 8 are outputs, 9 to 12 are
    ''' remotes. Anything else gives 253, which matches no family, so SetHouseAddress rejects it.
    ''' </summary>
    Private Function ConvertHATypeToFamily(ByVal HAType As Byte) As Byte
        Select Case HAType
            Case 1, 2, 3, 4, 5, 6
                Return 0 'CE64DipSwitch.FamigliaEn.Ingresso
            Case 7, 8
                Return 1 'CE64DipSwitch.FamigliaEn.Uscita
            Case 9, 10, 11, 12
                Return 2 'CE64DipSwitch.FamigliaEn.Telecomando
            Case Else
                Return 253
        End Select
    End Function

    ''' <summary>
    ''' Inverse of ConvertTypeToHAType for codes 1 to 12. Code 0 and unknown codes give Unknown
    ''' (253).
    ''' </summary>
    Private Function ConvertHATypeToType(ByVal HAType As Byte) As Byte
        Select Case HAType
            Case 0
                Return TipoDispositivoEn.Unknown
            Case 1
                Return TipoDispositivoEn.MC
            Case 2
                Return TipoDispositivoEn.MagneticoDoppio_1ch
            Case 3
                Return TipoDispositivoEn.MagneticoDoppio_2ch
            Case 4
                Return TipoDispositivoEn.IR
            Case 5
                Return TipoDispositivoEn.IR_ext
            Case 6
                Return TipoDispositivoEn.IR_Teatro
            Case 7
                Return TipoDispositivoEn.Sirena
            Case 8
                Return TipoDispositivoEn.Out
            Case 9
                Return TipoDispositivoEn.Tel1
            Case 10
                Return TipoDispositivoEn.Tel4
            Case 11
                Return TipoDispositivoEn.Tel5
            Case 12
                Return TipoDispositivoEn.Tel7
            Case Else
                Return TipoDispositivoEn.Unknown
        End Select
    End Function


    ''' <summary>
    ''' Despite the parameter name, this takes a device type. Types with no checksum code (Tastiera,
    ''' TelX, TelY, Unknown) give 0.
    ''' </summary>
    Private Function ConvertTypeToHAType(ByVal HAType As Byte) As Byte
        Select Case HAType
            Case TipoDispositivoEn.MC 'MC
                Return 1
            Case TipoDispositivoEn.MagneticoDoppio_1ch
                Return 2
            Case TipoDispositivoEn.MagneticoDoppio_2ch
                Return 3
            Case TipoDispositivoEn.IR
                Return 4
            Case TipoDispositivoEn.IR_ext
                Return 5
            Case TipoDispositivoEn.IR_Teatro
                Return 6
            Case TipoDispositivoEn.Sirena 'Sirena
                Return 7
            Case TipoDispositivoEn.Out  'Out
                Return 8
            Case TipoDispositivoEn.Tel1
                Return 9
            Case TipoDispositivoEn.Tel4
                Return 10
            Case TipoDispositivoEn.Tel5
                Return 11
            Case TipoDispositivoEn.Tel7
                Return 12
            Case Else
                Return 0
        End Select
    End Function

    ''' <summary>
    ''' Prints address bytes 1 to 3 as six hex digits, leaving out byte 0. With corto False and a
    ''' nonzero Modello, it adds "-" and a check byte. For example, bytes {00,12,34,56} with type
    ''' Tel4 (code 10) give "123456-EA".
    ''' </summary>
    Public ReadOnly Property HouseAddressString(Optional ByVal corto As Boolean = False) As String
        Get

            Dim i As Integer
            Dim c As Integer
            Dim cRet As String = ""


            For i = 1 To 3
                cRet = cRet & mModPro.HouseAddress(i).ToString("X2")
            Next
            If corto = False Then
                If mModPro.Modello <> 0 Then
                    Dim cCheckSum As Integer = 0
                    For Each b As Byte In mModPro.HouseAddress
                        ' Adds both nibbles of every address byte. For example, {00,12,34,56} sums
                        ' to 1+2+3+4+5+6 = 21.
                        cCheckSum += (b And &HF)
                        cCheckSum += ((b And &HF0) >> 4)
                    Next
                    ' The type code is added to the nibble sum. In the example, 21 + 10 = 31.
                    cCheckSum += ConvertTypeToHAType(mModPro.Tipo)
                    ' The low three bits of the sum go into the top three bits and the type code
                    ' into the low five. In the example, 31 And 7 = 7, and 7 << 5 = 224, plus 10
                    ' gives 234 = &HEA.
                    cCheckSum = ((cCheckSum And &H7) << 5) + ConvertTypeToHAType(mModPro.Tipo)
                    cRet &= "-" & cCheckSum.ToString("X2")
                End If
            End If
            Return cRet
        End Get
    End Property

    Public Property TastoCorrente() As Byte
        Get
            Return mTastoCorrente
        End Get
        Set(ByVal value As Byte)
            mTastoCorrente = value
        End Set
    End Property

    ''' <summary>
    ''' Key count of a remote by type: Tel1 has 1, Tel4 has 4, Tel5 has 5 and Tel7 has 7. Any other
    ''' type, or any family other than 2, gives 0. CreaDBReport and SaveXml use the same limits.
    ''' </summary>
    Public ReadOnly Property NumeroTasti() As Byte
        Get
            Dim vRet As Byte
            If mModPro.Famiglia = 2 Then
                Select Case mModPro.Tipo
                    Case TipoDispositivoEn.Tel1
                        vRet = 1
                    Case TipoDispositivoEn.Tel4
                        vRet = 4
                    Case TipoDispositivoEn.Tel5
                        vRet = 5
                    Case TipoDispositivoEn.Tel7
                        vRet = 7
                    Case Else
                        vRet = 0
                End Select
            Else
                vRet = 0
            End If
            Return vRet
        End Get
    End Property

    ''' <summary>
    ''' Selects the address format. SetHouseAddress parses Modello 0 as six hex digits and Modello 1
    ''' or 4 with a checksum. HouseAddressString and GetHAControlMask treat any nonzero value as the
    ''' checksum format.
    ''' </summary>
    Public Property Modello() As Byte
        Get
            Modello = mModPro.Modello
        End Get
        Set(ByVal Value As Byte)
            mModPro.Modello = Value
            mToBeSent = True
            AzzeraCRC()
        End Set
    End Property

    ''' <summary>
    ''' Fixed at 32, which is 4 event bytes times 8 bits.
    ''' </summary>
    Public ReadOnly Property MaxEvents() As Byte
        Get
            MaxEvents = 32
        End Get
    End Property

    ''' <summary>
    ''' Unlike the private setter, this also clears the checksum, including when the flag is set to
    ''' False.
    ''' </summary>
    Public Property ToBeSent() As Boolean
        Get
            ToBeSent = mToBeSent
        End Get
        Set(ByVal Value As Boolean)
            mToBeSent = Value
            AzzeraCRC()
        End Set
    End Property

    ''' <summary>
    ''' Gives the linked line (inputs) or output (outputs) the name built by GetName. It stops when
    ''' the parent has no panel, and other families are left unchanged.
    ''' </summary>
    Public Sub UpdateName()
        Dim cNome As String
        If mParent.GetPanel Is Nothing = True Then Exit Sub
        cNome = GetName()
        Select Case Famiglia
            Case 0
                If LineaAssociata Is Nothing = False Then LineaAssociata.Nome = cNome
            Case 1
                If UscitaAssociata Is Nothing = False Then UscitaAssociata.Nome = cNome
        End Select
    End Sub

    Private Function GetName() As String
        Dim cRet As String
        cRet = " "
        Dim i As Integer
        i = 0
        Dim cTipoS As String
        Dim temp As String
        cTipoS = "   "
        ' TelX, TelY and Unknown keep the three-space default code. MC and MagneticoDoppio_1ch
        ' share the code "MA1".
        Select Case Tipo
            Case TipoDispositivoEn.IR
                cTipoS = "IRI"
            Case TipoDispositivoEn.IR_ext
                cTipoS = "IRE"
            Case TipoDispositivoEn.IR_Teatro
                cTipoS = "CRT"
            Case TipoDispositivoEn.MagneticoDoppio_1ch
                cTipoS = "MA1"
            Case TipoDispositivoEn.MagneticoDoppio_2ch
                cTipoS = "MA2"
            Case TipoDispositivoEn.MC
                cTipoS = "MA1"
            Case TipoDispositivoEn.Out
                cTipoS = "OUT"
            Case TipoDispositivoEn.Sirena
                cTipoS = "SIR"
            Case TipoDispositivoEn.Tastiera
                cTipoS = "KBD"
            Case TipoDispositivoEn.Tel1
                cTipoS = "RC1"
            Case TipoDispositivoEn.Tel4
                cTipoS = "RC4"
            Case TipoDispositivoEn.Tel5
                cTipoS = "RC5"
            Case TipoDispositivoEn.Tel7
                cTipoS = "RC7"
            Case TipoDispositivoEn.TelX
            Case TipoDispositivoEn.TelY
        End Select
        Select Case Famiglia
            Case 0
                temp = GetLocaleString(IDLingua, "str" & CStr(9153))
                cRet = temp
                If LineaAssociata Is Nothing = False Then
                    i = LineaAssociata.Numero
                End If
            Case 1
                temp = GetLocaleString(IDLingua, "str" & CStr(9154))
                cRet = temp
                If UscitaAssociata Is Nothing = False Then
                    i = UscitaAssociata.Numero
                End If
        End Select
        cRet = cRet & i.ToString("00") & " " & cTipoS & " " & Me.HouseAddressString(True)
        GetName = cRet
    End Function


    ''' <summary>
    ''' Sends the parent a code chosen by family: 2 for inputs, 4 for outputs, 6 for remotes, 8 for
    ''' keyboards.
    ''' </summary>
    Private Sub AzzeraCRC()
        Dim CRCLINEA As Integer
        CRCLINEA = CInt(CRCLINEA = 0)
        Select Case mModPro.Famiglia
            Case 0
                CRCLINEA = 2
            Case 1
                CRCLINEA = 4
            Case 2
                CRCLINEA = 6
            Case 3
                CRCLINEA = 8
        End Select
        mParent.AzzeraCRC(CRCLINEA)

    End Sub

    ''' <summary>
    ''' Clearing HasBeenRead unlocks Tipo and AbsolutePosition again. Assigning Nothing to the
    ''' Boolean Definito stores False. Neither step marks the device for sending.
    ''' </summary>
    Public Sub Clear()
        mModPro.HasBeenRead = False
        mModPro.Definito = Nothing
    End Sub
    ''' <summary>
    ''' Sets bit evento of the 32-bit event set, for outputs only. For example, event 10 sets mask 4
    ''' (bit 2) in byte 1. Valid events are 0 to 31.
    ''' </summary>
    Public Sub SetEvent(ByVal evento As Integer)
        If mModPro.Famiglia <> 1 Then Exit Sub
        mModPro.EventiSirena(evento \ 8) = mModPro.EventiSirena(evento \ 8) Or (1 << (evento Mod 8))
        mToBeSent = True
    End Sub

    Public Sub ClearEvent(ByVal evento As Integer)
        If mModPro.Famiglia <> 1 Then Exit Sub
        ' 255 minus the mask gives the complement within a byte. For example, event 3 clears with
        ' 255 - 8 = 247.
        mModPro.EventiSirena(evento \ 8) = mModPro.EventiSirena(evento \ 8) And (255 - (1 << (evento Mod 8)))
        mToBeSent = True
    End Sub

    ''' <summary>
    ''' Devices that are not outputs leave through Exit Function, which returns the default False.
    ''' </summary>
    Public Function IsEventSet(ByVal evento As Integer) As Boolean
        If mModPro.Famiglia <> 1 Then Exit Function

        If (mModPro.EventiSirena(evento \ 8) And (1 << (evento Mod 8))) <> 0 Then
            Return True
        Else
            Return False
        End If

    End Function

    ''' <summary>
    ''' The string is passed ByRef, so trimming also changes the caller's variable. Modello 0 needs
    ''' 6 hex digits. Modello 1 and 4 need "XXXXXX-YY" with a valid check byte and a type that fits
    ''' the family. Other models parse nothing and keep the old address. Parse errors return False.
    ''' </summary>
    Public Function SetHouseAddress(ByRef stringa As String) As Boolean
        stringa = Trim(stringa)
        Select Case Modello
            Case 0
                If stringa.Length <> 6 Then Return False
                Try
                    Dim cIndirizzo As UInteger = 0
                    cIndirizzo = Convert.ToUInt32(stringa, 16)
                    ' For example, "123456" becomes 0x123456, whose little-endian bytes 56 34 12
                    ' fill indexes 0 to 2. Reversing gives {00,12,34,56}, the order
                    ' HouseAddressString prints from index 1.
                    Array.Clear(mModPro.HouseAddress, 0, mModPro.HouseAddress.Length)
                    Array.Copy(BitConverter.GetBytes(cIndirizzo), mModPro.HouseAddress, 3)
                    Array.Reverse(mModPro.HouseAddress)
                Catch ex As Exception
                    Return False
                End Try
            Case 1, 4
                If stringa.Length <> 9 Then Return False
                ' Mid is one-based, so position 7 is the character right after the six address
                ' digits.
                If Mid(stringa, 7, 1) <> "-" Then Return False
                Try
                    Dim cIndirizzo As UInteger
                    cIndirizzo = 0
                    cIndirizzo = Convert.ToUInt32(Left(stringa, 6), 16)
                    Dim cCheckSum As Byte = Convert.ToByte(Right(stringa, 2), 16)
                    ' Splits the check byte as HouseAddressString builds it. For "123456-EA", &HEA
                    ' gives type code &HEA And &H1F = 10 and top bits (&HE0 >> 5) = 7.
                    Dim cTipo As Byte = cCheckSum And &H1F
                    Dim HAType As Byte = (cCheckSum And &HE0) >> 5
                    cCheckSum = 0
                    ' Nibbles of all four little-endian bytes of the address (56 34 12 00 in the
                    ' example) sum to 21. Adding type code 10 gives 31, and 31 And 7 = 7 matches
                    ' the top bits.
                    For Each b As Byte In BitConverter.GetBytes(cIndirizzo)
                        cCheckSum += (b And &HF)
                        cCheckSum += ((b And &HF0) >> 4)
                    Next
                    cCheckSum += cTipo
                    If ((cCheckSum And &H7) <> HAType) Then Return False
                    ' The type code must belong to the device's current family. Code 10 maps to
                    ' family 2, so only a remote accepts "123456-EA".
                    If (mModPro.Famiglia <> ConvertHATypeToFamily(cTipo)) Then Return False
                    Array.Clear(mModPro.HouseAddress, 0, mModPro.HouseAddress.Length)
                    Array.Copy(BitConverter.GetBytes(cIndirizzo), mModPro.HouseAddress, 3)
                    Array.Reverse(mModPro.HouseAddress)
                    ' The device type is taken from the checksum. This bypasses the HasBeenRead
                    ' lock that the Tipo setter applies.
                    mModPro.Tipo = ConvertHATypeToType(cTipo)
                Catch ex As Exception
                    Return False
                End Try
        End Select
        If mParent IsNot Nothing Then
            ' Checks the new address against every device with the same IDChar. The device itself
            ' is skipped because the Numero values must differ.
            For Each w As CWLDevice In mParent.GetDevices(mModPro.IDChar)
                If (w.Definito And (w.HouseAddress.SequenceEqual(mModPro.HouseAddress) And w.Numero <> mModPro.Numero)) Then
                    ' On a clash, the address is zeroed, not restored, before returning False.
                    Array.Clear(mModPro.HouseAddress, 0, mModPro.HouseAddress.Length)
                    Return False
                End If
            Next
        End If
        ' A successful address change resets events, filter, pulses and keys to the defaults for
        ' the type, then renames the linked line or output.
        SetDefault()
        UpdateName()
        mToBeSent = True
        Return True
    End Function

    ''' <summary>
    ''' Input mask for the address field: six characters for Modello 0, and six plus "-" and two
    ''' otherwise, matching HouseAddressString.
    ''' </summary>
    Public Function GetHAControlMask() As String
        If mModPro.Modello = 0 Then
            Return "AAAAAA"
        Else
            Return "AAAAAA-AA"
        End If
    End Function

    ''' <summary>
    ''' Writes the device number and the chosen key's Action and Param to the main form's debug
    ''' output. The key index must be 0 to 7.
    ''' </summary>
    Public Sub DumpTelecomando(ByVal tasto As Byte)
        Dim cTastoTelecomando As CTastoTelecomando

        Dim [cStr] As String
        [cStr] = "Telecomando " & mModPro.Numero
        fmainform.ADebug([cStr])
        cTastoTelecomando = mModPro.Tasti(tasto)
        [cStr] = "Action " & cTastoTelecomando.Action
        fmainform.ADebug([cStr])
        [cStr] = "Param " & cTastoTelecomando.Param
        fmainform.ADebug([cStr])

    End Sub

    ''' <summary>
    ''' Clears all events, the filter, the pulse count and every key, then loads presets by type:
    ''' Tel1 (7), Tel4 (4), Tel5 (5), Tel7 (6), and Sirena/Out (2 and 3). Other types stay cleared.
    ''' Unlike most setters, it does not clear the checksum.
    ''' </summary>
    Public Sub SetDefault()
        Dim i As Integer
        Dim cPar As CUtente

        Array.Clear(mModPro.EventiSirena, 0, mModPro.EventiSirena.Length)
        mModPro.Impulsi = 0
        mModPro.Filtro = 0
        For i = 0 To MAX_TASTI_TELECOMANDO - 1
            mModPro.Tasti(i).Action = TipoAzioni.None
            mModPro.Tasti(i).Param = 0
        Next
        Select Case mModPro.Tipo
            Case 7
                mModPro.Tasti(0).Action = TipoAzioni.Emergency
            Case 4
                mModPro.Tasti(0).Action = TipoAzioni.Status
                mModPro.Tasti(1).Action = TipoAzioni.Emergency
                mModPro.Tasti(2).Action = TipoAzioni.Arm
                ' Arm and Unarm keys get Costanti.NMAX_UTENTI_PROTOCOLLO as Param rather than a
                ' particular user index.
                mModPro.Tasti(2).Param = Costanti.NMAX_UTENTI_PROTOCOLLO
                mModPro.Tasti(3).Action = TipoAzioni.Unarm
                mModPro.Tasti(3).Param = Costanti.NMAX_UTENTI_PROTOCOLLO
            Case 5
                mModPro.Tasti(0).Action = TipoAzioni.Arm
                mModPro.Tasti(0).Param = Costanti.NMAX_UTENTI_PROTOCOLLO
                mModPro.Tasti(1).Action = TipoAzioni.Unarm
                mModPro.Tasti(1).Param = Costanti.NMAX_UTENTI_PROTOCOLLO
                mModPro.Tasti(2).Action = TipoAzioni.Emergency
                mModPro.Tasti(3).Action = TipoAzioni.Status
                ' Key 4 is set to Arm for user index 0 (user number 1 in the report's Param+1
                ' lookup) only when panel user "XU01" is found and active.
                cPar = mParent.GetPanel.Utenti("XU01")
                If ((Not cPar Is Nothing) And cPar.Attivo) Then
                    mModPro.Tasti(4).Action = TipoAzioni.Arm
                    mModPro.Tasti(4).Param = 0
                Else
                    mModPro.Tasti(4).Action = TipoAzioni.None
                End If
            Case 6

                mModPro.Tasti(0).Action = TipoAzioni.Arm
                mModPro.Tasti(0).Param = Costanti.NMAX_UTENTI_PROTOCOLLO

                mModPro.Tasti(1).Action = TipoAzioni.Unarm
                mModPro.Tasti(1).Param = Costanti.NMAX_UTENTI_PROTOCOLLO
                cPar = mParent.GetPanel.Utenti("XU01")
                If ((Not cPar Is Nothing) And cPar.Attivo) Then
                    mModPro.Tasti(2).Action = TipoAzioni.Arm
                    mModPro.Tasti(2).Param = 0

                Else
                    mModPro.Tasti(2).Action = TipoAzioni.None
                End If

                mModPro.Tasti(3).Action = TipoAzioni.Emergency
                mModPro.Tasti(4).Action = TipoAzioni.Emergency
                mModPro.Tasti(5).Action = TipoAzioni.Emergency
                mModPro.Tasti(6).Action = TipoAzioni.Status
            ' Sirena and Out get events 0 to 3. SetEvent acts only when Famiglia is 1, so these
            ' bits appear only on output devices.
            Case 2, 3
                SetEvent(0)
                SetEvent(1)
                SetEvent(2)
                SetEvent(3)
        End Select

        mToBeSent = True
    End Sub

    ''' <summary>
    ''' Packs the working record into the binary layout and writes it at record position pos. It
    ''' then appends the XML node under the given parent (this parameter shadows the public field)
    ''' and returns the record length, 215, for the caller's offset arithmetic.
    ''' </summary>
    Public Function Salva(ByVal FileNr As Short, ByVal pos As Integer, ByVal xmlParentNode As Xml.XmlNode) As Integer
        Dim rk As rkModPro
        rk = New rkModPro()

        rk.init(mModPro)

        FilePut(FileNr, rk, pos)
        mModPro.SaveXml(xmlParentNode)
        Salva = Len(rk)
    End Function

    ''' <summary>
    ''' Reads record RkNr, unpacks it into the working record and sets the image from the family. It
    ''' leaves the send flag and the checksum unchanged and returns the record length.
    ''' </summary>
    Public Function Carica(ByVal FileNr As Short, ByVal RkNr As Integer) As Integer
        Dim rk As rkModPro
        rk = New rkModPro()

        FileGet(FileNr, rk, RkNr)
        mModPro.init(rk)
        Select Case mModPro.Famiglia
            Case 0 'CE64DipSwitch.FamigliaEn.Ingresso
                ImgIndex = 31
            Case 1 'CE64DipSwitch.FamigliaEn.Uscita
                ImgIndex = 32
            Case 2 'CE64DipSwitch.FamigliaEn.Telecomando
                ImgIndex = 33
            Case 3 'CE64DipSwitch.FamigliaEn.Tastiera_Hold_up
                ImgIndex = 34
            Case Else
                ImgIndex = 31
        End Select
        Carica = Len(rk)
    End Function

    Public Sub Esporta(ByRef NomeProFile As String)

    End Sub

    Public Sub Importa(ByRef NomeProFile As String)

    End Sub

    ''' <summary>
    ''' Upserts this device's row in the rkWLDevice report table, keyed by a two-digit parent number
    ''' plus a three-digit AbsolutePosition. For example, module 1 and position 7 give "01007".
    ''' Outputs then get event rows and remotes get key rows, appended with NewRow on each call.
    ''' </summary>
    Public Sub CreaDBReport()
        Dim cTable As DataTable
        Dim r As DataRow
        Dim cIsNew As Boolean
        Dim cVal As String

        Dim txt As String

        cIsNew = False

        'inizio: gestione tabella rkWlDevice
        cTable = rkWLDevice.Table
        ' Setting the primary key lets Rows.Find look up an existing row by Id, so a second call
        ' updates that row instead of adding one.
        cTable.PrimaryKey = New DataColumn() {cTable.Columns("Id")}
        If cTable.Rows.Count = 0 Then
            r = cTable.NewRow()
            cIsNew = True
        Else
            r = cTable.Rows.Find(mParent.Numero.ToString("00") & mModPro.AbsolutePosition.ToString("000"))
            If r Is Nothing Then
                r = cTable.NewRow()
                cIsNew = True
            End If
        End If
        r("Id") = mParent.Numero.ToString("00") & mModPro.AbsolutePosition.ToString("000")
        r("ID_Char") = Me.IDChar
        r("Numero") = mModPro.Numero
        r("Nome") = mModPro.Nome
        r("Famiglia") = mModPro.Famiglia.ToString


        r("ID_Modulo") = mParent.IDChar
        r("NumeroModulo") = mParent.Numero
        ' Same "str" plus 9200 plus type scheme as Tipo_Str. Out (3), Tastiera, TelX, TelY and
        ' Unknown get an empty type column.
        Select Case mModPro.Tipo
            Case 0
                r("Tipo") = GetLocaleString(IDLingua, "str" & CStr(9200)) 'IR"
            Case 1
                r("Tipo") = GetLocaleString(IDLingua, "str" & CStr(9201)) 'MC"
            Case 11
                r("Tipo") = GetLocaleString(IDLingua, "str" & CStr(9211)) 'IR ext
            Case 12
                r("Tipo") = GetLocaleString(IDLingua, "str" & CStr(9212)) 'IR teatro
            Case 13
                r("Tipo") = GetLocaleString(IDLingua, "str" & CStr(9213)) 'Magnetico doppio 1
            Case 14
                r("Tipo") = GetLocaleString(IDLingua, "str" & CStr(9214)) 'Magnetico doppio 2
            Case 2
                r("Tipo") = GetLocaleString(IDLingua, "str" & CStr(9202)) 'Sirena"
            Case 4
                r("Tipo") = GetLocaleString(IDLingua, "str" & CStr(9204)) 'Tel 4"
            Case 5
                r("Tipo") = GetLocaleString(IDLingua, "str" & CStr(9205)) 'Tel 5"
            Case 7
                r("Tipo") = GetLocaleString(IDLingua, "str" & CStr(9207)) 'Tel 1"
            Case 6
                r("Tipo") = GetLocaleString(IDLingua, "str" & CStr(9206)) 'Tel 7"
            Case Else
                r("Tipo") = ""
        End Select
        Select Case mModPro.Famiglia
            Case 0 'CE64DipSwitch.FamigliaEn.Ingresso
                r("LinUscAssociata") = LineaAssociataName
                ' The pulse count is shown only for wire filter 2.
                Select Case mModPro.Filtro
                    Case 0
                        r("Filtro") = GetLocaleString(IDLingua, "str" & CStr(1022))
                        r("Impulsi") = ""
                    Case 1
                        r("Filtro") = GetLocaleString(IDLingua, "str" & CStr(9136))
                        r("Impulsi") = ""
                    Case 2
                        r("Filtro") = GetLocaleString(IDLingua, "str" & CStr(9137))
                        r("Impulsi") = mModPro.Impulsi.ToString
                End Select

            Case 1 'CE64DipSwitch.FamigliaEn.Uscita
                r("LinUscAssociata") = UscitaAssociataName
                r("Filtro") = ""
                r("Impulsi") = ""
            Case Else
                r("LinUscAssociata") = ""
                r("Filtro") = ""
                r("Impulsi") = ""
        End Select

        r("Definito") = mModPro.Definito
        r("Escluso") = mModPro.Escluso
        r("HouseAddress") = Me.HouseAddressString
        r("AbsolutePosition") = mModPro.AbsolutePosition

        If cIsNew = True Then
            cTable.Rows.Add(r)
        End If

        rkWLDevice.UpdateData()
        cTable = Nothing

        ''fine: gestione tabella rkWlDevice
        Select Case mModPro.Famiglia
            Case 1 'CE64DipSwitch.FamigliaEn.Uscita
                'inizio: gestione tabella rkWlEventiUscita
                Dim t1 As DataTable
                Dim r1 As DataRow
                Dim z As Integer
                Dim esisteEvento As Boolean
                t1 = rkWLEventiUscita.Table
                esisteEvento = False
                ' Only event bits 0 to 4 are reported, one row per set bit.
                For z = 0 To 4
                    r1 = t1.NewRow
                    r1("id") = mParent.Numero.ToString("00") & mModPro.AbsolutePosition.ToString("000")
                    r1("IdDevice") = mModPro.IDChar
                    r1("NumeroDevice") = mModPro.Numero
                    r1("CodiceEvento") = z
                    If Me.IsEventSet(z) = False Then
                        'Nothing
                    Else
                        esisteEvento = True
                        Select Case z
                            Case 0
                                r1("Evento") = GetLocaleString(IDLingua, "str" & CStr(9220))
                            Case 1
                                r1("Evento") = GetLocaleString(IDLingua, "str" & CStr(9221))
                            Case 2
                                r1("Evento") = GetLocaleString(IDLingua, "str" & CStr(9222))
                            Case 3
                                r1("Evento") = GetLocaleString(IDLingua, "str" & CStr(9223))
                            Case 4
                                r1("Evento") = GetLocaleString(IDLingua, "str" & CStr(9224))
                        End Select
                        t1.Rows.Add(r1)
                        rkWLEventiUscita.UpdateData()
                    End If
                Next
                ' With none of the first five events set, a single row with event code 0 and a
                ' "none" text is added instead.
                If esisteEvento = False Then
                    r1 = t1.NewRow
                    r1("id") = mParent.Numero.ToString("00") & mModPro.AbsolutePosition.ToString("000")
                    r1("IdDevice") = mModPro.IDChar
                    r1("NumeroDevice") = mModPro.Numero
                    r1("CodiceEvento") = 0
                    r1("Evento") = GetLocaleString(IDLingua, "str" & CStr(1532))
                    t1.Rows.Add(r1)
                    rkWLEventiUscita.UpdateData()
                End If
                t1 = Nothing
                'fine  : gestione tabella rkWlEventiUscita
            Case 2 'CE64DipSwitch.FamigliaEn.Telecomando
                'inizio: gestione tabella rkWlTastiTelecomando
                Dim t1 As DataTable
                Dim r1 As DataRow
                Dim w As Integer
                t1 = rkWLTastiTelecomando.Table
                ' Same per-type key limits as NumeroTasti. GoTo Exit1 jumps to Next, so keys past
                ' the limit, and every key of other types, get no row.
                For w = 0 To 7
                    cIsNew = False
                    Select Case Tipo
                        Case 7 ' Tel 1
                            If w >= 1 Then GoTo Exit1
                        Case 4 ' Tel 4
                            If w >= 4 Then GoTo Exit1
                        Case 5 ' Tel 5
                            If w >= 5 Then GoTo Exit1
                        Case 6 ' Tel 7
                            If w >= 7 Then GoTo Exit1
                        Case Else
                            GoTo Exit1
                    End Select

                    r1 = t1.NewRow
                    r1("id") = mParent.Numero.ToString("00") & mModPro.AbsolutePosition.ToString("000")
                    r1("Id_Device") = mModPro.IDChar
                    r1("NumeroDevice") = mModPro.Numero
                    r1("Tasto") = GetLocaleString(IDLingua, "str" & CStr(9141 + w))
                    r1("Param") = ""
                    Select Case Me.Tasto(w).Action
                        Case TipoAzioni.None
                            r1("Azione") = GetLocaleString(IDLingua, "str" & CStr(1249))
                        Case TipoAzioni.Arm
                            r1("Azione") = GetLocaleString(IDLingua, "str" & CStr(1254))
                            ' Without a panel the whole method ends here, so later keys get no
                            ' rows.
                            If mParent.GetPanel Is Nothing = True Then Exit Sub
                            For Each p As CUtente In mParent.GetPanel.Utenti
                                ' Param is zero-based and CUtente.Numero one-based. For example,
                                ' Param 0 matches user number 1.
                                If p.Numero = Me.Tasto(w).Param + 1 Then
                                    r1("Param") = p.Nome
                                End If
                            Next
                        Case TipoAzioni.Unarm
                            r1("Azione") = GetLocaleString(IDLingua, "str" & CStr(1255))
                            If mParent.GetPanel Is Nothing = True Then Exit Sub
                            For Each p As CUtente In mParent.GetPanel.Utenti
                                If p.Numero = Me.Tasto(w).Param + 1 Then
                                    r1("Param") = p.Nome
                                End If
                            Next
                        Case TipoAzioni.Burlglary
                            r1("Azione") = GetLocaleString(IDLingua, "str" & CStr(9225))
                        Case TipoAzioni.Technologic
                            r1("Azione") = GetLocaleString(IDLingua, "str" & CStr(9226))
                        Case TipoAzioni.Emergency
                            r1("Azione") = GetLocaleString(IDLingua, "str" & CStr(9227))
                        Case TipoAzioni.RemoteRescue
                            r1("Azione") = GetLocaleString(IDLingua, "str" & CStr(9228))
                        Case TipoAzioni.Theft
                            r1("Azione") = GetLocaleString(IDLingua, "str" & CStr(9229))
                        Case TipoAzioni.Duress
                            r1("Azione") = GetLocaleString(IDLingua, "str" & CStr(9230))
                        Case TipoAzioni.ActivateOut
                            r1("Azione") = GetLocaleString(IDLingua, "str" & CStr(1250))
                            If mParent.GetPanel Is Nothing = True Then Exit Sub
                            Dim c As CUscita
                            ' Output keys use "U" plus a one-based number. For example, Param 2
                            ' looks up "U3".
                            c = mParent.GetPanel.Uscite("U" & (Me.Tasto(w).Param + 1))
                            r1("Param") = c.Nome
                        Case TipoAzioni.DeactivateOut
                            r1("Azione") = GetLocaleString(IDLingua, "str" & CStr(1251))
                            If mParent.GetPanel Is Nothing = True Then Exit Sub
                            Dim c As CUscita
                            c = mParent.GetPanel.Uscite("U" & (Me.Tasto(w).Param + 1))
                            r1("Param") = c.Nome
                        Case TipoAzioni.ToggleOut
                            r1("Azione") = GetLocaleString(IDLingua, "str" & CStr(1252))
                            If mParent.GetPanel Is Nothing = True Then Exit Sub
                            Dim c As CUscita
                            c = mParent.GetPanel.Uscite("U" & (Me.Tasto(w).Param + 1))
                            r1("Param") = c.Nome
                        Case TipoAzioni.Status
                            r1("Azione") = GetLocaleString(IDLingua, "str" & CStr(9231))
                    End Select

                    t1.Rows.Add(r1)
                    rkWLTastiTelecomando.UpdateData()
Exit1:
                Next
                t1 = Nothing

                'fine: gestione tabella rkWLTastiTelecomando
        End Select

    End Sub

    ''' <summary>
    ''' Hands the node to the working record's LoadFromXml and returns its result unchanged.
    ''' </summary>
    Public Function LoadFromXml(ByVal root As Xml.XmlNode) As Boolean
        Return mModPro.LoadFromXml(root)
    End Function

    ''' <summary>
    ''' Clears the tree's selection when it is the node named like Radice, so that the removed node
    ''' is not left selected. Radice is removed only for defined devices.
    ''' </summary>
    Public Sub EliminaNodo(ByRef tvwCorr As System.Windows.Forms.TreeView, ByRef Radice As System.Windows.Forms.TreeNode)
        If tvwCorr.SelectedNode IsNot Nothing AndAlso tvwCorr.SelectedNode.Name.Equals(Radice.Name) Then
            tvwCorr.SelectedNode = Nothing
        End If
        If mModPro.Definito Then Radice.Remove()
    End Sub

    ''' <summary>
    ''' Only defined devices get a node, keyed by LKey, labelled "LKey: Nome" and shown with
    ''' ImgIndex.
    ''' </summary>
    Public Sub AggiungiNodo(ByRef tvwCorr As System.Windows.Forms.TreeView, ByRef Radice As System.Windows.Forms.TreeNode)
        Dim wTreeNode As TreeNode
        If Me.Definito Then
            wTreeNode = Radice.Nodes.Add(Me.LKey, Me.LKey & ": " & Me.Nome, Me.ImgIndex)
        End If
    End Sub

    ''' <summary>
    ''' Fixed binary layout with no padding (Pack 1) for FilePut/FileGet. VBFixedArray(n) declares
    ''' n+1 elements, and Booleans are stored as Short. The fields total 215 bytes, including the
    ''' 146-byte Void tail.
    ''' </summary>
    <StructLayoutAttribute(LayoutKind.Sequential, Pack:=1)> _
    Private Structure rkModPro
        <VBFixedArray(0), MarshalAs(UnmanagedType.ByValArray, SizeConst:=1)> Public IDChar() As Byte
        <VBFixedArray(24), MarshalAs(UnmanagedType.ByValArray, SizeConst:=25)> Public Nome() As Byte
        <VBFixedArray(3)> Public HouseAddress() As Byte
        Public Numero As Short
        Public Modulo As Byte
        Public Definito As Short
        Public Escluso As Short
        Public Famiglia As Byte
        Public Tipo As Byte
        Public Modello As Byte
        Public AbsolutePosition As Byte
        Public HasBeenRead As Short
        Public IndiceModuloVirtuale As Byte
        Public IndiceMorsetto As Byte
        Public LineaUscitaAssociata As Short
        Public Filtro As Byte
        Public Impulsi As Byte
        <VBFixedArray(3), MarshalAs(UnmanagedType.ByValArray, SizeConst:=4)> Public EventiSirena() As Byte
        ''' <summary>
        ''' Eight keys of two bytes each: key i has its Action at byte 2i and its Param at byte
        ''' 2i+1.
        ''' </summary>
        <VBFixedArray(15), MarshalAs(UnmanagedType.ByValArray, SizeConst:=16)> Public TastiTelecomando() As Byte
        <VBFixedArray(145), MarshalAs(UnmanagedType.ByValArray, SizeConst:=146)> Public Void() As Byte

        ''' <summary>
        ''' Copies the working record field by field. Strings become byte arrays, Booleans become
        ''' Short, and the key objects are flattened into a 16-byte buffer. HouseAddress and
        ''' EventiSirena are assigned as array references, not copied.
        ''' </summary>
        Public Sub init(ByVal record As rkModProVO)
            Dim i As Integer

            Dim cBuf() As Byte = New Byte((2 * MAX_TASTI_TELECOMANDO) - 1) {}
            IDChar = StringToBytesArray(record.IDChar)
            Nome = StringToBytesArray(record.Nome)
            Me.Modulo = record.modulo
            Me.Numero = record.Numero
            Definito = BooleanToUInt16(record.Definito)
            Escluso = BooleanToUInt16(record.Escluso)
            Me.Famiglia = record.Famiglia
            Me.Tipo = record.Tipo
            AbsolutePosition = record.AbsolutePosition
            HasBeenRead = BooleanToUInt16(record.HasBeenRead)
            IndiceModuloVirtuale = record.IndiceModuloVirtuale
            IndiceMorsetto = record.IndiceMorsetto
            HouseAddress = record.HouseAddress
            LineaUscitaAssociata = record.LineaUscitaAssociata
            Filtro = record.Filtro
            Impulsi = record.Impulsi
            EventiSirena = record.EventiSirena
            Me.Modello = record.Modello
            For i = 0 To MAX_TASTI_TELECOMANDO - 1
                ' For example, key 3's Action goes to byte 6 and its Param to byte 7.
                cBuf(2 * i) = record.Tasti(i).Action
                cBuf(2 * i + 1) = record.Tasti(i).Param
            Next
            TastiTelecomando = cBuf
        End Sub

    End Structure
    ''' <summary>
    ''' Working form of the device record, with strings, Booleans and typed keys. It is converted to
    ''' rkModPro for binary storage and back again.
    ''' </summary>
    Private Structure rkModProVO
        '----------------------
        Public IDChar As String
        Public Numero As Short
        Public modulo As Byte
        Public Nome As String
        Public Definito As Boolean
        Public Escluso As Boolean
        Public Famiglia As Byte
        Public Tipo As Byte
        Public Modello As Byte
        Public AbsolutePosition As Byte
        Public HasBeenRead As Boolean
        Public IndiceModuloVirtuale As Byte
        Public IndiceMorsetto As Byte
        Public LineaUscitaAssociata As Short

        '' additional fields
        Public HouseAddress() As Byte
        Public Filtro As Byte
        Public Impulsi As Byte
        Public EventiSirena() As Byte
        Public Tasti() As CTastoTelecomando

        ''' <summary>
        ''' Allocates 4 address bytes, EVENTI_USATI event bytes and MAX_TASTI_TELECOMANDO key slots.
        ''' It must run before init fills Tasti element by element.
        ''' </summary>
        Public Sub Initialize()
            HouseAddress = New Byte(3) {}
            EventiSirena = New Byte(EVENTI_USATI - 1) {}
            Tasti = New CTastoTelecomando(MAX_TASTI_TELECOMANDO - 1) {}
        End Sub

        ''' <summary>
        ''' Unpacks a binary record. Short flags become Booleans, and each byte pair of
        ''' TastiTelecomando becomes one key's Action and Param. Tasti must already be allocated,
        ''' because elements are written in place.
        ''' </summary>
        Public Sub init(ByVal record As rkModPro)
            Dim i As Integer
            Dim cBuf() As Byte = New Byte(1) {}
            IDChar = BytesArrayToString(record.IDChar)
            Nome = BytesArrayToString(record.Nome)
            Numero = record.Numero
            Definito = UInt16ToBoolean(record.Definito)
            Escluso = UInt16ToBoolean(record.Escluso)
            Famiglia = record.Famiglia
            Tipo = record.Tipo
            modulo = record.Modulo
            AbsolutePosition = record.AbsolutePosition
            HasBeenRead = UInt16ToBoolean(record.HasBeenRead)
            LineaUscitaAssociata = record.LineaUscitaAssociata
            ' The binary record's address and event arrays are taken by reference, so the two
            ' records share those arrays after this call.
            HouseAddress = record.HouseAddress
            IndiceModuloVirtuale = record.IndiceModuloVirtuale
            IndiceMorsetto = record.IndiceMorsetto
            Filtro = record.Filtro
            Impulsi = record.Impulsi
            Modello = record.Modello
            EventiSirena = record.EventiSirena
            For i = 0 To MAX_TASTI_TELECOMANDO - 1
                Tasti(i).Action = record.TastiTelecomando(2 * i)
                Tasti(i).Param = record.TastiTelecomando(2 * i + 1)
            Next
        End Sub

        ''' <summary>
        ''' Appends one DISPOSITIVO_WIRELESS element under xmodules, with one child element per
        ''' common field, then adds sections by family. A null parent writes nothing.
        ''' </summary>
        Public Sub SaveXml(ByVal xmodules As Xml.XmlNode)
            Dim x As Xml.XmlNode
            Dim x1 As Xml.XmlNode
            Dim x2 As Xml.XmlNode
            Dim x3 As Xml.XmlNode
            Dim t As String
            Dim j As Integer
            If xmodules Is Nothing Then Exit Sub
            x = xmodules.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, XML_TAG_WLDEVICE, "")
            xmodules.AppendChild(x)
            x1 = x.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "IDChar", "")
            x1.InnerText = IDChar
            x.AppendChild(x1)

            x1 = x.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "Nome", "")
            x1.InnerText = Nome
            x.AppendChild(x1)

            x1 = x.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "Numero", "")
            x1.InnerText = Numero.ToString
            x.AppendChild(x1)

            x1 = x.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "Definito", "")
            x1.InnerText = Definito.ToString
            x.AppendChild(x1)

            x1 = x.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "Escluso", "")
            x1.InnerText = Escluso.ToString
            x.AppendChild(x1)

            x1 = x.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "Famiglia", "")
            x1.InnerText = Famiglia.ToString
            x.AppendChild(x1)

            x1 = x.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "Modello", "")
            x1.InnerText = Modello.ToString
            x.AppendChild(x1)

            x1 = x.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "Tipo", "")
            x1.InnerText = Tipo.ToString
            x.AppendChild(x1)

            x1 = x.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "AbsolutePosition", "")
            x1.InnerText = AbsolutePosition.ToString
            x.AppendChild(x1)

            x1 = x.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "Modulo", "")
            x1.InnerText = modulo.ToString
            x.AppendChild(x1)

            x1 = x.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "HouseAddress", "")
            t = ""
            For j = 1 To 3
                ' Only bytes 1 to 3 are written, as six hex digits, matching the short form of
                ' HouseAddressString.
                t = t & HouseAddress(j).ToString("X2")
            Next
            x1.InnerText = t
            x.AppendChild(x1)
            ' Inputs and outputs also save their association indexes. Inputs add filter and
            ' pulses, and outputs add their four event bytes under EVENTI_SIRENA. Remotes save
            ' their keys, and keyboards add nothing more.
            If Famiglia = 0 Or Famiglia = 1 Then
                x1 = x.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "LineaUscitaAssociata", "")
                x1.InnerText = LineaUscitaAssociata.ToString
                x.AppendChild(x1)

                x1 = x.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "IndiceModuloVirtuale", "")
                x1.InnerText = IndiceModuloVirtuale.ToString
                x.AppendChild(x1)

                x1 = x.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "IndiceMorsetto", "")
                x1.InnerText = IndiceMorsetto.ToString
                x.AppendChild(x1)

                If Famiglia = 0 Then
                    x1 = x.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "Filtro", "")
                    x1.InnerText = Filtro.ToString
                    x.AppendChild(x1)

                    x1 = x.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "Impulsi", "")
                    x1.InnerText = Impulsi.ToString
                    x.AppendChild(x1)
                Else
                    x2 = x.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "EVENTI_SIRENA", "")
                    x.AppendChild(x2)
                    For j = 0 To EVENTI_USATI - 1
                        x1 = x.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "Evento", "")
                        x1.InnerText = EventiSirena(j).ToString
                        x2.AppendChild(x1)
                    Next
                End If
            ElseIf Famiglia = 2 Then
                x2 = x.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "TASTI_TELECOMANDO", "")
                x.AppendChild(x2)
                ' Same per-type key limits as NumeroTasti. Each saved key records its slot number,
                ' Action and Param.
                For j = 0 To 7
                    Select Case Tipo
                        Case 7 ' Tel 1
                            If j >= 1 Then GoTo Exit1
                        Case 4 ' Tel 4
                            If j >= 4 Then GoTo Exit1
                        Case 5 ' Tel 5
                            If j >= 5 Then GoTo Exit1
                        Case 6 ' Tel 7
                            If j >= 7 Then GoTo Exit1
                        Case Else
                            GoTo Exit1
                    End Select
                    x3 = x.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "TASTO_TELECOMANDO", "")
                    x2.AppendChild(x3)

                    x1 = x.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "Numero", "")
                    x1.InnerText = j.ToString
                    x3.AppendChild(x1)

                    x1 = x.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "Action", "")
                    x1.InnerText = Me.Tasti(j).Action.ToString
                    x3.AppendChild(x1)

                    x1 = x.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "Param", "")
                    x1.InnerText = Me.Tasti(j).Param.ToString
                    x3.AppendChild(x1)
Exit1:
                Next
            End If

        End Sub

        ''' <summary>
        ''' Compares the node name to XML_TAG_WLDEVICE exactly, so the match is case-sensitive.
        ''' </summary>
        Public Shared Function IsValidNode(ByVal node As Xml.XmlNode) As Boolean

            If node.Name = XML_TAG_WLDEVICE Then
                Return True
            Else
                Return False
            End If

        End Function

        Public Function LoadFromXml(ByVal root As Xml.XmlNode) As Boolean
            Dim c As Xml.XmlNode
            Dim [cType] As String
            [cType] = String.Empty
            LoadFromXml = False
            Try
                Dim la As Int32
                For Each c In root.ChildNodes
                    [cType] = c.Name
                Next

                LoadFromXml = True
            Catch e As Exception
                [cType] = e.Message
            End Try

        End Function

    End Structure

End Class
