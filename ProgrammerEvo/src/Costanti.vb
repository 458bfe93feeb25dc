Option Strict Off
Option Explicit On

''' <summary>
''' Limiti della centrale: modCE64.AggiornaModello li imposta secondo il modello (i _PROTOCOLLO sono
''' le dimensioni dei record di protocollo), CCentrale.Carica per i modelli Helios.
''' </summary>
Module Costanti

    ''' <summary>
    ''' Each limit is a module-level Integer that stays zero until a model is applied, so code that
    ''' sizes arrays or loops from these values before that sees zero; most of them pair a working
    ''' count with the size of the matching protocol record.
    ''' </summary>
    Public NMAX_AREE, NMAX_AREE_PROTOCOLLO As Integer
    Public NMAX_PARTIZIONI, NMAX_PARTIZIONI_PROTOCOLLO As Integer
    Public NMAX_LINEE, NMAX_LINEE_PROTOCOLLO As Integer
    Public NMAX_USCITE, NMAX_USCITE_PROTOCOLLO, NMAX_USCITE_MANUALI As Integer
    Public NMAX_UTENTI, NMAX_UTENTI_PROTOCOLLO As Integer
    Public NMAX_MODULI_INPUT, NMAX_MODULI_INPUT_PROTOCOLLO As Integer
    Public NMAX_MODULI_OUTPUT, NMAX_MODULI_OUTPUT_PROTOCOLLO As Integer
    Public NMAX_MODULI_2LINEE, NMAX_MODULI_4LINEE, NMAX_MODULI_8LINEE As Integer
    Public NMAX_MODULI_4USCITE, NMAX_MODULI_8USCITE As Integer
    Public NMAX_INPUT_MODULO, NMAX_INPUT_MODULO_PROTOCOLLO As Integer
    Public NMAX_TASTIERE, NMAX_TASTIERE_PROTOCOLLO As Integer
    Public NMAX_INPUT_TASTIERA, NMAX_INPUT_TASTIERA_PROTOCOLLO As Integer
    Public NMAX_LED_TASTIERE, NMAX_SUPERTASTI As Integer
    Public NMAX_INSERITORI, NMAX_INSERITORI_PROTOCOLLO As Integer
    Public NMAX_SENSIBILITA, NMAX_SENSIBILITA_PROTOCOLLO As Integer
    Public NMAX_AUDIO, NMAX_AUDIO_PROTOCOLLO As Integer
    Public NMAX_EV_SELEZIONATI, NMAX_EV_SELEZIONATI_PROTOCOLLO As Integer
    Public NMAX_EV_CANALE_SEL, NMAX_EV_CANALE_SEL_PROTOCOLLO As Integer
    Public NMAX_FESTE, NMAX_FESTE_PROTOCOLLO As Integer
    Public NMAX_AZIONI, NMAX_AZIONI_PROTOCOLLO As Integer
    Public NMAX_VOICE_MSG, NMAX_VOICE_MSG_PROTOCOLLO As Integer
    Public NMAX_CANALI, NMAX_CANALI_PROTOCOLLO As Integer
    Public NMAX_CANALI_AD, NMAX_CANALI_AD_PROTOCOLLO As Integer
    Public NMAX_CONN, NMAX_CONN_PROTOCOLLO As Integer
    Public NMAX_CHIAVI_EL, NMAX_CHIAVI_EL_PROTOCOLLO As Integer
    Public NMAX_SERIALS, NMAX_SERIALS_PROTOCOLLO As Integer
    Public NMAX_REPORT, NMAX_REPORT_PROTOCOLLO As Integer
    Public NMAX_PAC_EV, NMAX_MPE As Integer
    Public N_LINEE_ONBOARD, N_LINEE_ONBOARD_PROTOCOLLO, N_USCITE_ONBOARD As Integer
    Public N_TIPI_PARTIZIONI, N_TIPI_PARTIZIONI_PROTOCOLLO As Integer
    Public N_TIPI_LINEA, N_TIPI_LINEA_PROTOCOLLO As Integer
    Public N_TIPI_RFL, N_TIPI_RFL_PROTOCOLLO As Integer
    Public N_OPT_LINEA, N_OPT_LINEA_PROTOCOLLO As Integer
    Public N_OPT_CHIAVE, N_OPT_CHIAVE_PROTOCOLLO As Integer
    ''' <summary>
    ''' Unlike the NMAX_ and N_ pairs above, the NBYTE_ values have no _PROTOCOLLO counterpart, and
    ''' neither does NUM_ORD_PART.
    ''' </summary>
    Public NBYTE_AREE, NBYTE_PARTIZIONI, NBYTE_LINEE, NBYTE_USCITE, NBYTE_UTENTI As Integer
    Public NBYTE_TASTIERE, NBYTE_AUDIO, NBYTE_INSERITORI, NBYTE_SINOTTICI, NBYTE_INTERNET As Integer
    Public NUM_ORD_PART As Integer

    'Tipo di modulo esterno non definito (vedi CModuloEsterno.CreaDBReport)
    Public Const TIPO_NON_DEFINITO As Byte = 255
    Public Const Dialler_Nome As String = "Combinatore"

    ''' <summary>
    ''' With no explicit values the members number from zero: OK is 0, Errore is 1, Modified is 2.
    ''' </summary>
    Public Enum Check
        OK
        Errore
        Modified
    End Enum

    'CUscita.Tipo: immagini 2 * Tipo + 9 (UscitaNC/NO, 12V+/-, UscitaOC)
    Public Enum TipoUscita
        ''' <summary>
        ''' With the image rule of 2 * Tipo + 9, Relè (0) picks image 9 and OpenCollector (2) picks
        ''' image 13.
        ''' </summary>
        Relè = 0
        OpenCollector = 2
    End Enum

    'CModuloInOut.Type
    Public Enum ModuleFamilies
        Mod_Ingresso = 2
    End Enum

    'CUscita.Stato
    Public Enum W5400_Stati
        Disabilitato = 0
    End Enum

    'CModuloEsterno.Tipo di un modulo assente (come TIPO_NON_DEFINITO)
    Public Enum TipoModuloP_W
        ''' <summary>
        ''' NonPresente equals TIPO_NON_DEFINITO (255), so a Byte type read from a module compares
        ''' equal to either one.
        ''' </summary>
        NonPresente = 255
    End Enum

    'CLinea.TipoRFL: immagini TipoRFL + 4 (LineaNC, LineaBIL, LineaDBL, LineaNO, LineaWRL)
    Public Enum RFL_IDX
        ''' <summary>
        ''' Non_Ancora_Definito and Verso_Negativo share the value 0, so a stored 0 reads as both;
        ''' with the image rule TipoRFL + 4, 0 gives image 4, Filare_Aperti (3) gives 7 and Wireless
        ''' (4) gives 8.
        ''' </summary>
        Non_Ancora_Definito = 0
        Verso_Negativo = 0
        Filare_Aperti = 3
        Wireless = 4
    End Enum

    ''' <summary>
    ''' This nested class only carries the TipoMPE enum, whose five values run from 0 to 4 with no
    ''' gaps.
    ''' </summary>
    Public Class CModuloEsterno
        'CModuloEsterno.Tipo (modCE64.MPEType)
        Public Enum TipoMPE
            Sirena = 0
            Ripetitore_Mag = 1
            IFR = 2
            Allarme = 3
            Ripetitore_Nie = 4
        End Enum
    End Class

    ''' <summary>
    ''' This nested class only carries the Categorie enum.
    ''' </summary>
    Public Class CUtente
        'Famiglia dei passi di scarico utenti (opcode 121)
        Public Enum Categorie
            Installatore = 0
            Registro = 1
            CodiciAccessoTastiera = 2
            ''' <summary>
            ''' The values jump from 2 to 4, so no member of Categorie has the value 3.
            ''' </summary>
            Master = 4
        End Enum
    End Class

End Module
