Option Strict Off
Option Explicit On

''' <summary>
''' Costanti, funzioni ed enumerazioni del programma usate in più file.
''' </summary>
Module modDichiarazioni

    'Valori di AzioneSelezionata (3 = scarico eventi)
    Public Const cmScaricoCompleto As Short = 1
    Public Const cmInvioCompleto As Short = 2
    Public Const cmBackupEEPROM As Short = 4
    Public Const cmRestoreEEPROM As Short = 5
    Public Const cmScaricoMonitor As Short = 6

    'CE64TDrvStatoConnessione: driver pronto per uno scarico
    Public Const CE64T_STATO_SCARICO_CENTRALE As Short = 7

    ''' <summary>
    ''' Each constant has exactly one bit set, so (x And BIT3) &lt;&gt; 0 tests bit 3 and x Or BIT5
    ''' sets bit 5. For example, &amp;H20 = 32 = 2^5 is bit 5 and &amp;H80 = 128 is bit 7.
    ''' </summary>
    Public Const BIT0 As Byte = &H1
    Public Const BIT1 As Byte = &H2
    Public Const BIT2 As Byte = &H4
    Public Const BIT3 As Byte = &H8
    Public Const BIT5 As Byte = &H20
    Public Const BIT7 As Byte = &H80

    'Posizioni nella tabella dei CRC della centrale (CCentrale.AzzeraCRC)
    Public Const CRC_INPUTS_DATA As Integer = 7
    ''' <summary>
    ''' These are array positions, not bit masks, so they are used as indexes and are never combined
    ''' with Or.
    ''' </summary>
    Public Const CRC_USCITE_DATA As Integer = 11
    Public Const CRC_TASTIERE_DATA As Integer = 21
    Public Const CRC_NOMI_MODULI_EXT As Integer = 47

    ''' <summary>
    ''' NOMI_OUTPUT has the same value, 47, as CRC_NOMI_MODULI_EXT, so code can read either one as
    ''' the same index.
    ''' </summary>
    Public Enum CENTRALE_PARAMETRI
        INSERITORI = 23
        NOMI_OUTPUT = 47
    End Enum

    'Indice di ToBeSent_Nomi dei nomi dei moduli ingressi
    Public Const MODULO_INPUT_NOME As Integer = 9
    'Indice di ToBeSent_Nomi dei nomi dei moduli uscite
    Public Const MODULO_OUTPUT_NOME As Integer = 10
    ''' <summary>
    ''' Because the constant is typed Byte, INPUT_MODULE_ON_MPE must fit in 0 to 255 or the module
    ''' will not compile. TipoModulo.INPUT uses the same source, so the two compare equal.
    ''' </summary>
    Public Const TYPE_MODULO_INPUT As Byte = CModuloInOut.INPUT_MODULE_ON_MPE

    'CLinea.Tipo
    Public Const TIPO_TASTIERA As Short = 4
    Public Const TIPO_CHIAVE As Short = 8

    'Colori OLE (BGR)
    Public Const RGB_ROSSO As Integer = &HFF
    Public Const RGB_GIALLO As Integer = &HFFFF
    Public Const RGB_VERDE As Integer = &HFF00
    Public Const RGB_VERDESCURO As Integer = &H8000

    ''' <summary>
    ''' File degli eventi scaricati per il gruppo n (come "EvA{0}.dat" di SM_Scarico).
    ''' </summary>
    Public Function DRV_EVNT_FILE(ByVal path As String, ByVal n As Integer) As String
        ' No separator is inserted, so path must already end with one. For example, "Dati\" with n
        ' = 3 gives "Dati\EvA3.dat", while "Dati" gives "DatiEvA3.dat". A negative n gives a name
        ' such as "EvA-1.dat".
        Return path & "EvA" & CStr(n) & ".dat"
    End Function

    Public Enum MenuType
        Nessuno = 0
    End Enum

    'Bit di OpzioniReport (chkRptOpt di frmSetReport)
    Public Enum TReportOption
        GeneralOptions = &H1
        AreeOptions = &H2
        SocketInputOptions = &H4
        SHostOptions = &H8
        VPSOptions = &H10
        PlaySoundOptions = &H20
        RobotOptions = &H40
        MicrofoniOptions = &H80
        USCitaSpecOptions = &H100
        USCitaGenOptions = &H200
        UtentiOptions = &H400
        ModuliEsteriOptions = &H800
        Telegestione = &H1000
        BusDevice = &H2000
        AzioniGenOptions = &H4000
    End Enum

    Public Enum EAreaDipendenza
        None = 0
    End Enum

    Public Enum TAree
        NessunaArea = 0
    End Enum

    'RiempiCampi: pagina dei dati di un canale
    Public Enum eInfoNodo
        Canale = 17
    End Enum

    Public Enum eLineaIdx
        linea04 = 4
        linea05 = 5
        linea06 = 6
        linea07 = 7
    End Enum

    'CLinea.OptSens (optSensibilità)
    Public Enum eOptSens
        ''' <summary>
        ''' The numeric order does not match the level: SensMedia is 2, above SensAlta's 1.
        ''' Comparing values with &lt; or &gt; therefore does not rank sensitivity.
        ''' </summary>
        SensBassa = 0
        SensAlta = 1
        SensMedia = 2
    End Enum

    'CUscita.Stato di un LED di tastiera
    Public Enum eStatoUsc
        STATO_MEMORIZZA = 0
        STATO_TOGGLE = 1
    End Enum

    'CAzione.Tipo (optTipoAzione)
    Public Enum eTipoAzione
        nulla = 0
        Utente__Abilitazione = 1
        Utente__Disabilitazione = 2
        Uscita__Abilitazione = 3
        Uscita__Disabilitazione = 4
    End Enum

    Public Enum eTipoUscite
        STATO_FOTO = 2
    End Enum

    Public Enum eTipoUtente
        Operatore = 0
        Cliente = 1
    End Enum

    'CCanale.Tipo
    Public Enum eModoCanale
        Statico = 0
        Libero = 1
    End Enum

    'CUscita.Tipo
    Public Enum enum_uscita
        normale = 0
        Temporizzata = 1
        impulsiva = 2
    End Enum

    'CUscita.Stato (optStatoUscita)
    Public Enum enum_uscita_stato
        OnOff = 0
        Impulsiva = 1
    End Enum

    Public Enum TipoLinea
        LineaAllarme_Panico = 5
    End Enum

    'CLinea.TipoRFL
    Public Enum TipoRFLinea
        NC_NO_Tab = 0
        NC_VAR = 1
        NO_NO_RFL = 3
    End Enum

    'Tipo di CModuloInOut e di CModuloEsterno (modCE64.MPEType)
    Public Enum TipoModulo
        ''' <summary>
        ''' WIRELESS and IRIDIUM_KEYBOARD_MODULE share MPEType.MOD_WL, so a stored value cannot tell
        ''' them apart. In a Select Case listing both, the first matching Case wins, and ToString
        ''' returns only one of the two names.
        ''' </summary>
        INPUT = CModuloInOut.INPUT_MODULE_ON_MPE
        OUTPUT = CModuloInOut.OUTPUT_MODULE_ON_MPE
        WIRELESS = MPEType.MOD_WL
        IRIDIUM_KEYBOARD_MODULE = MPEType.MOD_WL
        LAN = MPEType.MOD_LAN
        ZONETECH = MPEType.CT_BUS_GSM_ONLY
        ISP = 6
    End Enum

    Public Enum TipoMOD
        ''' <summary>
        ''' The members reuse MPEType codes, so an integer converts between enums with the same
        ''' meaning. For example, TipoMOD.IP equals TipoModulo.LAN, and Z16 equals
        ''' TipoModulo.WIRELESS.
        ''' </summary>
        CTBUS = MPEType.CT_BUS
        Z16 = MPEType.MOD_WL
        IP = MPEType.MOD_LAN
    End Enum

    Public Enum clsTipoModulo
        CON_WIRELESS = MPEType.MOD_WL
    End Enum

    Public Enum TipoModuloEsterno
        MODULO_WL = MPEType.MOD_WL
    End Enum

    Public Enum CE64TMPETs
        CE64TMPEWL = MPEType.MOD_WL
    End Enum

    Public Enum ModuloCombinatore
        ''' <summary>
        ''' WMB8A_ID_MODULE equals TipoModulo.WIRELESS and WMB8_ID_MODULE equals TipoModulo.LAN,
        ''' because both take their values from the same MPEType codes.
        ''' </summary>
        WMB_ID_MODULE = MPEType.CT_BUS
        WM4G_ID_MODULE = MPEType.CT_BUS_GSM
        WMB8A_ID_MODULE = MPEType.MOD_WL
        WMB8_ID_MODULE = MPEType.MOD_LAN
        WMBS_ID_MODULE = MPEType.CT_BUS_GSM_ONLY
    End Enum

    Public Enum CE64TFamilies
        ''' <summary>
        ''' The value comes from the external panel family enumeration, so it follows that library's
        ''' numbering.
        ''' </summary>
        CE64TFamilyCT512 = Pelromex.Utils.PanelFamily.DEFENDER
    End Enum

    Public Enum CE64TOQLinkLineTypes
        OQTimer = 1
    End Enum

    'CModuloWL.Modello / CWLDevice.Modello
    Public Enum tipoMODULOWIRELESS
        UNKNOWN = 0
        CE64RXR = 1
        TITAN = 4
    End Enum

    'CWLDevice.Famiglia
    Public Enum DeviceFamily
        KEY = 2
    End Enum

    Public Enum TWLDeviceFamily
        TWLDFInput = 0
        TWLDFOutput = 1
    End Enum

    Public Enum TDeviceFamilyEnum
        TDFLinea = 0
        TDFUscita = 1
    End Enum

    'Indici delle immagini di imglargeDocument / imgsmallDocument per i nodi delle aree
    Public Enum Icone
        ''' <summary>
        ''' Each value is an index into the image lists. Changing a number changes which icon a node
        ''' shows, and the gaps between values leave those image positions unused by this enum.
        ''' </summary>
        Area = 1
        Partizione = 2
        AccessoSeriale = 21
        RTC = 22
        Scadenze = 23
        Frecce = 24
        UscitaRemota = 25
        SchedaSMS = 30
        Sensori = 31
        RadioTX = 33
        Tastiera = 34
        ModuloWL = 35
        WirelessOnboard = 37
        Uscite = 38
        Centrale = 39
        Linee = 40
        OroFiscale = 41
    End Enum

