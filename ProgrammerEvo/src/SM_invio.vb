' Sends a panel's whole configuration, one packet at a time, through a state machine that advances
' one step per call. The InvioOps table lists every packet family in transfer order. The transfer
' first reads back version and module data, then sends the configuration, then finishes with the
' closing and CRC rows. ProssimoInvio walks the table's rows, item indexes, Par2 values and
' external modules to find the next pending item. InviaParametro writes and sends that item,
' VerificaInvio waits for the reply file and checks read-back data, and CancellaToBeSend clears
' the item's pending flag. All progress lives in the module-level ICSM record and in
' CentraleXVerifica, so only one transfer can run at a time.
Imports ProgrammerEvo.CTBUS
Imports System.IO
Imports ProgrammerEvo.frmMain
Imports ProgrammerEvo.modCE64
Friend Module SM_invio
    ''' <summary>
    ''' DestModule flag bit: when set, ProssimoInvio steps ICSM.Par2 from 0 up to the row's Par2 for
    ''' each index before it moves to the next index.
    ''' </summary>
    Private Const AUTOINCR_PAR2 As Integer = &H80
    ''' <summary>
    ''' Masks off the auto-increment bit. A result of 0 sends to the default address 30, and a
    ''' result of 1 repeats the row for every external module number from 0 to NMAX_MPE-1.
    ''' </summary>
    Private Const AUTOINCR_PAR2_MASK As Integer = &H7F
    ''' <summary>
    ''' Used as the Par2 limit of the event rows (opcode 119), so ICSM.Par2 runs from 0 to
    ''' MAX_EV_PKTS inclusive on each index.
    ''' </summary>
    Public Const MAX_EV_PKTS As Integer = 256

    ''' <summary>
    ''' States of InvioCompletoSM: Start resets and searches, Send transmits with up to five
    ''' attempts, Receive checks the reply, and Wait re-polls ProssimoInvio. Err and Fine each run
    ''' one cleanup step and then drop to Idle.
    ''' </summary>
    Public Enum Op
        Idle = 0
        Send = 1
        Receive = 2
        Err = 3
        Wait = 4
        Start = 5
        Fine = 6
    End Enum

    Public Enum CFG
        Centrale = 0
        MPE = 1
    End Enum

    ''' <summary>
    ''' Result of InviaParametro and VerificaInvio: OK moves Send to Receive and confirms a reply,
    ''' Err retries on the next step, and GoNext skips the item when its PreparaPacchetto returned
    ''' False.
    ''' </summary>
    Public Enum ResCode
        [Err] = -1
        OK = 0
        GoNext = 1
    End Enum

    ''' <summary>
    ''' Result of ProssimoInvio: Trovato means a packet is ready at ICSM.CurrentOp/IndiceCorrente,
    ''' Aspetta means the CRC row is waiting for InfoDaCentrale, and Fine means the table has been
    ''' passed.
    ''' </summary>
    Public Enum PrInvioEnum
        Fine = 0
        Trovato = 1
        Aspetta = 2
    End Enum

    ''' <summary>
    ''' Outcome of VerificaMPEPresenti: a module configured as present but missing on the panel, or
    ''' excluded on the panel but not in the configuration.
    ''' </summary>
    Private Enum MPEERROR
        OK = 0
        Presenza = 1
        Escluso = 2
    End Enum

    ''' <summary>
    ''' Same outcomes as MPEERROR, used by VerificaCHBPresenti for the Inseritori collection.
    ''' </summary>
    Private Enum CHBERROR
        OK = 0
        Presenza = 1
        Escluso = 2
    End Enum

    Public Enum EV_Enum
        Uscita = 0
        Canali = 1
    End Enum

    Public Enum EV_Tipo_Enum
        ProtoTeleg = &H0
        Proto485 = &H10
    End Enum

    ''' <summary>
    ''' Sends one packet; InviaParametro passes the item index as Par1 and ICSM.Par1 as Par2, so
    ''' several handlers read ICSM.Par2 directly instead.
    ''' </summary>
    Public Delegate Sub InviaPacchettoFn(ByRef filename As String, ByVal Par1 As Integer, ByVal Par2 As Integer)
    ''' <summary>
    ''' Writes the packet file for one item, with the same argument order as InviaPacchettoFn;
    ''' returning False makes InviaParametro answer GoNext, which skips that index.
    ''' </summary>
    Public Delegate Function PreparaPacchettoFn(ByRef filename As String, ByVal Par1 As Integer, ByVal par2 As Integer) As Boolean
    ''' <summary>
    ''' Optional per-row iterator receiving the row index and item index; it must store
    ''' ICSM.CurrentOp and ICSM.IndiceCorrente itself, and returns True when it has set up a packet.
    ''' </summary>
    Public Delegate Function ProssimoInvioFn(ByVal Opcode As Integer, ByVal Index As Integer) As Boolean

    ''' <summary>
    ''' One row of the transfer table: a family of packets sent under one protocol opcode for item
    ''' indexes 0 to max inclusive.
    ''' </summary>
    Structure InvioStruct
        ''' <summary>
        ''' Protocol opcode that ProssimoInvio, VerificaInvio and CancellaToBeSend select on;
        ''' distinct from the row's position in InvioOps, which ICSM.CurrentOp holds.
        ''' </summary>
        Public opcode As Integer
        ''' <summary>
        ''' Last item index, inclusive. For example, the name rows use Ceiling(N/8)-1 because names
        ''' go in blocks of eight: N = 20 gives max 2, covering indexes 0, 1 and 2.
        ''' </summary>
        Public max As Integer
        ''' <summary>
        ''' Name of the reply file. InviaParametro prefixes NEW_DRV_PATH, and VerificaInvio treats
        ''' the file's existence as the reply having arrived.
        ''' </summary>
        Public Filename As String
        Public PreparaPacchetto As PreparaPacchettoFn
        Public GoNext As ProssimoInvioFn
        Public InviaPacchetto As InviaPacchettoFn
        ''' <summary>
        ''' Id of the locale string shown in the progress bar and caption. A nonzero ICSM.Res set
        ''' for the current item overrides it.
        ''' </summary>
        Public ResStr As Integer
        ''' <summary>
        ''' When True, a verified reply keeps the same index, so the next search raises ICSM.Par2
        ''' instead of the index.
        ''' </summary>
        Public SelfIncrement As Boolean
        Public Par1 As Integer
        Public Par2 As Integer
        ''' <summary>
        ''' Bit flags combining AUTOINCR_PAR2 with the low-bit addressing mode (0 = default address,
        ''' 1 = loop over external modules); &amp;H81 does both.
        ''' </summary>
        Public DestModule As Integer

        ''' <summary>
        ''' Argument order differs from field order: destination flags, opcode, Par1, Par2, max,
        ''' prepare, GoNext, SelfIncrement, send, file, string id.
        ''' </summary>
        Public Sub New(dm As Integer, op As Integer, P1 As Integer, p2 As Integer, n_max As Integer, sfun As PreparaPacchettoFn, nfun As ProssimoInvioFn, si As Boolean, ifun As InviaPacchettoFn, file As String,
                       res As Integer)
            opcode = op
            max = n_max
            Filename = file
            PreparaPacchetto = sfun
            GoNext = nfun
            ResStr = res
            InviaPacchetto = ifun
            SelfIncrement = si
            Par1 = P1
            Par2 = p2
            DestModule = dm
        End Sub
    End Structure

    ''' <summary>
    ''' Running position of the transfer, shared by every routine in the module; it is reset by the
    ''' Start step and by each move to a new row.
    ''' </summary>
    Private Structure ICSM_Struct
        ''' <summary>
        ''' Current Op state of InvioCompletoSM.
        ''' </summary>
        Public Operation As Integer
        ''' <summary>
        ''' Index into InvioOps, not a protocol opcode.
        ''' </summary>
        Public CurrentOp As Integer
        ''' <summary>
        ''' Per-item string id override, cleared to 0 on each ProssimoInvio pass. For example, 1691
        ''' is used for outputs, and 1942/1944 for the two extra user records.
        ''' </summary>
        Public Res As Integer
        Public CurrentOpcode As Integer
        ''' <summary>
        ''' Item index within the current row, from 0 to the row's max, or -1 for the first GoNext
        ''' call.
        ''' </summary>
        Public IndiceCorrente As Integer
        ''' <summary>
        ''' Full path of the expected reply file. ProssimoInvio empties it on each pass, and
        ''' InviaParametro then fills it from the row unless a GoNext routine already set it.
        ''' </summary>
        Public Filename As String
        Public Par1 As Integer
        Public Par2 As Integer
        ''' <summary>
        ''' External module number used by rows whose DestModule low bits equal 1; ProssimoInvio
        ''' steps it from 0 to NMAX_MPE-1.
        ''' </summary>
        Public CurrentModule As Integer
        ''' <summary>
        ''' True on entering a row, so that a row with a GoNext routine starts it at index -1.
        ''' </summary>
        Public FirstTimePerOpcode As Boolean
        ''' <summary>
        ''' Extra text appended to the progress message, such as the one-based index or a module
        ''' name.
        ''' </summary>
        Public ProgressStr As String
    End Structure

    ''' <summary>
    ''' Module-wide transfer state; the same values are read by the delegates invoked from the
    ''' table.
    ''' </summary>
    Private ICSM As ICSM_Struct
    ''' <summary>
    ''' Panel rebuilt from read-back module data by the opcode 4096 row. The checks compare it
    ''' against CentraleCorrente, and the 4097 row takes its module presence from it. It is set to
    ''' Nothing at the end of every transfer.
    ''' </summary>
    Private CentraleXVerifica As CCentrale

    ''' <summary>
    ''' Transfer order is row order. Version and module read-backs come first so that mismatches
    ''' stop the transfer before anything is written. The configuration rows follow, and then
    ''' closing (142) and the CRC request (140). Rows that share an opcode differ by Par1, which
    ''' selects a name category, I/O module family, device family or event target.
    ''' </summary>
    Private InvioOps() As InvioStruct = {
            New InvioStruct(0, 141, 0, 0, 0, Nothing, Nothing, False, AddressOf ScaricaVersioneSM, "Versione.dat", 1766),
            New InvioStruct(0, 4096, 10, 0, 0, Nothing, Nothing, False, AddressOf PreparaLetturaModuliStruct, "ModPres.dat", 1631),
            New InvioStruct(0, 4096, 1, 0, 0, Nothing, Nothing, False, AddressOf PreparaLetturaModuliStruct, "ModPres.dat", 1631),
            New InvioStruct(1, 4097, 0, 0, 0, Nothing, Nothing, False, AddressOf PreparaLetturaMPEStruct, "ModPro.dat", 1793),
            New InvioStruct(1, 144, 0, 0, 0, Nothing, Nothing, False, AddressOf PreparaLetturaIFR, "IFR.dat", 1793),
            New InvioStruct(0, 113, 0, 0, 0, Nothing, Nothing, False, AddressOf frmMain.InviaStatoLineeNP, "StatoLinee.dat", 1676),
            New InvioStruct(0, 12, 0, 0, 10, Nothing, AddressOf GoNext_Moduli, False, AddressOf fmainform.InviaInfoModuli, "KeybPres.dat", 1666),
            New InvioStruct(0, 11, 0, 0, CInt(Math.Ceiling(Costanti.NMAX_LINEE / 8) - 1), AddressOf ScriviNomiShortSM, Nothing, False, AddressOf InviaNomiShortSM, "NomiLinee.dat", 1677),
            New InvioStruct(0, 11, 1, 0, CInt(Math.Ceiling(Costanti.NMAX_USCITE / 8) - 1), AddressOf ScriviNomiShortSM, Nothing, False, AddressOf InviaNomiShortSM, "NomiUAT.dat", 1678),
            New InvioStruct(0, 11, 2, 0, CInt(Math.Ceiling(Costanti.NMAX_PARTIZIONI / 8) - 1), AddressOf ScriviNomiShortSM, Nothing, False, AddressOf InviaNomiShortSM, "NomiParca.dat", 1679),
            New InvioStruct(0, 11, 7, 0, CInt(Math.Ceiling(Costanti.NMAX_TASTIERE / 8) - 1), AddressOf ScriviNomiShortSM, Nothing, False, AddressOf InviaNomiShortSM, "NomiUAT.dat", 1678),
            New InvioStruct(0, 11, 8, 0, CInt(Math.Ceiling(Costanti.NMAX_INSERITORI / 8) - 1), AddressOf ScriviNomiShortSM, Nothing, False, AddressOf InviaNomiShortSM, "NomiAltro.dat", 1682),
            New InvioStruct(0, 11, 9, 0, CInt(Math.Ceiling(Costanti.NMAX_MODULI_INPUT / 8) - 1), AddressOf ScriviNomiShortSM, Nothing, False, AddressOf InviaNomiShortSM, "NomiCoModIn.dat", 1680),
            New InvioStruct(0, 11, 10, 0, CInt(Math.Ceiling(Costanti.NMAX_MODULI_OUTPUT / 8) - 1), AddressOf ScriviNomiShortSM, Nothing, False, AddressOf InviaNomiShortSM, "NomiAltro.dat", 1682),
            New InvioStruct(0, 11, 16, 0, CInt(Math.Ceiling(Costanti.NMAX_UTENTI / 8) - 1), AddressOf ScriviNomiShortSM, Nothing, False, AddressOf InviaNomiShortSM, "NomiGenUsr.dat", 1680),
            New InvioStruct(0, 11, 18, 0, CInt(Math.Ceiling(Costanti.NMAX_AZIONI / 8) - 1), AddressOf ScriviNomiShortSM, Nothing, False, AddressOf InviaNomiShortSM, "NomiAltro.dat", 5047),
            New InvioStruct(0, 11, 17, 0, CInt(Math.Ceiling(Costanti.NMAX_MPE / 8) - 1), AddressOf ScriviNomiShortSM, Nothing, False, AddressOf InviaNomiShortSM, "NomiAltro.dat", 5047),
            New InvioStruct(0, 116, 0, 0, Costanti.NMAX_AREE - 1, AddressOf ScriviAreaNP, Nothing, False, AddressOf fmainform.InviaAreaNP, "Area.dat", 1685),
            New InvioStruct(0, 120, 0, 0, Costanti.NMAX_PARTIZIONI - 1, AddressOf ScriviPartizioneNP, Nothing, False, AddressOf fmainform.InviaPartizioneNP, "Partizione.dat", 1686),
            New InvioStruct(0, 124, 0, 0, Costanti.NMAX_TASTIERE - 1, AddressOf ScriviTastieraNP, Nothing, False, AddressOf fmainform.InviaTastieraNP, "Tastiera.dat", 1687),
            New InvioStruct(AUTOINCR_PAR2, 125, 0, Costanti.NMAX_SUPERTASTI - 1, Costanti.NMAX_TASTIERE - 1, AddressOf preparaSupertasti, Nothing, True, AddressOf InviaSupertasti, "ModPro.dat", 1687),
            New InvioStruct(0, 13, 2, 0, Costanti.NMAX_MODULI_INPUT - 1, Nothing, Nothing, False, AddressOf fmainform.InviaModuliIO, "ModIO.dat", 1688),
            New InvioStruct(0, 13, 3, 0, Costanti.NMAX_MODULI_OUTPUT - 1, Nothing, Nothing, False, AddressOf fmainform.InviaModuliIO, "ModIO.dat", 1689),
            New InvioStruct(0, 117, 0, 0, Costanti.NMAX_LINEE, AddressOf ScriviLineaNP, Nothing, False, AddressOf fmainform.InviaLineaNP, "Linea.dat", 1690),
            New InvioStruct(0, 118, 0, 0, Costanti.NMAX_USCITE + (Costanti.NMAX_TASTIERE * Costanti.NMAX_LED_TASTIERE) - 1, AddressOf ScriviUscitaNP, Nothing, False, AddressOf fmainform.InviaUscitaNP, "Uscita.dat", 0),
            New InvioStruct(AUTOINCR_PAR2, 119, 0, MAX_EV_PKTS, Costanti.NMAX_USCITE + (Costanti.NMAX_TASTIERE * Costanti.NMAX_LED_TASTIERE) - 1, Nothing, Nothing, True, AddressOf fmainform.InviaEventiUscita, "Uscita.dat", 0),
            New InvioStruct(0, 121, 0, 0, Costanti.NMAX_UTENTI + 1, AddressOf ScriviUtenteNP, Nothing, False, AddressOf InviaUtenti, "Utente.dat", 0),
            New InvioStruct(0, 122, 0, 0, 0, AddressOf ScriviCentrale, Nothing, False, AddressOf fmainform.InviaCentrale, "Centrale.dat", 5066),
            New InvioStruct(0, 6, 0, 0, 0, AddressOf ScriviProgrammatoreOrario, Nothing, False, AddressOf fmainform.InviaProgOrario, "ProgOr.dat", 1693),
            New InvioStruct(0, 8, 0, 0, 0, AddressOf ScriviFeste, Nothing, False, AddressOf fmainform.InviaFeste, "Festa.dat", 1694),
            New InvioStruct(0, 139, 0, 0, CInt(Costanti.NMAX_AZIONI / 20 - 1), Nothing, Nothing, False, AddressOf InviaAzioni, "AzioniArea.dat", 1695),
            New InvioStruct(0, 137, 0, 0, 3, AddressOf ScriviTagsNP, Nothing, False, AddressOf frmMain.InviaChiaviElNP, "Tags.dat", 1684),
            New InvioStruct(1, 11, 4, 0, CInt(Math.Ceiling(Costanti.NMAX_CANALI / 8) - 1), AddressOf ScriviNomiShortSM, Nothing, False, AddressOf InviaNomiShortSM, "NomiParca.dat", 5051),
            New InvioStruct(1, 11, 5, 0, CInt(Math.Ceiling(Costanti.NMAX_CONN / 8) - 1), AddressOf ScriviNomiShortSM, Nothing, False, AddressOf InviaNomiShortSM, "NomiConn.dat", 5052),
            New InvioStruct(1, 133, 0, 0, 0, AddressOf ScriviCTBus, Nothing, False, AddressOf fmainform.InviaDiallerNP, "Dialler.dat", 1696),
            New InvioStruct(1, 134, 0, 0, 0, AddressOf ScriviCTBusArea, Nothing, False, AddressOf fmainform.InviaDiallerArea, "Dialler.dat", 1696),
            New InvioStruct(&H81, 128, 0, 1, Costanti.NMAX_CANALI - 1, Nothing, Nothing, True, AddressOf Inviacanale, "Canale.dat", 1697),
            New InvioStruct(1, 127, 0, 0, Costanti.NMAX_CONN - 1, Nothing, Nothing, False, AddressOf fmainform.InviaRubricaNP, "Connessione.dat", 1698),
            New InvioStruct(&H81, 119, 17, MAX_EV_PKTS, Costanti.NMAX_CANALI - 1, Nothing, Nothing, True, AddressOf fmainform.InviaEventiUscita, "Canale.dat", 8007),
            New InvioStruct(1, 143, 0, 0, 0, AddressOf ScriviConfModLan, Nothing, False, AddressOf fmainform.InviaConfLAN, "Lan.dat", 9037),
            New InvioStruct(1, 144, 0, 0, 0, AddressOf ScriviCommonConfIFR, Nothing, False, AddressOf CModuloWL.InviaCommonConf, "IFR.dat", 9162),
            New InvioStruct(1, 145, 0, 0, 0, AddressOf ScriviDevNumIFR, Nothing, False, AddressOf CModuloWL.InviaDevNum, "IFR.dat", 9162),
            New InvioStruct(1, 146, 0, 0, 39, AddressOf ScriviDevStructIFR, Nothing, False, AddressOf CModuloWL.InviaDevStruct, "IFR.dat", 9167),
            New InvioStruct(1, 146, 1, 0, 39, AddressOf ScriviDevStructIFR, Nothing, False, AddressOf CModuloWL.InviaDevStruct, "IFR.dat", 9168),
            New InvioStruct(1, 146, 2, 0, 39, AddressOf ScriviDevStructIFR, Nothing, False, AddressOf CModuloWL.InviaDevStruct, "IFR.dat", 9169),
            New InvioStruct(1, 146, 3, 0, 39, AddressOf ScriviDevStructIFR, Nothing, False, AddressOf CModuloWL.InviaDevStruct, "IFR.dat", 9170),
            New InvioStruct(1, 148, 0, 0, 41, AddressOf ScriviModVirtIFR, Nothing, False, AddressOf CModuloWL.InviaVirtMod, "IFR.dat", 9167),
            New InvioStruct(1, 148, 1, 0, 41, AddressOf ScriviModVirtIFR, Nothing, False, AddressOf CModuloWL.InviaVirtMod, "IFR.dat", 9168),
            New InvioStruct(&H81, 147, 0, 39, 39, AddressOf preparaTastiTC, Nothing, True, AddressOf CModuloWL.InviaKeyStruct, "IFR.dat", 9169),
            New InvioStruct(0, 142, 0, 0, 0, AddressOf ScriviEnd, Nothing, False, AddressOf fmainform.Inviachiusura, "Connessione.dat", 1613),
            New InvioStruct(0, 140, 0, 0, 0, Nothing, Nothing, False, AddressOf ScaricaCrcSM, "CRC.dat", 1740)
        }

    ''' <summary>
    ''' GoNext routine of the opcode 12 row. It visits indexes 0, 1, 2, 3 and 10, each selecting a
    ''' module family whose ToBeSent_Modules flag is set; any other index returns False, so
    ''' ProssimoInvio just advances it. For example, if only family 2 is pending, indexes 0 and 1
    ''' return False, index 2 sets InPres.dat and string 1668, and indexes 3 to 9 are skipped on the
    ''' way to 10.
    ''' </summary>
    Private Function GoNext_Moduli(ByVal opcode As Integer, ByVal index As Integer) As Boolean
        Const F4QuickModules As String = "KeybPres.dat"
        Const InsQuickModules As String = "InsPres.dat"
        Const InQuickModules As String = "InPres.dat"
        Const OutQuickModules As String = "OutPres.dat"
        Const MPEQuickModules As String = "MPEPres.dat"
        Dim got As Boolean = False
        Dim ris As Boolean

        ' On the first call of the row, ProssimoInvio passes -1; the module info files are written
        ' once here, and the index is then handled as 0.
        If index = -1 Then CentraleCorrente.ScriviInfoModuli()
        ris = False
        ' These are set on every call, whether or not a family is pending.
        fmainform.Parametro1 = 0
        LenFileAttesa = 10

        Select Case index
            Case -1, 0
                index = 0
                If CentraleCorrente.ToBeSent_Modules(0) Then
                    ICSM.Filename = NEW_DRV_PATH & F4QuickModules
                    got = True
                End If
            Case 1
                If CentraleCorrente.ToBeSent_Modules(1) Then
                    ICSM.Filename = NEW_DRV_PATH & InsQuickModules
                    got = True
                End If
            Case 2
                If CentraleCorrente.ToBeSent_Modules(2) Then
                    ICSM.Filename = NEW_DRV_PATH & InQuickModules
                    got = True
                End If
            Case 3
                If CentraleCorrente.ToBeSent_Modules(3) Then
                    ICSM.Filename = NEW_DRV_PATH & OutQuickModules
                    got = True
                End If
            Case 10
                If CentraleCorrente.ToBeSent_Modules(10) Then
                    ICSM.Filename = NEW_DRV_PATH & MPEQuickModules
                    got = True
                End If
        End Select

        ' The file name set above is left in ICSM.Filename, so InviaParametro sends it instead of
        ' the row's own KeybPres.dat.
        If got Then
            RichiestaDiVerifica = True
            ' String ids 1666 to 1669 follow the family index 0 to 3, and family 10 uses 5067.
            If index <> 10 Then
                ICSM.Res = 1666 + index
            Else
                ICSM.Res = 5067
            End If
            ris = True
        End If
        ' Stores the position for ProssimoInvio, which reloads it after a False result; this also
        ' turns the first call's -1 into 0.
        ICSM.CurrentOp = opcode
        ICSM.IndiceCorrente = index

        Return ris
    End Function

    ''' <summary>
    ''' Iterator with the same contract as GoNext_Moduli. It moves -1, 0, 1 and 2 to the next index,
    ''' jumps from 3 to 10, and returns False at 10; any other index is kept and True is returned.
    ''' </summary>
    Private Function GoNext_Serials(ByVal opcode As Integer, ByVal index As Integer) As Boolean
        Dim ris As Boolean = True
        Select Case index
            Case -1
                index += 1
            Case 0
                index += 1
            Case 1
                index += 1
            Case 2
                index += 1
            Case 3
                index = 10
            Case 10
                ris = False
        End Select
        ICSM.CurrentOp = opcode
        ICSM.IndiceCorrente = index
        Return ris
    End Function

    ''' <summary>
    ''' True in every state except Idle, including Err and Fine, because those states still need one
    ''' more InvioCompletoSM call to run their cleanup.
    ''' </summary>
    Public Function isInvioSMRunning() As Boolean
        Select Case ICSM.Operation
            Case Op.Start, Op.Send, Op.Receive, Op.Wait, Op.Err, Op.Fine
                Return True
            Case Else
                Return False
        End Select
    End Function


    ''' <summary>
    ''' Only arms the machine; the reset and the first search happen on the next InvioCompletoSM
    ''' call.
    ''' </summary>
    Public Sub IniziaInvioCompletoSM()
        ICSM.Operation = Op.Start
    End Sub
    ''' <summary>
    ''' Stops the machine without running the Fine or Err cleanup.
    ''' </summary>
    Public Sub StopInvioSM()
        ICSM.Operation = Op.Idle
    End Sub
    ''' <summary>
    ''' Runs one step of the transfer per call, so the caller must keep calling it while
    ''' isInvioSMRunning is True. The attempt counter is cleared only at Start and after a verified
    ''' reply, so failed sends and missing replies both count towards the limit of five.
    ''' </summary>
    Public Sub InvioCompletoSM()
        Dim Res As Integer

        Select Case ICSM.Operation
            ' Starts at row 0 with the same defaults that ProssimoInvio sets when it enters a new
            ' row; row 0 has Par1 and Par2 equal to 0.
            Case Op.Start
                ICSM.CurrentOp = 0
                ICSM.IndiceCorrente = 0
                ICSM.Par1 = 0
                ICSM.Par2 = 0
                ICSM.CurrentModule = 0
                ICSM.FirstTimePerOpcode = True
                ICSM.ProgressStr = ""
                ' The search may return Aspetta at once if every pending item is skipped and the
                ' CRC row is reached.
                Res = ProssimoInvio(ICSM.CurrentOp, ICSM.IndiceCorrente)
                Select Case Res
                    Case PrInvioEnum.Trovato
                        ICSM.Operation = Op.Send
                    Case PrInvioEnum.Fine
                        ICSM.Operation = Op.Fine
                    Case PrInvioEnum.Aspetta
                        ICSM.Operation = Op.Wait
                End Select
                N_Attempt = 0
            ' A ResCode.Err result leaves the state at Send, so the next call repeats the send,
            ' and each repeat consumes an attempt.
            Case Op.Send
                N_Attempt += 1
                If N_Attempt <= 5 Then
                    Res = InviaParametro(ICSM.CurrentOp, ICSM.IndiceCorrente)
                    Select Case Res
                        Case ResCode.OK
                            ICSM.Operation = Op.Receive
                        Case ResCode.Err
                        ' PreparaPacchetto declined this index, for example a name block starting
                        ' past the module's channel count; the search resumes at the next index
                        ' without waiting for a reply.
                        Case ResCode.GoNext
                            ICSM.IndiceCorrente += 1
                            Res = ProssimoInvio(ICSM.CurrentOp, ICSM.IndiceCorrente)
                            Select Case Res
                                Case PrInvioEnum.Trovato
                                    ICSM.Operation = Op.Send
                                Case PrInvioEnum.Fine
                                    ICSM.Operation = Op.Fine
                                Case PrInvioEnum.Aspetta
                                    ICSM.Operation = Op.Wait
                            End Select
                    End Select
                Else
                    MsgBox("Send Error", MsgBoxStyle.Critical)
                    ICSM.Operation = Op.Err
                End If

            ' A missing reply file (-1) sends the packet again on the next step, within the same
            ' five attempts. A failed read-back check has already set Op.Err, which is kept.
            Case Op.Receive
                Res = VerificaInvio(ICSM.CurrentOp, ICSM.IndiceCorrente)
                Select Case Res
                    Case ResCode.OK
                        N_Attempt = 0
                        ' For SelfIncrement rows the index stays the same, and the next search
                        ' raises ICSM.Par2. For example, channel 4 is verified at Par2 0, and the
                        ' search then retries channel 4 with Par2 1.
                        If Not InvioOps(ICSM.CurrentOp).SelfIncrement Then
                            ICSM.IndiceCorrente += 1
                        Else
                        End If
                        Res = ProssimoInvio(ICSM.CurrentOp, ICSM.IndiceCorrente)
                        Select Case Res
                            Case PrInvioEnum.Trovato
                                ICSM.Operation = Op.Send
                            Case PrInvioEnum.Fine
                                ICSM.Operation = Op.Fine
                            Case PrInvioEnum.Aspetta
                                ICSM.Operation = Op.Wait
                        End Select
                    Case Else
                        If ICSM.Operation <> Op.Err Then
                            ICSM.Operation = Op.Send
                        End If
                End Select
            ' Error cleanup: the panel is flagged for sending again with SetToBeSent(True) instead
            ' of being cleared as in Fine, and the GUI is unlocked and the read-back panel
            ' dropped.
            Case Op.Err
                CentraleCorrente.SetToBeSent(True)
                fmainform.VisualizzaGaugeBar(False)
                AzioneSelezionata = 0
                fmainform.ReqDaEvadereDn = CE64TDriver.CE64TDrv.OpCodeConst.OP_NULLA
                ICSM.Operation = Op.Idle
                BloccaChildForm(True)
                CentraleXVerifica = Nothing
                fmainform.EndSendingConfigurationToDevice()
                CentraleXScarico = CentraleCorrente
                fmainform.ApriScaricato(True)
            ' Polls the CRC row until InfoDaCentrale reports 140; each poll re-runs the search
            ' from the stored position.
            Case Op.Wait
                Res = ProssimoInvio(ICSM.CurrentOp, ICSM.IndiceCorrente)
                Select Case Res
                    Case PrInvioEnum.Trovato
                        ICSM.Operation = Op.Send
                    Case PrInvioEnum.Fine
                        ICSM.Operation = Op.Fine
                    Case PrInvioEnum.Aspetta
                        ICSM.Operation = Op.Wait
                End Select
            ' Normal end: the modified CRC mark and the send flags are cleared, the downloaded
            ' view is opened, and the read-back panel is released.
            Case Op.Fine
                ICSM.Operation = Op.Idle
                fmainform.EndSendingConfigurationToDevice()
                AzioneSelezionata = 0
                CentraleXScarico = CentraleCorrente
                fmainform.ApriScaricato(True)
                CentraleCorrente.ClearCRCModificato()
                SetToBeSend(False)
                fmainform.VisualizzaGaugeBar(False)
                BloccaChildForm(True)
                CentraleXVerifica = Nothing
        End Select
    End Sub
    ''' <summary>
    ''' Receive-step check. It returns -1 until the reply file exists, and then OK unless a
    ''' read-back comparison fails; a failure also sets Op.Err directly. The item's pending flag is
    ''' cleared only when the check passes.
    ''' </summary>
    Private Function VerificaInvio(ByVal Opcode As Integer, ByVal Index As Integer) As Integer
        Dim ris As Integer = -1

        If File.Exists(ICSM.Filename) Then
            ris = ResCode.OK
            ' Selects on the row's protocol opcode; opcodes not listed accept any reply that
            ' exists.
            Select Case InvioOps(Opcode).opcode
                Case 141
                    CentraleCorrente.LeggiVersioneFirmwareNP(ICSM.Filename, 0, 0, 0)
                    frmMain.ReqDaEvadereUp = CE64TDriver.CE64TDrv.OpCodeConst.OP_NULLA
                ' The 4096 rows read module presence: Par1 10 checks external modules and Par1 1
                ' checks Inseritori, each against CentraleXVerifica filled by
                ' PreparaLetturaModuliStruct.
                Case 4096
                    Select Case InvioOps(Opcode).Par1
                        Case 10
                            Select Case VerificaMPEPresenti(ICSM.Filename)
                                Case MPEERROR.Presenza
                                    MsgBox(GetLocaleString(IDLingua, "str" & CStr(9171)) & vbCrLf & GetLocaleString(IDLingua, "str" & CStr(9172)), MsgBoxStyle.OkOnly, My.Application.Info.Title)
                                    ris = ResCode.Err
                                    ICSM.Operation = Op.Err
                                Case MPEERROR.Escluso
                                    MsgBox(GetLocaleString(IDLingua, "str" & CStr(9171)) & vbCrLf & GetLocaleString(IDLingua, "str" & CStr(9173)), MsgBoxStyle.OkOnly, My.Application.Info.Title)
                                    ris = ResCode.Err
                                    ICSM.Operation = Op.Err
                            End Select
                        Case 1
                            Select Case VerificaCHBPresenti(ICSM.Filename)
                                Case CHBERROR.Presenza
                                    MsgBox(GetLocaleString(IDLingua, "str" & CStr(9181)) & vbCrLf & GetLocaleString(IDLingua, "str" & CStr(9172)), MsgBoxStyle.OkOnly, My.Application.Info.Title)
                                    ris = ResCode.Err
                                    ICSM.Operation = Op.Err
                                Case CHBERROR.Escluso
                                    MsgBox(GetLocaleString(IDLingua, "str" & CStr(9181)) & vbCrLf & GetLocaleString(IDLingua, "str" & CStr(9173)), MsgBoxStyle.OkOnly, My.Application.Info.Title)
                                    ris = ResCode.Err
                                    ICSM.Operation = Op.Err
                            End Select
                    End Select
                ' The 4097 row repeats per module; a type that differs from the configuration
                ' stops the transfer unless VerificaMPETipo accepts it.
                Case 4097
                    If (VerificaMPETipo(ICSM.Filename, ICSM.CurrentModule) = False) Then
                        MsgBox(GetLocaleString(IDLingua, "str" & CStr(9171)) & vbCrLf & GetLocaleString(IDLingua, "str" & CStr(9172)), MsgBoxStyle.OkOnly, My.Application.Info.Title)
                        ris = ResCode.Err
                        ICSM.Operation = Op.Err
                    End If

                Case 144
                    ' Two rows carry opcode 144. Only the read-back row, which has no
                    ' PreparaPacchetto, compares the wireless module model; the configuration row
                    ' accepts its reply.
                    If IsNothing(InvioOps(ICSM.CurrentOp).PreparaPacchetto) Then
                        If (VerificaWLTipo(ICSM.Filename, ICSM.CurrentModule) = False) Then
                            MsgBox(GetLocaleString(IDLingua, "str" & CStr(9171)) & vbCrLf & GetLocaleString(IDLingua, "str" & CStr(9172)), MsgBoxStyle.OkOnly, My.Application.Info.Title)
                            ris = ResCode.Err
                            ICSM.Operation = Op.Err
                        End If
                    End If

                ' Reads the CRC from the reply into the panel, dumps it, and clears the pending
                ' upload request.
                Case 140 'OP_EX_TEMPO_REQCRC
                    CentraleCorrente.LeggiCRC_B(ICSM.Filename, 0, 0, 0)
                    DumpCRC(CentraleCorrente.CodiceCRC)
                    frmMain.ReqDaEvadereUp = CE64TDriver.CE64TDrv.OpCodeConst.OP_NULLA

                Case 142 'OP_EX_FINE

                Case 143
            End Select
            ' An item that failed a check keeps its pending flag, so it stays flagged after the
            ' error cleanup.
            If (ICSM.Operation <> Op.Err) Then
                CancellaToBeSend(Opcode, Index)
            End If
        End If
        Return ris
    End Function

    ''' <summary>
    ''' Finds the next item to send, starting at row Opcode (a position in InvioOps) and item Index.
    ''' Each pass tests the current position; if nothing is pending, it advances Par2, then the
    ''' index, then the module, and then the row. It returns Trovato with the position stored in
    ''' ICSM, Aspetta when the CRC row must wait, or Fine past the last row.
    ''' </summary>
    Private Function ProssimoInvio(ByVal Opcode As Integer, ByVal Index As Integer) As Integer
        Dim SendIt As Boolean = False
        Dim InvioTrovato As Boolean = False
        Dim IncrPar2 As Boolean = False
        Dim xtemp As CModuloEsterno
        Dim EndOfLoop As Boolean


        ' Runs until a packet is found, the CRC row must wait, or a Return leaves from inside.
        While Not SendIt And Not InvioTrovato
            ' Cleared on each pass so a path or string set while testing a skipped item never
            ' reaches the packet that is actually sent.
            ICSM.Filename = ""
            ICSM.Res = 0
            IncrPar2 = False
            ' DestModule low bits 0 mean default address 30 for every item. Per-module cases below
            ' overwrite IndirizzoModulo with the module's Numero.
            With InvioOps(Opcode)
                ' pone l'indirizzo di default
                If (.DestModule And AUTOINCR_PAR2_MASK) = 0 Then
                    fmainform.IndirizzoModulo = 30
                End If
                ' For example, the supertasti row enters with ICSM.Par2 = -1, and the first pass
                ' makes it 0. Each later search on the same keyboard adds 1 until Par2 equals
                ' NMAX_SUPERTASTI-1. The following pass sets IncrPar2, which skips the test and
                ' lets the index advance.
                If (.DestModule And AUTOINCR_PAR2) = AUTOINCR_PAR2 Then
                    If ICSM.Par2 < .Par2 Then
                        ICSM.Par2 += 1
                    Else
                        IncrPar2 = True
                    End If
                End If
                ' An index past max skips all testing and falls through to the row-advance code
                ' below.
                If Index <= .max Then
                    If Not IsNothing(.GoNext) Then
                        ' A row with an iterator starts it at -1 on entry, which lets
                        ' GoNext_Moduli write its files before the first test.
                        If ICSM.FirstTimePerOpcode Then
                            Index = -1
                            ICSM.FirstTimePerOpcode = False
                        End If
                        ' On True the iterator has already stored CurrentOp and IndiceCorrente, so
                        ' the assignments at the end of this function are not needed.
                        If .GoNext(Opcode, Index) Then
                            Return PrInvioEnum.Trovato
                        End If
                        ' Reloads the position the iterator stored, so a -1 that became 0
                        ' continues from 0.
                        Opcode = ICSM.CurrentOp
                        Index = ICSM.IndiceCorrente
                    Else
                        ' Default progress text is the one-based index; single-packet rows blank
                        ' it below.
                        ICSM.ProgressStr = CStr(Index + 1)
                        ' With IncrPar2 set, every Par2 value of this index has been tried, so no
                        ' case is evaluated and the index advances.
                        If Not IncrPar2 Then
                            Select Case .opcode
                                Case 141
                                    SendIt = True
                                    ICSM.ProgressStr = ""
                                Case 4096
                                    SendIt = True
                                    ICSM.ProgressStr = ""
                                Case 4097
                                    ' Presence comes from the read-back panel, not from the
                                    ' configuration: only a module the panel reports present and
                                    ' not excluded is queried, at its own address.
                                    xtemp = CentraleXVerifica.GetMPE(ICSM.CurrentModule)
                                    If xtemp IsNot Nothing Then
                                        If (xtemp.Presente And Not xtemp.Escluso) Then
                                            SendIt = True
                                            fmainform.IndirizzoModulo = xtemp.Numero
                                        End If
                                    End If
                                    ICSM.ProgressStr = ""

                                Case 113
                                    ' A single flag covers the whole line status packet.
                                    If (CentraleCorrente.ToBeSent_StatoLinee) Then
                                        SendIt = True
                                    End If
                                    ICSM.ProgressStr = ""

                                Case 137
                                    If (CentraleCorrente.ToBeSent_Tags) Then
                                        SendIt = True
                                    End If
                                    ICSM.ProgressStr = ""

                                Case 116
                                    Dim xarea As CArea
                                    Try
                                        ' Areas are keyed one-based: index 0 looks up "A01". A
                                        ' missing key is caught and treated as nothing to send.
                                        xarea = CType(CentraleCorrente.Aree.Item("A" & Format(Index + 1, "00")), CArea)
                                    Catch ex As Exception
                                        xarea = Nothing
                                    End Try
                                    If Not (IsNothing(xarea)) Then
                                        If (xarea.ToBeSend) Then
                                            SendIt = True
                                        End If
                                    End If
                                    xarea = Nothing
                                    ICSM.ProgressStr = ""

                                Case 120
                                    Dim xpar As CPartizione
                                    Try
                                        ' Partitions are keyed one-based ("P01" for index 0).
                                        xpar = CType(CentraleCorrente.Partizioni.Item("P" & Format(Index + 1, "00")), CPartizione)
                                    Catch ex As Exception
                                        xpar = Nothing
                                    End Try
                                    If Not (IsNothing(xpar)) Then
                                        If (xpar.ToBeSend) Then
                                            SendIt = True
                                            ' LenFileAttesa is set per packet family: 10 for
                                            ' modules, 12 for partitions, 8 for keyboards, 11 for
                                            ' I/O modules and 131 for name blocks.
                                            LenFileAttesa = 12
                                        End If
                                    End If
                                    xpar = Nothing

                                Case 125
                                    Dim xtastiera As CTastiera
                                    Try
                                        ' Keyboards are keyed zero-based here and in the opcode
                                        ' 124 case: index 0 looks up "T00"; Math.Floor leaves the
                                        ' integer index unchanged.
                                        xtastiera = CType(CentraleCorrente.Tastiere.Item("T" & Format(Math.Floor(Index), "00")), CTastiera)
                                    Catch ex As Exception
                                        xtastiera = Nothing
                                    End Try
                                    If Not (IsNothing(xtastiera)) Then
                                        If (xtastiera.ToBeSend) Then
                                            SendIt = True
                                        End If
                                    End If
                                    xtastiera = Nothing

                                Case 124
                                    Dim xtastiera As CTastiera
                                    Try
                                        xtastiera = CType(CentraleCorrente.Tastiere.Item("T" & Format(Index, "00")), CTastiera)
                                    Catch ex As Exception
                                        xtastiera = Nothing
                                    End Try
                                    If Not (IsNothing(xtastiera)) Then
                                        If (xtastiera.ToBeSend) Then
                                            SendIt = True
                                            LenFileAttesa = 8
                                        End If
                                    End If
                                    xtastiera = Nothing

                                Case 13
                                    Dim xmpe As Boolean = False
                                    ' Par1 2 reads ModuliInput ("I00" onward), and Par1 3 reads
                                    ' ModuliOutput ("O00" onward).
                                    If .Par1 = 2 Then
                                        Dim xtmp As CModuloInOut
                                        Try
                                            xtmp = CType(CentraleCorrente.ModuliInput.Item("I" & Format(Index, "00")), CModuloInOut)
                                        Catch ex As Exception
                                            xtmp = Nothing
                                        End Try
                                        If Not (IsNothing(xtmp)) Then xmpe = xtmp.ToBeSend
                                        xtmp = Nothing
                                    End If
                                    If .Par1 = 3 Then
                                        Dim xtmp As CModuloInOut
                                        Try
                                            xtmp = CType(CentraleCorrente.ModuliOutput.Item("O" & Format(Index, "00")), CModuloInOut)
                                        Catch ex As Exception
                                            xtmp = Nothing
                                        End Try
                                        If Not (IsNothing(xtmp)) Then xmpe = xtmp.ToBeSend
                                        xtmp = Nothing
                                    End If
                                    If xmpe Then
                                        SendIt = True
                                        ' The I/O rows have no PreparaPacchetto, so the packet
                                        ' file is written here, before InviaParametro sends it.
                                        CentraleCorrente.ScriviModuliIO(Index, .Par1)
                                        LenFileAttesa = 11

                                    End If

                                Case 11
                                    ' Name rows start at address 30; categories 4 and 5 switch to
                                    ' the module's address, which ScriviNomiShortSM then uses to
                                    ' find the module again.
                                    fmainform.IndirizzoModulo = 30
                                    ICSM.ProgressStr = ""
                                    Select Case .Par1
                                        Case 9
                                            SendIt = CentraleCorrente.ToBeSent_Nomi(9)
                                        Case 0, 1, 2, 7, 8, 10, 16, 17
                                            SendIt = CentraleCorrente.ToBeSent_Nomi(.Par1)
                                        Case 18
                                            ' Category 18 is sent only when bit 0 of SchedaRTC is
                                            ' set; with the bit clear, this index is skipped even
                                            ' if the flag is set.
                                            If ((CentraleCorrente.SchedaRTC And 1) = 1) Then
                                                SendIt = CentraleCorrente.ToBeSent_Nomi(18)
                                            End If
                                        Case 4, 5
                                            ' Channel (4) and connection (5) names belong to
                                            ' combinator modules, so these rows loop over modules
                                            ' and use the module's own TobeSent_Nomi flags.
                                            Dim md As CModuloEsterno = CentraleCorrente.GetMPE(ICSM.CurrentModule)
                                            If md IsNot Nothing Then
                                                If ((md.Presente) And (md.IsCombinatore())) Then
                                                    If CType(md, CCTBUS).TobeSent_Nomi(.Par1) = True Then
                                                        fmainform.IndirizzoModulo = md.Numero
                                                        SendIt = True
                                                        ICSM.ProgressStr = md.Nome
                                                    End If
                                                End If
                                            End If
                                    End Select

                                Case 117
                                    Dim xconf As CLinea
                                    Try
                                        ' Lines are keyed one-based ("L01" for index 0).
                                        xconf = CType(CentraleCorrente.Linee.Item("L" & Format(Index + 1, "00")), CLinea)
                                    Catch ex As Exception
                                        xconf = Nothing
                                    End Try
                                    If Not (xconf Is Nothing) AndAlso xconf.ToBeSend = True Then
                                        SendIt = True
                                    End If
                                    xconf = Nothing

                                Case 118
                                    Dim xconf As CUscita
                                    Try
                                        ' Indexes below NMAX_USCITE are outputs; higher indexes
                                        ' are keyboard LEDs, numbered after the outputs.
                                        xconf = CType(CentraleCorrente.Uscite.Item("U" & Format(Index + 1, "00")), CUscita)
                                    Catch ex As Exception
                                        xconf = Nothing
                                    End Try
                                    If Not (xconf Is Nothing) Then
                                        If xconf.ToBeSend = True Then
                                            If Index < Costanti.NMAX_USCITE Then
                                                ICSM.Res = 1691
                                            Else
                                                ICSM.Res = 1687
                                                ' One-based keyboard number of an LED index. For
                                                ' example, with 8 LEDs per keyboard, index
                                                ' NMAX_USCITE + 10 gives Truncate(10 / 8) + 1 = 2.
                                                ICSM.ProgressStr = (Math.Truncate((Index - Costanti.NMAX_USCITE) / Costanti.NMAX_LED_TASTIERE) + 1).ToString("0")
                                            End If
                                            SendIt = True
                                        End If

                                    End If
                                    xconf = Nothing


                                Case 119 'us_485
                                    ' Only the low nibble selects the target: row Par1 0 gives
                                    ' outputs, and row Par1 17 (&H11) gives 1, channels of
                                    ' combinator modules.
                                    Select Case .Par1 And &HF
                                        Case 0 '     Uscita verso internet
                                            Dim xconf As CUscita
                                            Try
                                                xconf = CType(CentraleCorrente.Uscite("U" & Format(Index + 1, "00")), CUscita)
                                            Catch ex As Exception
                                                xconf = Nothing
                                            End Try
                                            If Not (xconf Is Nothing) Then
                                                ' An output is tested while it or its event group
                                                ' ICSM.Par2 is flagged. Events are written only at
                                                ' Par2 0 or for a flagged group, and the packet
                                                ' exists only if ScriviEventiUscita returns True.
                                                If xconf.ToBeSend = True Or xconf.IsEventGroupToBeSent(ICSM.Par2) = True Then
                                                    If Index < Costanti.NMAX_USCITE Then
                                                        ICSM.Res = 1691
                                                    Else
                                                        ICSM.Res = 8006
                                                    End If

                                                    If (ICSM.Par2 = 0 Or (xconf.IsEventGroupToBeSent(ICSM.Par2) = True)) Then
                                                        If CentraleCorrente.ScriviEventiUscita(ICSM.Par1, Index, ICSM.Par2, xconf.MaxOutputEv, fmainform.IndirizzoModulo) = True Then SendIt = True
                                                    End If
                                                End If
                                                xconf = Nothing
                                            End If

                                        Case 1    ' uscita verso 485
                                            Dim xmpe As CModuloEsterno = CentraleCorrente.GetMPE(ICSM.CurrentModule)
                                            If xmpe IsNot Nothing Then
                                                If ((xmpe.Presente) And (xmpe.IsCombinatore())) Then
                                                    If Index < CType(xmpe, CCTBUS).NMAX_CANALI Then
                                                        Dim xconf As CCanale
                                                        Try
                                                            xconf = CType(CentraleCorrente(ICSM.CurrentModule)("N" & (Index + 1).ToString("00")), CCanale)
                                                        Catch ex As Exception
                                                            xconf = Nothing
                                                        End Try
                                                        If xconf IsNot Nothing Then
                                                            ' Channels qualify only for a flagged event group, a
                                                            ' nonzero first element and Tipo 1 or 2; these are
                                                            ' the channels that the opcode 128 step in
                                                            ' CancellaToBeSend leaves flagged.
                                                            If xconf.IsEventGroupToBeSent(ICSM.Par2) = True And xconf(0) > 0 And (xconf.Tipo = 1 Or xconf.Tipo = 2) Then
                                                                fmainform.IndirizzoModulo = xmpe.Numero
                                                                If CentraleCorrente.ScriviEventiUscita(ICSM.Par1, Index, ICSM.Par2, xconf.MaxChannelEv, fmainform.IndirizzoModulo) = True Then
                                                                    SendIt = True
                                                                    ICSM.ProgressStr = CStr(Index + 1) & " " & xmpe.Nome

                                                                End If

                                                            End If
                                                            xconf = Nothing
                                                        End If
                                                    End If
                                                End If
                                            End If
                                            xmpe = Nothing
                                    End Select


                                Case 121
                                    Dim xconf As CUtente
                                    Try
                                        If Index < Costanti.NMAX_UTENTI Then
                                            ' Indexes 0 to NMAX_UTENTI-1 are regular users ("XU01"
                                            ' onward). Index NMAX_UTENTI is "XM1" and
                                            ' NMAX_UTENTI+1 is "XTI", which is why the row's max
                                            ' is NMAX_UTENTI + 1.
                                            xconf = CType(CentraleCorrente.Utenti.Item("XU" & Format(Index + 1, "00")), CUtente)
                                            ICSM.Res = 1692
                                        ElseIf Index = Costanti.NMAX_UTENTI Then
                                            xconf = CType(CentraleCorrente.Utenti.Item("XM" & Format(1, "0")), CUtente)
                                            ICSM.Res = 1942
                                            ICSM.ProgressStr = ""
                                        Else
                                            xconf = CType(CentraleCorrente.Utenti.Item("XTI"), CUtente)
                                            ICSM.Res = 1944
                                            ICSM.ProgressStr = ""
                                        End If
                                    Catch ex As Exception
                                        xconf = Nothing
                                    End Try
                                    If Not (xconf Is Nothing) Then
                                        If xconf.ToBeSend = True Then
                                            SendIt = True
                                        End If
                                        xconf = Nothing

                                    End If

                                Case 122
                                    SendIt = CentraleCorrente.ToBeSend
                                    ICSM.ProgressStr = ""

                                Case 6
                                    ' A single flag covers the whole time-programmer packet.
                                    SendIt = CentraleCorrente.ProgrammatoreOrario.ToBeSend
                                    ICSM.ProgressStr = ""

                                Case 8
                                    ' Holidays are sent only when bit 0 of SchedaRTC is set, like
                                    ' name category 18.
                                    If (CentraleCorrente.ToBeSent_Festivita) And ((CentraleCorrente.SchedaRTC And 1) = 1) Then
                                        SendIt = True
                                        ICSM.ProgressStr = ""
                                    End If

                                Case 139
                                    ' Actions go in blocks of 20; for example, index 2 checks
                                    ' "Z141" through "Z160". The first flagged action in a block
                                    ' writes the whole block through ScriviAzioneNP.
                                    For n = 1 To 20
                                        Dim xconf As CAzione
                                        xconf = CType(CentraleCorrente.Azioni.Item("Z" & Format(1, "0") & Format(Index * 20 + n, "00")), CAzione)
                                        If xconf IsNot Nothing AndAlso xconf.ToBeSend = True Then
                                            SendIt = True
                                            ICSM.ProgressStr = ""
                                            Exit For
                                        End If

                                    Next
                                    If (SendIt) Then CentraleCorrente.ScriviAzioneNP(0, Index)

                                Case 133, 134
                                    ' Both dialler rows send for every present combinator module
                                    ' that has a Dialler object; no pending flag is tested.
                                    Dim xmpe As CModuloEsterno = CentraleCorrente.GetMPE(ICSM.CurrentModule)
                                    If xmpe IsNot Nothing Then
                                        If ((xmpe.Presente) And (xmpe.IsCombinatore())) Then
                                            Dim dial As CDialler
                                            dial = CType(xmpe, CCTBUS).Dialler
                                            If dial IsNot Nothing Then
                                                SendIt = True
                                                fmainform.IndirizzoModulo = xmpe.Numero
                                                ICSM.ProgressStr = xmpe.Nome
                                                dial = Nothing
                                            End If

                                        End If
                                        xmpe = Nothing
                                    End If

                                Case 128
                                    ' Channels are keyed one-based ("N01"), and only indexes below
                                    ' the module's own NMAX_CANALI are tested, although the row
                                    ' runs to the global maximum.
                                    Dim xmpe As CModuloEsterno = CentraleCorrente.GetMPE(ICSM.CurrentModule)
                                    If xmpe IsNot Nothing Then
                                        If ((xmpe.Presente) And (xmpe.IsCombinatore())) Then
                                            If Index < CType(xmpe, CCTBUS).NMAX_CANALI Then
                                                Dim xconf As CCanale
                                                xconf = CType(CType(xmpe, CCTBUS).Canali("N" & (Index + 1).ToString("00")), CCanale)
                                                If xconf IsNot Nothing Then
                                                    SendIt = True
                                                    If SendIt Then
                                                        ' Type 0 channels are sent at both Par2 0 and 1,
                                                        ' while other types only at Par2 0. ICSM.Par1 takes
                                                        ' the channel type, which Inviacanale uses to choose
                                                        ' the sender.
                                                        If ICSM.Par2 = 0 Or xconf.Tipo = 0 Then
                                                            ICSM.Par1 = xconf.Tipo
                                                            fmainform.IndirizzoModulo = xmpe.Numero
                                                            CentraleCorrente.ScriviCanaleNP(Index, xmpe.Numero, ICSM.Par2)
                                                            ICSM.ProgressStr = CStr(Index + 1) & " " & xmpe.Nome
                                                        Else SendIt = False
                                                        End If

                                                    End If
                                                    xconf = Nothing
                                                End If
                                            End If
                                        End If
                                        xmpe = Nothing
                                    End If

                                Case 127
                                    Dim xmpe As CModuloEsterno = CentraleCorrente.GetMPE(ICSM.CurrentModule)
                                    If Not xmpe Is Nothing Then
                                        If ((xmpe.Presente) And (xmpe.IsCombinatore())) Then
                                            If Index < CType(xmpe, CCTBUS).NMAX_CONN Then
                                                Dim xconf As CConnessione
                                                ' Every existing connection of a combinator module
                                                ' is rewritten, whatever its pending flag.
                                                xconf = CType(CType(xmpe, CCTBUS).Connessioni("R" & (Index + 1).ToString("00")), CConnessione)
                                                If xconf IsNot Nothing Then
                                                    SendIt = True
                                                    ICSM.ProgressStr = CStr(Index + 1) & " " & xmpe.Nome
                                                    fmainform.IndirizzoModulo = xmpe.Numero
                                                    CentraleCorrente.ScriviConnessioneNP(Index, xmpe.Numero)
                                                    xconf = Nothing
                                                End If
                                            End If
                                        End If
                                        xmpe = Nothing
                                    End If

                                Case 143
                                    Dim xmpe As CModuloEsterno = CentraleCorrente.GetMPE(ICSM.CurrentModule)
                                    If Not xmpe Is Nothing Then
                                        ' Opcode 143 applies to modules of Tipo 3, and opcodes 144
                                        ' to 148 to Tipo 2, which the later casts handle as
                                        ' CModuloWL.
                                        If xmpe.Presente = True And xmpe.Tipo = 3 Then
                                            SendIt = xmpe.ToBeSent
                                            ICSM.ProgressStr = xmpe.Nome
                                            fmainform.IndirizzoModulo = xmpe.Numero
                                        End If
                                        xmpe = Nothing
                                    End If

                                Case 144
                                    Dim xmpe As CModuloEsterno = CentraleCorrente.GetMPE(ICSM.CurrentModule)
                                    If Not xmpe Is Nothing Then
                                        If xmpe.Presente = True And xmpe.Tipo = 2 Then
                                            SendIt = xmpe.ToBeSent
                                            ICSM.ProgressStr = xmpe.Nome
                                            fmainform.IndirizzoModulo = xmpe.Numero
                                        End If
                                        xmpe = Nothing
                                    End If

                                Case 145
                                    Dim xmpe As CModuloEsterno = CentraleCorrente.GetMPE(ICSM.CurrentModule)
                                    If Not xmpe Is Nothing Then
                                        If xmpe.Presente = True And xmpe.Tipo = 2 Then
                                            SendIt = xmpe.ToBeSent
                                            ICSM.ProgressStr = xmpe.Nome
                                            fmainform.IndirizzoModulo = xmpe.Numero
                                        End If
                                        xmpe = Nothing
                                    End If

                                Case 146
                                    Dim xmpe As CModuloEsterno = CentraleCorrente.GetMPE(ICSM.CurrentModule)
                                    If Not xmpe Is Nothing Then
                                        If xmpe.Presente = True And xmpe.Tipo = 2 Then
                                            SendIt = False
                                            ICSM.ProgressStr = xmpe.Nome
                                            fmainform.IndirizzoModulo = xmpe.Numero
                                            ' Par1 picks the device family; each family is bounded
                                            ' by the module's own count (sensors, outputs, remote
                                            ' controls, keyboards) within the row's fixed 0 to 39
                                            ' range.
                                            Select Case .Par1
                                                Case 0
                                                    If Index < CType(xmpe, CModuloWL).NumeroSensori Then
                                                        Dim xwldev As CWLDevice = CType(xmpe, CModuloWL).GetDevice(.Par1, Index)
                                                        If xwldev IsNot Nothing Then
                                                            SendIt = xwldev.ToBeSent
                                                            xwldev = Nothing
                                                        End If
                                                    End If
                                                Case 1
                                                    If Index < CType(xmpe, CModuloWL).NumeroUscite Then
                                                        Dim xwldev As CWLDevice = CType(xmpe, CModuloWL).GetDevice(.Par1, Index)
                                                        If xwldev IsNot Nothing Then
                                                            SendIt = xwldev.ToBeSent
                                                            xwldev = Nothing
                                                        End If
                                                    End If

                                                Case 2
                                                    If Index < CType(xmpe, CModuloWL).NumeroTelecomandi Then
                                                        Dim xwldev As CWLDevice = CType(xmpe, CModuloWL).GetDevice(.Par1, Index)
                                                        If xwldev IsNot Nothing Then
                                                            SendIt = xwldev.ToBeSent
                                                            xwldev = Nothing
                                                        End If
                                                    End If

                                                Case 3
                                                    If Index < CType(xmpe, CModuloWL).NumeroTastiere Then
                                                        Dim xwldev As CWLDevice = CType(xmpe, CModuloWL).GetDevice(.Par1, Index)
                                                        If xwldev IsNot Nothing Then
                                                            SendIt = xwldev.ToBeSent
                                                            xwldev = Nothing
                                                        End If
                                                    End If

                                            End Select
                                        End If
                                        xmpe = Nothing
                                    End If

                                Case 147
                                    Dim xmpe As CModuloEsterno = CentraleCorrente.GetMPE(ICSM.CurrentModule)
                                    If Not xmpe Is Nothing Then
                                        If xmpe.Presente = True And xmpe.Tipo = 2 Then
                                            If xmpe.ToBeSent Then
                                                ' Devices are keyed one-based ("t01"). ICSM.Par2 is
                                                ' the key number, and keys are sent only below
                                                ' NumeroTasti and only for a device marked Definito.
                                                Dim xwldev As CWLDevice = CType(xmpe, CModuloWL).GetDevice("t" & (Index + 1).ToString("00"))
                                                If xwldev IsNot Nothing Then
                                                    If ICSM.Par2 < xwldev.NumeroTasti Then
                                                        SendIt = xwldev.Definito
                                                        ICSM.ProgressStr = xmpe.Nome
                                                        fmainform.IndirizzoModulo = xmpe.Numero
                                                    End If
                                                    xwldev = Nothing
                                                End If
                                            End If
                                        End If
                                        xmpe = Nothing
                                    End If

                                Case 148
                                    Dim xmpe As CModuloEsterno = CentraleCorrente.GetMPE(ICSM.CurrentModule)
                                    If Not xmpe Is Nothing Then
                                        If xmpe.Presente = True And xmpe.Tipo = 2 Then
                                            SendIt = False
                                            ICSM.ProgressStr = xmpe.Nome
                                            fmainform.IndirizzoModulo = xmpe.Numero
                                            Select Case .Par1
                                                Case 0
                                                    ' Virtual modules: family 0 has indexes 0 to 5 and
                                                    ' family 1 only index 0, although the rows allow up
                                                    ' to 41.
                                                    If Index < 6 Then
                                                        Dim xwlvirt As CModuloVirtuale = CType(xmpe, CModuloWL)(.Par1, Index)
                                                        If xwlvirt IsNot Nothing Then
                                                            SendIt = xwlvirt.ToBeSent
                                                            xwlvirt = Nothing
                                                        End If
                                                    End If
                                                Case 1
                                                    If Index < 1 Then
                                                        Dim xwlvirt As CModuloVirtuale = CType(xmpe, CModuloWL)(.Par1, Index)
                                                        If xwlvirt IsNot Nothing Then
                                                            SendIt = xwlvirt.ToBeSent
                                                            xwlvirt = Nothing
                                                        End If
                                                    End If
                                            End Select
                                        End If
                                        xmpe = Nothing
                                    End If

                                Case 142
                                    ' The closing packet is always sent.
                                    SendIt = True
                                    ICSM.ProgressStr = ""

                                Case 140
                                    ' The CRC request waits until InfoDaCentrale reports 140.
                                    ' Until then the search stops with Aspetta without advancing,
                                    ' and the Wait state polls again.
                                    If fmainform.InfoDaCentrale = 140 Then
                                        fmainform.InfoDaCentrale = 0
                                        SendIt = True
                                    Else
                                        InvioTrovato = True
                                    End If
                                    ICSM.ProgressStr = ""

                                Case Else
                                    SendIt = False
                            End Select
                        End If
                    End If
                End If
                ' Nothing to send at this position: move on, and loop to test the new position.
                If Not SendIt And Not InvioTrovato Then
                    ICSM.ProgressStr = ""
                    ' Still inside the row, so the next index is tried, with Par2 reset to -1 so
                    ' that the next pass raises it to 0.
                    If Index < .max Then       ' controlla se deve incrementare il ModuleNumber
                        ICSM.FirstTimePerOpcode = False
                        ' Every SelfIncrement row in the table has no GoNext routine, so this
                        ' condition holds for every table row.
                        If Not .SelfIncrement Or (.SelfIncrement And IsNothing(.GoNext)) Then
                            Index += 1
                            If ((.DestModule And AUTOINCR_PAR2) = AUTOINCR_PAR2) Then ICSM.Par2 = -1
                        End If
                    Else            ' se e' l' ultimo indice del parametro, controlla l' incremento del numero del modulo
                        ' Last index of the row: per-module rows restart at index 0 for the next
                        ' module number; otherwise the search moves to the next row.
                        EndOfLoop = True
                        ' For example, DestModule &H81 And &H7F gives 1, so the 128 channel row
                        ' runs once per module number from 0 to NMAX_MPE-1.
                        If (.DestModule And AUTOINCR_PAR2_MASK) = 1 Then
                            If ICSM.CurrentModule < Costanti.NMAX_MPE - 1 Then
                                ICSM.CurrentModule += 1
                                Index = 0
                                If ((.DestModule And AUTOINCR_PAR2) = AUTOINCR_PAR2) Then ICSM.Par2 = -1
                                EndOfLoop = False
                            End If
                        End If

                        ' pone l'indirizzo di default
                        If (.DestModule And AUTOINCR_PAR2_MASK) = 0 Then fmainform.IndirizzoModulo = 30

                        ' va allo step successivo della sequenza opcode. Valuta anche i par1=0 par1 non ausati
                        If EndOfLoop Then
                            ' Enters the next row with its own Par1, Par2 at -1 or the row's
                            ' value, module 0 and a fresh first-call mark. Rows with a negative
                            ' max are skipped, and running past the last row ends the transfer at
                            ' once.
                            Do
                                Opcode += 1
                                Index = 0
                                If Opcode = InvioOps.Length Then
                                    Return PrInvioEnum.Fine
                                End If
                                ICSM.Par1 = InvioOps(Opcode).Par1
                                If (InvioOps(Opcode).DestModule And AUTOINCR_PAR2) = AUTOINCR_PAR2 Then
                                    ICSM.Par2 = -1
                                Else
                                    ICSM.Par2 = InvioOps(Opcode).Par2
                                End If

                                ICSM.CurrentModule = 0
                                ICSM.FirstTimePerOpcode = True
                                fmainform.IndirizzoModulo = 30
                            Loop Until InvioOps(Opcode).max >= 0
                        End If
                    End If
                End If
            End With
        End While
        ' Stores the position that was found, which the Send and Receive steps then use.
        ICSM.CurrentOp = Opcode
        ICSM.IndiceCorrente = Index
        If InvioTrovato Then
            Return PrInvioEnum.Aspetta
        End If
        If SendIt Then
            Return PrInvioEnum.Trovato
        End If
        Return PrInvioEnum.Fine
    End Function

    ''' <summary>
    ''' Clears the pending flag of the item just verified, so a later transfer or search does not
    ''' send it again. Several families clear only on their last packet: Par2 at the row's limit,
    ''' index at max, or a channel with nothing left to send.
    ''' </summary>
    Private Sub CancellaToBeSend(ByVal opcode As Integer, ByVal index As Integer)
        With InvioOps(opcode)
            Select Case .opcode
                Case 113
                    CentraleCorrente.ToBeSent_StatoLinee = False
                ' Index here is the family chosen by GoNext_Moduli (0 to 3 or 10).
                Case 12
                    CentraleCorrente.ToBeSent_Modules(index) = False
                Case 137
                    ' One flag covers all four tag packets (0 to 3), so it is cleared only after
                    ' the last one.
                    If index = .max Then
                        CentraleCorrente.ToBeSent_Tags = False
                    End If
                Case 116
                    Dim xarea As CArea
                    xarea = CType(CentraleCorrente.Aree.Item("A" & Format(index + 1, "00")), CArea)
                    If Not (IsNothing(xarea)) Then xarea.ToBeSend = False
                    xarea = Nothing
                Case 120
                    Dim xpar As CPartizione
                    xpar = CType(CentraleCorrente.Partizioni.Item("P" & Format(index + 1, "00")), CPartizione)
                    If Not (IsNothing(xpar)) Then xpar.ToBeSend = False
                    xpar = Nothing
                Case 125
                    ' The keyboard flag is cleared only after its last supertasto. Opcode 124
                    ' leaves it set, so that this later row still finds the keyboard flagged and
                    ' sends its supertasti.
                    If ICSM.Par2 = .Par2 Then
                        Dim xtastiera As CTastiera
                        xtastiera = CType(CentraleCorrente.Tastiere.Item("T" & Format(index, "00")), CTastiera)
                        If Not (IsNothing(xtastiera)) Then xtastiera.ToBeSend = False
                        xtastiera = Nothing
                    End If

                Case 13
                    Dim xmpe
                    ' Any row Par1 other than 2 clears an output module ("O" key).
                    If .Par1 = 2 Then
                        xmpe = CentraleCorrente.ModuliInput.Item("I" & Format(index, "00"))
                    Else
                        xmpe = CentraleCorrente.ModuliOutput.Item("O" & Format(index, "00"))
                    End If
                    If Not IsNothing(xmpe) Then xmpe.ToBeSend = False
                    xmpe = Nothing

                Case 11
                    ' A name category flag covers all its blocks, so it is cleared only after the
                    ' block at max.
                    If index = .max Then
                        Select Case .Par1
                            Case 0, 1, 2, 6, 7, 8, 9, 10, 16, 17, 18
                                CentraleCorrente.ToBeSent_Nomi(.Par1) = False
                            Case 4, 5
                                Dim md As CModuloEsterno = CentraleCorrente.GetMPE(ICSM.CurrentModule)
                                If Not (md Is Nothing) Then
                                    CType(md, CCTBUS).TobeSent_Nomi(.Par1) = False
                                End If

                        End Select
                    End If

                Case 117
                    Dim xconf As CLinea
                    xconf = CType(CentraleCorrente.Linee.Item("L" & Format(index + 1, "00")), CLinea)
                    xconf.ToBeSend = False
                    xconf = Nothing

                Case 119    ' us 485
                    ' Opcode 118 leaves output flags alone. The event row Par1 0 clears them, but
                    ' only when the current group was flagged and the next is not, or when Par2
                    ' has passed the row's limit.
                    Select Case .Par1 And &HF
                        Case 1          ' USCITA VERSO 485
                            Dim xmpe As CModuloEsterno = CentraleCorrente.GetMPE(ICSM.CurrentModule)
                            If Not IsNothing(xmpe) Then
                                If xmpe.Presente = True And CCTBUS.isTypeCombinatore(CType(xmpe.Tipo, MPEType)) Then
                                    Dim xconf As CCanale
                                    Try
                                        xconf = CType(CType(xmpe, CCTBUS).Canali("N" & (index + 1).ToString("00")), CCanale)
                                    Catch ex As Exception
                                        xconf = Nothing
                                    End Try
                                    If Not (xconf Is Nothing) Then xconf.ToBeSend = False
                                    xconf = Nothing
                                End If
                                xmpe = Nothing
                            End If
                        Case 0 ' uscita verso internet
                            Dim xconf As CUscita
                            Try
                                xconf = CType(CentraleCorrente.Uscite("U" & Format(index + 1, "00")), CUscita)
                            Catch ex As Exception
                                xconf = Nothing
                            End Try
                            If Not (xconf Is Nothing) Then
                                If xconf.IsEventGroupToBeSent(ICSM.Par2) = True And (xconf.IsEventGroupToBeSent(ICSM.Par2 + 1) = False Or ICSM.Par2 > .Par2) Then
                                    xconf.ToBeSend = False
                                End If
                            End If
                            xconf = Nothing
                    End Select

                Case 121
                    Dim xconf As CUtente
                    ' Uses the same three-way key mapping as the opcode 121 search (XU, XM1, XTI).
                    If index < Costanti.NMAX_UTENTI Then
                        xconf = CType(CentraleCorrente.Utenti.Item("XU" & Format(index + 1, "00")), CUtente)
                    ElseIf index = Costanti.NMAX_UTENTI Then
                        xconf = CType(CentraleCorrente.Utenti.Item("XM" & Format(1, "0")), CUtente)
                    Else
                        xconf = CType(CentraleCorrente.Utenti.Item("XTI"), CUtente)
                    End If
                    xconf.ToBeSend = False
                    xconf = Nothing

                Case 122
                    CentraleCorrente.ToBeSend = False

                Case 6
                    CentraleCorrente.ProgrammatoreOrario.ToBeSend = False

                Case 8
                    CentraleCorrente.ToBeSent_Festivita = False

                ' Clears all 20 actions of the block, matching the block that was written.
                Case 139
                    For n = 1 To 20
                        Dim xconf As CAzione
                        xconf = CType(CentraleCorrente.Azioni.Item("Z" & Format(1, "0") & Format(index * 20 + n, "00")), CAzione)
                        If xconf IsNot Nothing Then xconf.ToBeSend = False
                    Next

                ' Only the area dialler row clears the dialler flag; opcode 133 has no entry here.
                Case 134
                    Dim xmpe As CModuloEsterno = CentraleCorrente.GetMPE(ICSM.CurrentModule)
                    If Not xmpe Is Nothing Then
                        If xmpe.Presente = True And xmpe.IsCombinatore() Then
                            Dim xtmp As CDialler
                            xtmp = CType(xmpe, CCTBUS).Dialler
                            If Not xtmp Is Nothing Then xtmp.ToBeSend = False
                            xtmp = Nothing
                        End If
                    End If
                    xmpe = Nothing

                Case 128
                    Dim xmpe As CModuloEsterno = CentraleCorrente.GetMPE(ICSM.CurrentModule)
                    If xmpe IsNot Nothing Then
                        If ((xmpe.Presente) And (CCTBUS.isTypeCombinatore(CType(xmpe.Tipo, MPEType)))) Then
                            Dim xcanale As CCanale
                            xcanale = CType(CType(xmpe, CCTBUS).Canali("N" & (index + 1).ToString("00")), CCanale)
                            ' Type 0 channels are cleared after their second packet (Par2 1).
                            ' Phone-type channels whose first element is nonzero stay flagged so
                            ' that the later event row still finds them. Other types are cleared
                            ' at once.
                            Select Case xcanale.Tipo
                                Case 0    ' input
                                    If ICSM.Par2 = 1 Then xcanale.ToBeSend = False
                                Case 1, 2  ' telefonica: controlla che non sia vuota
                                    If xcanale(0) = 0 Then xcanale.ToBeSend = False
                                Case Else
                                    xcanale.ToBeSend = False
                            End Select
                            xcanale = Nothing
                        End If
                        xmpe = Nothing
                    End If

                Case 127
                    Dim xmpe As CModuloEsterno = CentraleCorrente.GetMPE(ICSM.CurrentModule)
                    If Not xmpe Is Nothing Then
                        If ((xmpe.Presente) And (CCTBUS.isTypeCombinatore(CType(xmpe.Tipo, MPEType)))) Then
                            Dim xcpu As CConnessione
                            xcpu = CType(CType(xmpe, CCTBUS).Connessioni("R" & (index + 1).ToString("00")), CConnessione)
                            xcpu.ToBeSend = False
                            xcpu = Nothing
                        End If
                        xmpe = Nothing
                    End If

                ' Opcodes 143 and 145 clear the module flag; opcode 144 has no entry here, so the
                ' module flag is still set when the 145 row is tested.
                Case 143, 145
                    Dim xmpe As CModuloEsterno = CentraleCorrente.GetMPE(ICSM.CurrentModule)
                    If Not xmpe Is Nothing Then
                        xmpe.ToBeSent = False
                    End If
                    xmpe = Nothing

                Case 144

                Case 146
                    ' Devices of family 2 keep their flag here.
                    If .Par1 <> 2 Then
                        Dim xmpe As CModuloEsterno = CentraleCorrente.GetMPE(ICSM.CurrentModule)
                        If Not xmpe Is Nothing Then
                            Dim xwldev As CWLDevice = CType(xmpe, CModuloWL).GetDevice(.Par1, index)
                            xwldev.ToBeSent = False
                        End If
                        xmpe = Nothing
                    End If

                Case 148
                    Dim xmpe As CModuloEsterno = CentraleCorrente.GetMPE(ICSM.CurrentModule)
                    If Not xmpe Is Nothing Then
                        Dim xwlvirt As CModuloVirtuale = CType(xmpe, CModuloWL)(.Par1, index)
                        xwlvirt.ToBeSent = False
                    End If
                    xmpe = Nothing

                Case 147
                    If .Par2 = 39 Then
                        Dim xmpe As CModuloEsterno = CentraleCorrente.GetMPE(ICSM.CurrentModule)
                        If Not xmpe Is Nothing Then
                            Dim xtcl As CWLDevice = CType(xmpe, CModuloWL).GetDevice(.Par1, index)
                            xtcl.ToBeSent = False
                        End If
                        xmpe = Nothing

                    End If

                ' These opcodes need no flag change; pending state for them is either absent or
                ' cleared by another row.
                Case 7
                Case 9
                Case 10
                Case 114
                Case 115
                Case 118
                Case 123
                Case 124
                Case 126
                Case 129
                Case 130
                Case 131
                Case 132
                Case 133
                Case 135
                Case 136
                Case 138
                Case 140
                Case 141
                Case 142
            End Select
        End With
    End Sub

    ''' <summary>
    ''' Writes the supertasti packet for keyboard Par1 (the item index). The key number comes from
    ''' ICSM.Par2, not from par2, which carries ICSM.Par1.
    ''' </summary>
    Private Function preparaSupertasti(ByRef filename As String, ByVal Par1 As Integer, ByVal par2 As Integer) As Boolean
        fmainform.ADebug("Tastiera " & Par1 & " supert " & ICSM.Par2)
        If Not CentraleCorrente Is Nothing Then
            Return CentraleCorrente.ScriviSuperTasti(filename, Par1, ICSM.Par2)
        End If
        Return False
    End Function
    ''' <summary>
    ''' Takes the supertasto number from ICSM.Par2, like the prepare routine.
    ''' </summary>
    Private Sub InviaSupertasti(ByRef filename As String, ByVal Par1 As Integer, ByVal Par2 As Integer)
        fmainform.InviaSupertasti(filename, Par1, ICSM.Par2)
    End Sub
    ''' <summary>
    ''' Par1 is the block index and par2 the name category (ICSM.Par1). For categories 4 and 5 the
    ''' module is found again by the address ProssimoInvio set. A block is written only if it starts
    ''' inside the module's channel or connection count; for example, with 20 channels, blocks 0 to
    ''' 2 are written and block 3 (start 24) is skipped.
    ''' </summary>
    Private Function ScriviNomiShortSM(ByRef filename As String, ByVal Par1 As Integer, ByVal par2 As Integer) As Boolean
        If Not CentraleCorrente Is Nothing Then
            Select Case par2
                Case 4
                    Dim xtr As CModuloEsterno
                    xtr = CentraleCorrente.GetMPE(fmainform.IndirizzoModulo)
                    If Not xtr Is Nothing Then
                        If xtr.IsCombinatore = True Then
                            If Par1 * 8 < CType(xtr, CCTBUS).NMAX_CANALI Then
                                CentraleCorrente.ScriviNomiShort(par2, Par1)
                                LenFileAttesa = 131
                                Return True
                            Else
                                Return False
                            End If
                        End If
                        xtr = Nothing
                    End If

                Case 5
                    Dim xtr As CModuloEsterno
                    xtr = CentraleCorrente.GetMPE(fmainform.IndirizzoModulo)
                    If Not xtr Is Nothing Then
                        If xtr.IsCombinatore() = True Then
                            If Par1 * 8 < CType(xtr, CCTBUS).NMAX_CONN Then
                                CentraleCorrente.ScriviNomiShort(par2, Par1)
                                LenFileAttesa = 131
                                Return True
                            Else
                                Return False
                            End If
                        End If
                        xtr = Nothing
                    End If
                ' Panel-wide categories always write their block.
                Case Else

                    CentraleCorrente.ScriviNomiShort(par2, Par1)
                    LenFileAttesa = 131
                    Return True
            End Select


        End If
        Return False
    End Function

    ''' <summary>
    ''' The argument order is swapped back: InviaNomiShort takes the block index first and the
    ''' category second.
    ''' </summary>
    Private Sub InviaNomiShortSM(ByRef filename As String, ByVal Par1 As Integer, ByVal Par2 As Integer)
        frmMain.InviaNomiShort(Par1, Par2, filename, "")
    End Sub

    ''' <summary>
    ''' Regular users keep their index. The two extra records move to the protocol's numbering:
    ''' index NMAX_UTENTI becomes NMAX_UTENTI_PROTOCOLLO, and NMAX_UTENTI+1 becomes
    ''' NMAX_UTENTI_PROTOCOLLO+1.
    ''' </summary>
    Private Sub InviaUtenti(ByRef filename As String, ByVal Par1 As Integer, ByVal Par2 As Integer)
        If Par1 < Costanti.NMAX_UTENTI Then
            frmMain.InviaUtenteNP(filename, Par1, 0)
        Else
            frmMain.InviaUtenteNP(filename, Par1 + (Costanti.NMAX_UTENTI_PROTOCOLLO - Costanti.NMAX_UTENTI), 0)
        End If
    End Sub

    ''' <summary>
    ''' Par1 is the block of 20 actions that ProssimoInvio has already written.
    ''' </summary>
    Private Sub InviaAzioni(ByRef filename As String, ByVal Par1 As Integer, ByVal Par2 As Integer)
        frmMain.InviaAzioniNP(1, Par1, filename, 0)
    End Sub

    ''' <summary>
    ''' ICSM.Par1 holds the channel type stored by the opcode 128 search, so each type goes to its
    ''' own sender, and any other type sends nothing.
    ''' </summary>
    Private Sub Inviacanale(ByRef filename As String, ByVal Par1 As Integer, ByVal Par2 As Integer)
        Select Case ICSM.Par1
            Case 0
                fmainform.InviaCanaleAD1(Par1, filename)
            Case 1
                fmainform.InviaCanaleNP(Par1, filename)
            Case 2
                fmainform.InviaCanaleSMS(Par1, filename)
            Case 3
                fmainform.InviaCanaleTELE(Par1, filename)
        End Select

    End Sub

    ''' <summary>
    ''' This and the following Scrivi wrappers forward to the current panel with the delegate's
    ''' arguments and return False when no panel is loaded, which makes InviaParametro skip the
    ''' item.
    ''' </summary>
    Private Function ScriviAreaNP(ByRef filename As String, ByVal Par1 As Integer, ByVal Par2 As Integer) As Boolean
        If Not CentraleCorrente Is Nothing Then
            Return CentraleCorrente.ScriviAreaNP(filename, Par1, Par2)
        End If
        Return False
    End Function

    Private Function ScriviPartizioneNP(ByRef filename As String, ByVal Par1 As Integer, ByVal Par2 As Integer) As Boolean
        If Not CentraleCorrente Is Nothing Then
            Return CentraleCorrente.ScriviPartizioneNP(filename, Par1, Par2)
        End If
        Return False
    End Function

    Private Function ScriviTastieraNP(ByRef filename As String, ByVal Par1 As Integer, ByVal Par2 As Integer) As Boolean
        If Not CentraleCorrente Is Nothing Then
            Return CentraleCorrente.ScriviTastieraNP(filename, Par1, Par2)
        End If
        Return False
    End Function

    Private Function ScriviLineaNP(ByRef filename As String, ByVal Par1 As Integer, ByVal Par2 As Integer) As Boolean
        If Not CentraleCorrente Is Nothing Then
            Return CentraleCorrente.ScriviLineaNP(filename, Par1, Par2)
        End If
        Return False
    End Function

    Private Function ScriviUscitaNP(ByRef filename As String, ByVal Par1 As Integer, ByVal Par2 As Integer) As Boolean
        If Not CentraleCorrente Is Nothing Then
            Return CentraleCorrente.ScriviUscitaNP(filename, Par1, Par2)
        End If
        Return False
    End Function

    Private Function ScriviUtenteNP(ByRef filename As String, ByVal Par1 As Integer, ByVal Par2 As Integer) As Boolean
        If Not CentraleCorrente Is Nothing Then
            Return CentraleCorrente.ScriviUtenteNP(filename, Par1, Par2)
        End If
        Return False
    End Function

    Private Function ScriviCentrale(ByRef filename As String, ByVal Par1 As Integer, ByVal Par2 As Integer) As Boolean
        If Not CentraleCorrente Is Nothing Then
            Return CentraleCorrente.ScriviCentrale(filename, Par1, Par2)
        End If
        Return False
    End Function

    Private Function ScriviProgrammatoreOrario(ByRef filename As String, ByVal Par1 As Integer, ByVal Par2 As Integer) As Boolean
        If Not CentraleCorrente Is Nothing Then
            Return CentraleCorrente.ScriviProgrammatoreOrario(filename, Par1, Par2)
        End If
        Return False
    End Function

    Private Function ScriviFeste(ByRef filename As String, ByVal Par1 As Integer, ByVal Par2 As Integer) As Boolean
        If Not CentraleCorrente Is Nothing Then
            Return CentraleCorrente.ScriviFeste(filename, Par1, Par2)
        End If
        Return False
    End Function

    Private Function ScriviTagsNP(ByRef filename As String, ByVal Par1 As Integer, ByVal Par2 As Integer) As Boolean
        If Not CentraleCorrente Is Nothing Then
            Return CentraleCorrente.ScriviTagsNP(filename, Par1, Par2)
        End If
        Return False
    End Function

    Private Function ScriviEnd(ByRef filename As String, ByVal Par1 As Integer, ByVal Par2 As Integer) As Boolean
        If Not CentraleCorrente Is Nothing Then
            Return CentraleCorrente.ScriviEnd(filename, Par1, Par2)
        End If
        Return False
    End Function


    ''' <summary>
    ''' Writes the dialler packet for ICSM.CurrentModule, not for the delegate's arguments, and
    ''' reports success whenever a panel is loaded.
    ''' </summary>
    Private Function ScriviCTBus(ByRef filename As String, ByVal Par1 As Integer, ByVal Par2 As Integer) As Boolean
        If Not CentraleCorrente Is Nothing Then
            CentraleCorrente.ScriviDiallerNP(ICSM.CurrentModule)
            Return True
        End If
        Return False
    End Function

    ''' <summary>
    ''' Uses ICSM.CurrentModule as the module number, with the row's Par1 passed through as Par2.
    ''' </summary>
    Private Function ScriviConfModLan(ByRef filename As String, ByVal Par1 As Integer, ByVal Par2 As Integer) As Boolean
        If Not CentraleCorrente Is Nothing Then
            CentraleCorrente.ScriviConfModLAN(filename, ICSM.CurrentModule, Par2)
            Return True
        End If
        Return False
    End Function

    Private Function ScriviCTBusArea(ByRef filename As String, ByVal Par1 As Integer, ByVal Par2 As Integer) As Boolean
        If Not CentraleCorrente Is Nothing Then
            CentraleCorrente.ScriviDiallerArea(ICSM.CurrentModule)
            Return True
        End If
        Return False
    End Function

    ''' <summary>
    ''' The module is cast to CModuloWL; the ProssimoInvio search lets this row through only for
    ''' present modules of Tipo 2.
    ''' </summary>
    Private Function ScriviCommonConfIFR(ByRef filename As String, ByVal Par1 As Integer, ByVal Par2 As Integer) As Boolean
        If Not CentraleCorrente Is Nothing Then
            Dim xmpe As CModuloWL = CType(CentraleCorrente.GetMPE(ICSM.CurrentModule), CModuloWL)
            If xmpe Is Nothing Then ScriviCommonConfIFR = False
            Return xmpe.ScriviCommonConf(filename, ICSM.CurrentModule, Par2)
        End If
        Return False
    End Function

    Private Function ScriviDevNumIFR(ByRef filename As String, ByVal Par1 As Integer, ByVal Par2 As Integer) As Boolean
        If Not CentraleCorrente Is Nothing Then
            Dim xmpe As CModuloWL = CType(CentraleCorrente.GetMPE(ICSM.CurrentModule), CModuloWL)
            If xmpe Is Nothing Then ScriviDevNumIFR = False
            Return xmpe.ScriviDevNum(filename, ICSM.CurrentModule, Par2)
        End If
        Return False
    End Function

    ''' <summary>
    ''' Parameters are named for what InviaParametro passes: the item index and the row's Par1 as
    ''' the virtual module family.
    ''' </summary>
    Private Function ScriviModVirtIFR(ByRef filename As String, ByVal index As Integer, ByVal famiglia As Integer) As Boolean
        If Not CentraleCorrente Is Nothing Then
            Dim xmpe As CModuloWL = CType(CentraleCorrente.GetMPE(ICSM.CurrentModule), CModuloWL)
            If xmpe Is Nothing Then ScriviModVirtIFR = False
            Return xmpe.ScriviModVirt(filename, ICSM.CurrentModule, CByte(famiglia), CByte(index))

        End If
        Return False
    End Function

    ''' <summary>
    ''' Par2 carries the device family (row Par1) and Par1 the device index, which ScriviDevice
    ''' receives family first.
    ''' </summary>
    Private Function ScriviDevStructIFR(ByRef filename As String, ByVal Par1 As Integer, ByVal Par2 As Integer) As Boolean
        If Not CentraleCorrente Is Nothing Then
            Dim xmpe As CModuloWL = CType(CentraleCorrente.GetMPE(ICSM.CurrentModule), CModuloWL)
            If xmpe Is Nothing Then ScriviDevStructIFR = False
            Return xmpe.ScriviDevice(filename, ICSM.CurrentModule, CByte(Par2), CByte(Par1))

        End If
        Return False
    End Function

    ''' <summary>
    ''' Par1 is the device index and ICSM.Par2 the key number being stepped by the auto-increment.
    ''' </summary>
    Private Function preparaTastiTC(ByRef filename As String, ByVal Par1 As Integer, ByVal par2 As Integer) As Boolean
        If Not CentraleCorrente Is Nothing Then
            Dim xmpe As CModuloWL = CType(CentraleCorrente.GetMPE(ICSM.CurrentModule), CModuloWL)
            If xmpe Is Nothing Then preparaTastiTC = False
            Return xmpe.ScriviKey(filename, ICSM.CurrentModule, CByte(Par1), CByte(ICSM.Par2))
        End If
        Return False
    End Function


    ''' <summary>
    ''' Send step for the item at ICSM.CurrentOp. It returns ResCode.Err (-1) without a panel, 1
    ''' (GoNext) when the prepare routine declines, and 0 (OK) after sending and updating the
    ''' progress display.
    ''' </summary>
    Private Function InviaParametro(ByVal Opcode As Integer, ByVal Index As Integer) As Integer
        Dim GUIstr As String = ""

        If IsNothing(CentraleCorrente) Then Return ResCode.Err
        With InvioOps(ICSM.CurrentOp)
            ' An iterator may already have stored a full path; otherwise the row's reply file
            ' under NEW_DRV_PATH is expected.
            If ICSM.Filename = "" Then ICSM.Filename = NEW_DRV_PATH & .Filename
            ' For example, with ICSM.Res 1691 and progress "5", the message is string 1691
            ' followed by " 5...".
            GUIstr = GetLocaleString(IDLingua, "str" & CStr(IIf(ICSM.Res <> 0, ICSM.Res, .ResStr))) & " " & ICSM.ProgressStr & "..."
            ' Rows without a prepare routine either read data back or had their file written
            ' during the search (I/O modules, events, channels, connections, actions).
            If IsNothing(.PreparaPacchetto) Then
                If Not IsNothing(.InviaPacchetto) Then .InviaPacchetto(ICSM.Filename, Index, ICSM.Par1)
                ' Rows with max 0 show the gauge as 1 of 1 instead of dividing by zero steps.
                frmMain.AggiornaGaugeBar(0, IIf(.max > 0, .max, 1), IIf(.max > 0, Index, 1), GUIstr)
                fmainform.ScriviCaption(GUIstr)
            Else
                If .PreparaPacchetto(ICSM.Filename, Index, ICSM.Par1) = True Then
                    If Not IsNothing(.InviaPacchetto) Then .InviaPacchetto(ICSM.Filename, Index, ICSM.Par1)
                    frmMain.AggiornaGaugeBar(0, IIf(.max > 0, .max, 1), IIf(.max > 0, Index, 1), GUIstr)
                    fmainform.ScriviCaption(GUIstr)
                Else
                    Return 1
                End If
            End If
            Return 0
        End With
    End Function
    Private Sub ScaricaVersioneSM(ByRef filename As String, p1 As Integer, p2 As Integer)

        frmMain.ScaricaVersione(filename, p1, p2, 0)
    End Sub
    Private Sub ScaricaCrcSM(ByRef filename As String, p1 As Integer, p2 As Integer)

        frmMain.ScaricaCRC_B(filename, p1, p2, 0)
    End Sub
    ''' <summary>
    ''' Runs for each 4096 row. The Par1 10 row replaces CentraleXVerifica with a fresh panel of the
    ''' same model, and the later row keeps it. p2 receives ICSM.Par1 (10 or 1) and selects which
    ''' module family is read.
    ''' </summary>
    Private Sub PreparaLetturaModuliStruct(ByRef filename As String, p1 As Integer, p2 As Integer)
        ' CreaStruttura builds the empty module structure of the configured model; the read-back
        ' fills it, and the later 4097 and 144 checks read it.
        If p2 = 10 OrElse CentraleXVerifica Is Nothing Then
            CentraleXVerifica = New CCentrale
            CentraleXVerifica.ModelloCentrale = CentraleCorrente.ModelloCentrale
            CentraleXVerifica.CreaStruttura()
        End If
        ' genera il File per il modulo p2
        fmainform.ScaricaInfoModuli(ICSM.Filename, 0, p2, 0)

    End Sub
    ''' <summary>
    ''' Reads back the external module data for the module currently addressed; VerificaMPETipo
    ''' checks the reply.
    ''' </summary>
    Private Sub PreparaLetturaMPEStruct(ByRef filename As String, p1 As Integer, p2 As Integer)
        fmainform.ScaricaModuliEsterni(filename)
    End Sub
    ''' <summary>
    ''' Reads back the wireless module data; VerificaWLTipo checks the reply for the row without a
    ''' prepare routine.
    ''' </summary>
    Private Sub PreparaLetturaIFR(ByRef filename As String, p1 As Integer, p2 As Integer)
        fmainform.ScaricaModuloIFR(filename)
    End Sub

    ''' <summary>
    ''' Loads the read-back family 10 into CentraleXVerifica and compares each module with the
    ''' configured module of the same Numero; the first mismatch decides the result. Without a
    ''' read-back panel, or if the file cannot be read, it reports OK.
    ''' </summary>
    Private Function VerificaMPEPresenti(ByVal filename As String) As Byte
        FileDump(filename)
        If CentraleXVerifica Is Nothing Then Return MPEERROR.OK
        If Not CentraleXVerifica.LeggiInfoModuliNP(filename, 0, 10, 0) Then Return MPEERROR.OK
        For Each xmpe2 As CModuloEsterno In CentraleXVerifica.ModuliEsterni
            Dim xmpe0 As CModuloEsterno = CentraleCorrente.GetMPE(xmpe2.Numero)
            ' Configured as present but reported absent by the panel.
            If xmpe0.Presente = True And xmpe2.Presente = False Then
                xmpe0 = Nothing
                Return MPEERROR.Presenza
            End If
            ' Excluded on the panel but not in the configuration.
            If xmpe2.Escluso = True And xmpe0.Escluso = False Then
                xmpe0 = Nothing
                Return MPEERROR.Escluso
            End If
            xmpe0 = Nothing
        Next
        Return MPEERROR.OK
    End Function

    ''' <summary>
    ''' Same comparison as VerificaMPEPresenti, over the Inseritori read back as family 1.
    ''' </summary>
    Private Function VerificaCHBPresenti(ByVal filename As String) As Byte
        FileDump(filename)
        If CentraleXVerifica Is Nothing Then Return CHBERROR.OK
        If Not CentraleXVerifica.LeggiInfoModuliNP(filename, 0, 1, 0) Then Return CHBERROR.OK
        For Each xmpe2 As CInseritore In CentraleXVerifica.Inseritori
            Dim xmpe0 As CInseritore = CentraleCorrente.GetInseritore(xmpe2.Numero)
            If xmpe0.Presente = True And xmpe2.Presente = False Then
                xmpe0 = Nothing
                Return CHBERROR.Presenza
            End If
            If xmpe2.Escluso = True And xmpe0.Escluso = False Then
                xmpe0 = Nothing
                Return CHBERROR.Escluso
            End If
            xmpe0 = Nothing
        Next
        Return MPEERROR.OK
    End Function

    ''' <summary>
    ''' Reads the wireless module model from the reply and compares it with the configured module's
    ''' model; only an equal model returns True.
    ''' </summary>
    Private Function VerificaWLTipo(ByVal filename As String, ByVal numero As Integer) As Boolean

        FileDump(filename)
        If Not CentraleXVerifica Is Nothing And Not CentraleCorrente Is Nothing Then
            Dim xmpe As CModuloEsterno = CentraleXVerifica.GetMPE(numero)
            ' The wrapper takes the read-back module's Tipo; its Modello is then overwritten with
            ' the model parsed from the reply file.
            Dim xmpeWL As CModuloWL = New CModuloWL(xmpe, CentraleXVerifica, xmpe.Tipo)

            Dim xmpeinv As CModuloEsterno = CentraleCorrente.GetMPE(numero)
            Dim xmpeWLinv As CModuloWL = CType(xmpeinv, CModuloWL)
            If Not xmpeWL Is Nothing Then
                xmpeWL.Modello = CentraleXVerifica.AggiornaModIFRDaCentrale(filename, CByte(numero))
                If xmpeWL.Modello = xmpeWLinv.Modello Then
                    'ok tipo1 = tipo2

                    xmpeWL = Nothing
                    xmpe = Nothing
                    xmpeinv = Nothing
                    xmpeWLinv = Nothing
                    Return True
                End If
            End If
            xmpeWL = Nothing
            xmpe = Nothing
            xmpeinv = Nothing
            xmpeWLinv = Nothing
        End If
        Return False
    End Function

    ''' <summary>
    ''' Reads the module type from the reply into the read-back panel. A different type is still
    ''' accepted when both types are combinators. It also returns True when there is no read-back
    ''' panel or the module is not in it.
    ''' </summary>
    Private Function VerificaMPETipo(ByVal filename As String, ByVal numero As Integer) As Boolean
        'Returns True in case of total success
        'If tipo2 has m.e.. per compatibility tha also tipo1 is considered to be m.e.
        FileDump(filename)
        If Not CentraleXVerifica Is Nothing And Not CentraleCorrente Is Nothing Then

            Dim xmpe1 As CModuloEsterno = CentraleXVerifica.GetMPE(numero)
            Dim xmpe2 As CModuloEsterno = CentraleCorrente.GetMPE(numero)
            If Not xmpe1 Is Nothing Then
                xmpe1.Tipo = CentraleXVerifica.AggiornaModProDaCentrale(filename, CByte(numero))
                ' For example, two different combinator types pass, while a combinator against any
                ' other type fails the transfer.
                If xmpe1.Tipo <> xmpe2.Tipo Then
                    If xmpe1.IsCombinatore And xmpe2.IsCombinatore Then
                        Return True
                    End If
                    xmpe1 = Nothing
                    xmpe2 = Nothing
                    Return False
                End If
            End If
            xmpe1 = Nothing
            xmpe2 = Nothing
        End If
        Return True
    End Function
End Module