End Module

Public Class Utente
    'CUtente.Tipo
    Public Enum TipoSblocco
        Codice = 0
        CodiceMasterTotale = 2
        CodiceInstallatore = 3
    End Enum
End Class

Public Class UpObjMeasure
    ''' <summary>
    ''' Il nodo evidenziato di un albero: si assegna da un TreeNode e ne cambia i colori.
    ''' </summary>
    Public Class HTreeItem
        Private mNodo As TreeNode

        ''' <summary>
        ''' The widening conversion lets a TreeNode be assigned directly to an HTreeItem. A Nothing
        ''' node yields Nothing, so a caller must check the result before setting colours or it gets
        ''' a NullReferenceException. Every conversion creates a new wrapper, but each wrapper
        ''' refers to the same node.
        ''' </summary>
        Public Shared Widening Operator CType(ByVal Nodo As TreeNode) As HTreeItem
            If Nodo Is Nothing Then Return Nothing
            Dim item As New HTreeItem
            item.mNodo = Nodo
            Return item
        End Operator

        Public Property BackColor() As Color
            Get
                Return mNodo.BackColor
            End Get
            Set(ByVal Value As Color)
                ' The colour is written straight to the wrapped node and not kept here, so the
                ' tree repaints at once. Reading the property back also reflects changes made to
                ' the node elsewhere.
                mNodo.BackColor = Value
            End Set
        End Property

        Public Property ForeColor() As Color
            Get
                Return mNodo.ForeColor
            End Get
            Set(ByVal Value As Color)
                mNodo.ForeColor = Value
            End Set
        End Property
    End Class
End Class

''' <summary>
''' STRDescArea is a value type, so assigning it copies Descrizione. In a new instance, Descrizione
''' is Nothing rather than an empty string.
''' </summary>
Public Structure STRDescArea
    Dim Descrizione As String
End Structure
