Imports CE64TDriver.CE64TDrv
Imports Pelromex.Utils
Imports UserCE64T
Imports Microsoft.VisualBasic.Compatibility.VB6

Module SM_Scarico

    ''' <summary>
    ''' Pending download steps, taken in FIFO order by ProssimoInvio. The queue is created, or
    ''' emptied, only by IniziaScaricoCompletoSM, so that call must come before AddScaricoStep or
    ''' the state machine use it. Response handlers keep adding steps while a run is in progress.
    ''' The queue therefore grows as the panel's answers show what else has to be read.
    ''' </summary>
    Private ListStep As Queue(Of ScaricoStep)
    ''' <summary>
    ''' Shared state of the state machine. Operation holds an Op value. CurrentOp is the index in
    ''' ScaricoOps of the row that serves CurrentStep. Filename is the response path that
    ''' VerificaInvio waits for. Every step method reads CurrentStep.ModuleAddress from here instead
    ''' of taking it as a parameter.
    ''' </summary>
    Public SCSM As SCSM_Struct

    ''' <summary>
    ''' Dispatch table for every step. Constructor arguments, in order: destination kind (0 for
    ''' INDIRIZZO_CENTRALE, 1 for any other address), opcode, Family, NMAXs code for the group
    ''' count, NMAXs code for the index count, request delegate, response delegate, response file
    ''' name, and caption id for GetLocaleString. GetListStepIndex finds a row by its (opcode,
    ''' Family) pair and returns the first hit. Several rows may share a file name because only one
    ''' step is in flight at a time.
    ''' </summary>
    Private ScaricoOps() As ScaricoStepStruct = {
        New ScaricoStepStruct(0, 141, 0, 0, 0, AddressOf fmainform.ScaricaVersione, AddressOf LeggiVersioneFirmwareNP, "Versione.dat", 1766),
        New ScaricoStepStruct(0, 160, 0, 0, 0, AddressOf fmainform.ScaricaSeriale, AddressOf LeggiSerialeCentraleNP, "Seriale.dat", 1982),
        New ScaricoStepStruct(0, 113, 0, 0, 0, AddressOf fmainform.ScaricaStatoLinee, AddressOf LeggiStatoLinee, "StatoLinee.dat", 1641),
        New ScaricoStepStruct(0, 122, 0, 0, 0, AddressOf fmainform.ScaricaCentrale, AddressOf AggiornaCentrale, "Centrale.dat", 1792),
        New ScaricoStepStruct(0, 6, 0, 0, 0, AddressOf fmainform.ScaricaProgOrario, AddressOf AggiornaProgOrDaCentrale, "ProgOr.dat", 1658),
        New ScaricoStepStruct(0, 140, 0, 0, 0, AddressOf fmainform.ScaricaCRC_B, AddressOf LeggiCRC_B, "CRC.dat", 1740),
        New ScaricoStepStruct(0, 138, 0, 0, NMAXs.SerialsTastiere, AddressOf fmainform.ScaricaSerialsModNP, AddressOf LeggiSerialsModNP, "Serials.dat", 1630),
        New ScaricoStepStruct(0, 138, 1, 0, NMAXs.SerialsInseritori, AddressOf fmainform.ScaricaSerialsModNP, AddressOf LeggiSerialsModNP, "Serials.dat", 1630),
        New ScaricoStepStruct(0, 138, 2, 0, NMAXs.SerialsMod_Ingresso, AddressOf fmainform.ScaricaSerialsModNP, AddressOf LeggiSerialsModNP, "Serials.dat", 1630),
        New ScaricoStepStruct(0, 138, 3, 0, NMAXs.SerialsMod_Uscita, AddressOf fmainform.ScaricaSerialsModNP, AddressOf LeggiSerialsModNP, "Serials.dat", 1630),
        New ScaricoStepStruct(0, 138, 10, 0, NMAXs.SerialsMPE, AddressOf fmainform.ScaricaSerialsModNP, AddressOf LeggiSerialsModNP, "Serials.dat", 1630),
        New ScaricoStepStruct(0, 12, 0, 0, 0, AddressOf fmainform.ScaricaInfoModuli, AddressOf LeggiInfoModuliNP, "KeybPres.dat", 1631),
        New ScaricoStepStruct(0, 12, 1, 0, 0, AddressOf fmainform.ScaricaInfoModuli, AddressOf LeggiInfoModuliNP, "InsPres.dat", 1632),
        New ScaricoStepStruct(0, 12, 2, 0, 0, AddressOf fmainform.ScaricaInfoModuli, AddressOf LeggiInfoModuliNP, "InPres.dat", 1633),
        New ScaricoStepStruct(0, 12, 3, 0, 0, AddressOf fmainform.ScaricaInfoModuli, AddressOf LeggiInfoModuliNP, "OutPres.dat", 1634),
        New ScaricoStepStruct(0, 12, 10, 0, 0, AddressOf fmainform.ScaricaInfoModuli, AddressOf LeggiInfoModuliNP, "MPEPres.dat", 1641),
        New ScaricoStepStruct(0, 11, 0, NMAXs.NomiLinee, 0, AddressOf fmainform.ScaricaNomiShort, AddressOf LeggiNomiShort, "NomiLinee.dat", 1642),
        New ScaricoStepStruct(0, 11, 1, NMAXs.NomiUscite, 0, AddressOf fmainform.ScaricaNomiShort, AddressOf LeggiNomiShort, "NomiUAT.dat", 1643),
        New ScaricoStepStruct(0, 11, 2, NMAXs.NomiPartizioni, 0, AddressOf fmainform.ScaricaNomiShort, AddressOf LeggiNomiShort, "NomiParca.dat", 1644),
        New ScaricoStepStruct(0, 11, 7, NMAXs.NomiTastiere, 0, AddressOf fmainform.ScaricaNomiShort, AddressOf LeggiNomiShort, "NomiUAT.dat", 1643),
        New ScaricoStepStruct(0, 11, 8, NMAXs.NomiInseritori, 0, AddressOf fmainform.ScaricaNomiShort, AddressOf LeggiNomiShort, "NomiAltro.dat", 1647),
        New ScaricoStepStruct(0, 11, 9, NMAXs.NomiModuliInput, 0, AddressOf fmainform.ScaricaNomiShort, AddressOf LeggiNomiShort, "NomiCoModIn.dat", 1645),
        New ScaricoStepStruct(0, 11, 10, NMAXs.NomiModuliOutput, 0, AddressOf fmainform.ScaricaNomiShort, AddressOf LeggiNomiShort, "NomiAltro.dat", 1647),
        New ScaricoStepStruct(0, 11, 16, NMAXs.NomiUtenti, 0, AddressOf fmainform.ScaricaNomiShort, AddressOf LeggiNomiShort, "NomiGenUsr.dat", 1648),
        New ScaricoStepStruct(0, 11, 18, NMAXs.NomiAzioni, 0, AddressOf fmainform.ScaricaNomiShort, AddressOf LeggiNomiShort, "NomiAltro.dat", 1647),
        New ScaricoStepStruct(0, 11, 17, NMAXs.NomiMPE, 0, AddressOf fmainform.ScaricaNomiShort, AddressOf LeggiNomiShort, "NomiAltro.dat", 1647),
        New ScaricoStepStruct(0, 116, 0, 0, 0, AddressOf fmainform.ScaricaAreaNP, AddressOf AggiornaAreaDaCentraleNP, "Area.dat", 1650),
        New ScaricoStepStruct(0, 120, 0, 0, NMAXs.Partizioni, AddressOf fmainform.ScaricaPartizioneNP, AddressOf AggiornaPartizioneDaCentraleNP, "Partizione.dat", 1651),
        New ScaricoStepStruct(0, 117, 0, 0, NMAXs.LineePiu1, AddressOf ScaricaLineaNP, AddressOf AggiornaLineaDaCentraleNP, "Linea.dat", 1655),
        New ScaricoStepStruct(0, 124, 0, 0, NMAXs.Tastiere, AddressOf ScaricaTastieraNP, AddressOf AggiornaTastieraDaCentraleNP, "Tastiera.dat", 1652),
        New ScaricoStepStruct(0, 125, 0, NMAXs.Supertasti, NMAXs.Tastiere, AddressOf fmainform.ScaricaSupertasti, AddressOf AggiornaSupertasti, "ModPro.dat", 1975),
        New ScaricoStepStruct(0, 13, 2, 0, NMAXs.Moduli_Input, AddressOf ScaricaModuliIO, AddressOf AggiornaModIODaCentrale, "ModIO.dat", 1653),
        New ScaricoStepStruct(0, 13, 3, 0, NMAXs.Moduli_Output, AddressOf ScaricaModuliIO, AddressOf AggiornaModIODaCentrale, "ModIO.dat", 1654),
        New ScaricoStepStruct(0, 118, 0, 0, NMAXs.Uscite, AddressOf ScaricaUscitaNP, AddressOf AggiornaUscitaDaCentraleNP, "Uscita.dat", 1656),
        New ScaricoStepStruct(0, 118, 1, 0, NMAXs.Led, AddressOf ScaricaUscitaNP, AddressOf AggiornaUscitaDaCentraleNP, "Uscita.dat", 1652),
        New ScaricoStepStruct(0, 119, 0, NMAXs.GruppiEventiUscite, NMAXs.Uscite, AddressOf ScaricaEventiNP, AddressOf LeggiEventiNP, "Uscita.dat", 8016),
        New ScaricoStepStruct(0, 119, 1, NMAXs.GruppiEventiUscite, NMAXs.Led, AddressOf ScaricaEventiNP, AddressOf LeggiEventiNP, "Uscita.dat", 8017),
        New ScaricoStepStruct(0, 121, 2, 0, NMAXs.Utenti, AddressOf ScaricaUtenteNP, AddressOf AggiornaUtenteDaCentraleNP, "Utente.dat", 1657),
        New ScaricoStepStruct(0, 121, 4, 0, 0, AddressOf ScaricaUtenteNP, AddressOf AggiornaUtenteDaCentraleNP, "Utente.dat", 1897),
        New ScaricoStepStruct(0, 121, 0, 0, 0, AddressOf ScaricaUtenteNP, AddressOf AggiornaUtenteDaCentraleNP, "Utente.dat", 1899),
        New ScaricoStepStruct(0, 8, 0, 0, 0, AddressOf ScaricaFeste, AddressOf AggiornaFesteDaCentrale, "Festa.dat", 1659),
        New ScaricoStepStruct(0, 139, 0, NMAXs.Areas, NMAXs.GruppiAzioni, AddressOf fmainform.ScaricaAzioniNP, AddressOf AggiornaAzioneDaCentraleNP, "AzioniArea.dat", 1660),
        New ScaricoStepStruct(0, 137, 0, NMAXs.TagsGroups, 0, AddressOf fmainform.ScaricaChiaviElNP, AddressOf LeggiTagsNP, "Tags.dat", 1649),
        New ScaricoStepStruct(1, 126, 0, 0, 0, AddressOf ScaricaModuliEsterni, AddressOf AggiornaModProDaCentrale, "ModPro.dat", 1793),
        New ScaricoStepStruct(1, 11, 4, NMAXs.NomiCanali, 0, AddressOf fmainform.ScaricaNomiShort, AddressOf LeggiNomiShort, "NomiParca.dat", 1644),
        New ScaricoStepStruct(1, 11, 5, NMAXs.NomiConnessioni, 0, AddressOf fmainform.ScaricaNomiShort, AddressOf LeggiNomiShort, "NomiConn.dat", 1646),
        New ScaricoStepStruct(1, 133, 0, 0, 0, AddressOf ScaricaDiallerNP, AddressOf AggiornaDiallerDaCentraleNP, "Dialler.dat", 1661),
        New ScaricoStepStruct(1, 134, 0, 0, 0, AddressOf ScaricaDiallerArea, AddressOf AggiornaDiallerAreaDaCentrale, "Dialler.dat", 1661),
        New ScaricoStepStruct(1, 128, 0, 0, NMAXs.Canali, AddressOf ScaricaCanali, AddressOf LeggiCanali, "Canale.dat", 1662),
        New ScaricoStepStruct(1, 129, 0, 0, NMAXs.Canali, AddressOf ScaricaCanaleAD1, AddressOf LeggiCanali, "Canale.dat", 1662),
        New ScaricoStepStruct(1, 130, 0, 0, NMAXs.Canali, AddressOf ScaricaCanaleAD2, AddressOf LeggiCanali, "Canale.dat", 1662),
        New ScaricoStepStruct(1, 119, 2, NMAXs.GruppiEventiUscite, NMAXs.Canali, AddressOf ScaricaEventiNP, AddressOf LeggiEventiNP, "Uscita.dat", 8018),
        New ScaricoStepStruct(1, 127, 0, 0, NMAXs.Connessioni, AddressOf ScaricaRubricaNP, AddressOf AggiornaRubricaDaCentraleNP, "Connessione.dat", 1663),
        New ScaricoStepStruct(1, 143, 0, 0, 0, AddressOf ScaricaConfLAN, AddressOf LeggiConfModLAN, "Lan.dat", 9038),
        New ScaricoStepStruct(1, 144, 0, 0, 0, AddressOf ScaricaCommonConfIFR, AddressOf LeggiCommonConfIFR, "IFR.dat", 9161),
        New ScaricoStepStruct(1, 145, 0, 0, 0, AddressOf ScaricaDevNumIFR, AddressOf LeggiDevNumIFR, "IFR.dat", 9161),
        New ScaricoStepStruct(1, 146, 0, 0, NMAXs.ModWLDevices, AddressOf ScaricaDevStructIFR, AddressOf LeggiDevStructIFR, "IFR.dat", 9163),
        New ScaricoStepStruct(1, 146, 1, 0, NMAXs.ModWLDevices, AddressOf ScaricaDevStructIFR, AddressOf LeggiDevStructIFR, "IFR.dat", 9164),
        New ScaricoStepStruct(1, 146, 2, 0, NMAXs.ModWLDevices, AddressOf ScaricaDevStructIFR, AddressOf LeggiDevStructIFR, "IFR.dat", 9165),
        New ScaricoStepStruct(1, 146, 3, 0, NMAXs.ModWLDevices, AddressOf ScaricaDevStructIFR, AddressOf LeggiDevStructIFR, "IFR.dat", 9166),
        New ScaricoStepStruct(1, 147, 0, NMAXs.ModWLRCKeys, NMAXs.ModWLDevices, AddressOf ScaricaKeyStructIFR, AddressOf LeggiKeyStructIFR, "IFR.dat", 9165),
        New ScaricoStepStruct(1, 148, 0, 0, NMAXs.ModWLModules, AddressOf ScaricamodVirtStructIFR, AddressOf LeggiModVirtStructIFR, "IFR.dat", 9163),
        New ScaricoStepStruct(1, 148, 1, 0, NMAXs.ModWLModules, AddressOf ScaricamodVirtStructIFR, AddressOf LeggiModVirtStructIFR, "IFR.dat", 9164),
        New ScaricoStepStruct(0, 136, 0, NMAXs.GruppiEventi, 0, AddressOf ScaricaEventiMemoriaNP, Nothing, "EvA{0}.dat", 1664)
    }

    ''' <summary>
    ''' Request delegate. filename is passed ByRef, so the request can rewrite the path that
    ''' VerificaInvio later waits for. Returning False makes InviaPacchettoRichiesta report GoNext,
    ''' and the step is then skipped without waiting for any answer.
    ''' </summary>
    Public Delegate Function InviaRichiestaFn(ByRef filename As String, ByVal index As Integer, ByVal Family As Integer, ByVal Group As Integer) As Boolean
    ''' <summary>
    ''' Response delegate, called by VerificaInvio only once the response file exists. True accepts
    ''' the answer and clears SCSM.Filename. False leaves the machine in Receive, so the same file
    ''' is offered again on the next call. Handlers may queue further steps with AddScaricoStep.
    ''' </summary>
    Public Delegate Function ElaboraRispostaFn(ByRef filename As String, ByVal index As Integer, ByVal Family As Integer, ByVal Group As Integer) As Boolean

    ''' <summary>
    ''' States of ScaricoCompletoSM, one transition per call. Start picks the first step. Send
    ''' issues requests until one needs an answer. Receive polls for that answer. Err cleans up
    ''' after a failure and then moves to Fine. Fine runs the completion work for the selected
    ''' action and returns to Idle.
    ''' </summary>
    Public Enum Op As Integer
        Idle
        Send
        Receive
        Err
        Start
        Fine
    End Enum

    Public Enum CFG As Integer
        Centrale
        MPE
    End Enum
    ''' <summary>
    ''' Results of InviaPacchettoRichiesta and VerificaInvio. InviaPacchettoRichiesta returns the
    ''' literal 0, which is OK here. The Send loop stops on n = 0, which is exactly OK.
    ''' </summary>
    Public Enum ResCode As Integer
        Err = -1
        OK
        GoNext
    End Enum
    ''' <summary>
    ''' Family values of the opcode 146 rows. ScaricaDevStructIFR picks the device count limit by
    ''' these values.
    ''' </summary>
    Public Enum ModWLDevFamilies As Integer
        Sensor
        Siren
        RemoteControl
        Keypad
    End Enum
    ''' <summary>
    ''' One row of ScaricoOps. Family identifies the row together with opcode. max and Group are not
    ''' counts but NMAXs codes that GetNMAXValue turns into counts: max gives the number of indexes,
    ''' and Group gives the number of groups per index. Either may be NMAXs.None, meaning a single
    ''' one.
    ''' </summary>
    Public Structure ScaricoStepStruct
        Public opcode As Integer
        Public max As Integer
        Public Filename As String
        Public InviaRichiesta As InviaRichiestaFn
        Public ElaboraRisposta As ElaboraRispostaFn
        Public ResStr As Integer
        Public Family As Integer
        Public Group As Integer
        ''' <summary>
        ''' 0 for rows addressed to INDIRIZZO_CENTRALE, 1 for rows addressed to modules. Only
        ''' GetListStepFamilies reads it, when a wildcard Family is expanded.
        ''' </summary>
        Public DestModule As Integer

        ''' <summary>
        ''' Parameter order differs from field order: P1 goes to Family, p2 to Group and n_max to
        ''' max. That is why each table row reads Family, group code, index code.
        ''' </summary>
        Public Sub New(ByVal dm As Integer, ByVal op As Integer, ByVal P1 As Integer, ByVal p2 As Integer, ByVal n_max As Integer, ByVal sfun As InviaRichiestaFn, ByVal ifun As ElaboraRispostaFn, ByVal file As String, ByVal res As Integer)
            Me.opcode = op
            Me.max = n_max
            Filename = file
            Me.InviaRichiesta = sfun
            ResStr = res
            Me.ElaboraRisposta = ifun
            Family = P1
            Group = p2
            DestModule = dm
        End Sub
    End Structure

    ''' <summary>
    ''' Res, when nonzero, replaces the row's caption id in InviaPacchettoRichiesta. ProgressStr is
    ''' appended to the caption, and ProssimoInvio rebuilds it for each step.
    ''' </summary>
    Public Structure SCSM_Struct
        Public Operation As Integer
        Public CurrentOp As Integer
        Public Res As Integer
        Public CurrentOpcode As Integer
        Public IndiceCorrente As Integer
        Public Filename As String
        Public Par1 As Integer
        Public Par2 As Integer
        Public ProgressStr As String
        Public CurrentStep As ScaricoStep
    End Structure
    ''' <summary>
    ''' One queued request. Unlike ScaricoStepStruct, Index and Group here are actual numbers.
    ''' Family, Index or Group may instead be SCSM_ALL, a wildcard that ProssimoInvio replaces with
    ''' every value the matching row allows. ModuleAddress is INDIRIZZO_CENTRALE for the panel
    ''' itself and a module number otherwise.
    ''' </summary>
    Public Structure ScaricoStep
        Public Opcode As Integer
        Public Family As Integer
        Public Index As Integer
        Public Group As Integer
        Public ModuleAddress As Integer
    End Structure
    Public Enum TipoEventi As Integer
        Uscite
        LedTastiere
        Canali
    End Enum

    ''' <summary>
    ''' The table and GetNMAXValue refer to these codes by name. Only None's numeric value matters:
    ''' InviaPacchettoRichiesta and ProssimoInvio compare the stored codes against 0 to mean "no
    ''' count".
    ''' </summary>
    Public Enum NMAXs As Integer
        None
        Tastiere
        Inseritori
        Moduli_Input
        Moduli_Output
        MPE
        NomiLinee
        NomiUscite
        NomiPartizioni
        NomiTastiere
        NomiInseritori
        NomiModuliInput
        NomiModuliOutput
        NomiUtenti
        NomiAzioni
        NomiMPE
        NomiCanali
        NomiConnessioni
        Partizioni
        Linee
        LineePiu1
        Supertasti
        Uscite
        Led
        GruppiEventiUscite
        Utenti
        Canali
        Connessioni
        TagsGroups
        AreaGroups
        SerialsTastiere
        SerialsInseritori
        SerialsMod_Ingresso
        SerialsMod_Uscita
        SerialsMPE
        GruppiEventi
        GruppiAzioni
        Areas
        ModWLFamilies
        ModWLDevices
        ModWLRCKeys
        ModWLModules
    End Enum

    ''' <summary>
    ''' Joins the arguments with a comma after each one, so the result always ends with a comma when
    ''' any argument is given.
    ''' </summary>
    Private Function Params2String(ParamArray var() As VariantType) As String
        Dim i As Integer
        Dim s As String = ""
        For i = LBound(var) To UBound(var)
            s &= var(i) & ","
        Next
        Return s
    End Function
    ''' <summary>
    ''' Appends to the tail of ListStep, so a step added by a response handler runs after everything
    ''' already waiting. Any of family, Index and Group may be SCSM_ALL. The default address
    ''' &amp;H1E equals INDIRIZZO_CENTRALE.
    ''' </summary>
    Public Sub AddScaricoStep(ByVal opcode As Integer, Optional ByVal family As Integer = 0, Optional ByVal Index As Integer = 0, Optional ByVal Group As Integer = 0, Optional ByVal module_address As Integer = &H1E)
        Dim ss As ScaricoStep
        ss.Opcode = opcode
        ss.Family = family
        ss.Index = Index
        ss.Group = Group
        ss.ModuleAddress = module_address
        ListStep.Enqueue(ss)
    End Sub

    ''' <summary>
    ''' Every state other than Idle counts as running, including Err and Fine. Those states still
    ''' need one more call of ScaricoCompletoSM to finish their cleanup.
    ''' </summary>
    Function isScaricoSMRunning() As Boolean
        fmainform.ADebug("isScaricoSMRunning " & SCSM.Operation)
        Select Case SCSM.Operation
            Case Op.Send, Op.Start, Op.Receive, Op.Err, Op.Fine
                Return True
        End Select
        Return False
    End Function

    ''' <summary>
    ''' Seeds the queue from AzioneSelezionata. Action 1 queues six central steps ending with opcode
    ''' 140. Actions 3 and 6 queue only opcode 140, whose handler LeggiCRC_B then decides what else
    ''' to read. Any other action leaves the queue empty, so Start goes straight to Fine.
    ''' </summary>
    Public Sub IniziaScaricoCompletoSM()
        ' The queue exists only after this first call. AddScaricoStep and ProssimoInvio both use
        ' it without checking.
        If ListStep Is Nothing Then
            ListStep = New Queue(Of ScaricoStep)
        Else
            ListStep.Clear()
        End If
        Select Case AzioneSelezionata
            Case 1
                AddScaricoStep(141, 0, 0, 0, INDIRIZZO_CENTRALE)
                AddScaricoStep(160, 0, 0, 0, INDIRIZZO_CENTRALE)
                AddScaricoStep(113, 0, 0, 0, INDIRIZZO_CENTRALE)
                AddScaricoStep(122, 0, 0, 0, INDIRIZZO_CENTRALE)
                AddScaricoStep(6, 0, 0, 0, INDIRIZZO_CENTRALE)
                AddScaricoStep(140, 0, 0, 0, INDIRIZZO_CENTRALE)

            Case 3, 6
                AddScaricoStep(140, 0, 0, 0, INDIRIZZO_CENTRALE)
        End Select
        ' Only arms the machine. The work happens in later calls to ScaricoCompletoSM.
        SCSM.Operation = Op.Start
    End Sub

    ''' <summary>
    ''' Jumps straight to Idle, so the cleanup done by Err and Fine does not run. That cleanup
    ''' covers the gauge bar, the menus and AzioneSelezionata.
    ''' </summary>
    Sub StopScaricoSM()
        SCSM.Operation = Op.Idle
    End Sub

    ''' <summary>
    ''' Performs one transition per call and does not loop to the end. It must be called again and
    ''' again until Operation is back at Idle.
    ''' </summary>
    Sub ScaricoCompletoSM()
        Select Case SCSM.Operation
            Case Op.Start
                ' Resets the per-step fields so the first InviaPacchettoRichiesta builds a new
                ' file name and caption.
                SCSM.CurrentOp = 0
                SCSM.Filename = ""
                SCSM.IndiceCorrente = 0
                SCSM.Par1 = 0
                SCSM.Par2 = 0
                SCSM.ProgressStr = ""
                If ProssimoInvio() Then
                    SCSM.Operation = Op.Send
                Else
                    SCSM.Operation = Op.Fine
                End If
                N_Attempt = 0
            Case Op.Send
                ' N_Attempt is incremented on every entry to Send. It is reset at Start, when a
                ' step is skipped, and when a response is accepted. Once it exceeds 5, the run is
                ' stopped through Err.
                N_Attempt += 1S
                If N_Attempt <= 5 Then
                    Dim n As Integer = 0
                    ' Loops so that consecutive skipped steps pass in a single call. It stops when
                    ' a request was issued (n = 0) or when the queue is exhausted, where n is
                    ' forced to 0. Example: most of the 256 event groups queued for an output are
                    ' skipped here at once when ScaricaEventiNP declines them.
                    Do
                        n = InviaPacchettoRichiesta()
                        Select Case n
                            Case ResCode.Err   'Errore
                            Case ResCode.OK   'Pacchetto inviato con successo
                                SCSM.Operation = Op.Receive
                            Case ResCode.GoNext
                                If ProssimoInvio() Then
                                    N_Attempt = 0
                                    SCSM.Operation = Op.Send
                                Else
                                    SCSM.Operation = Op.Fine
                                    n = 0
                                End If
                        End Select
                    Loop Until n = 0
                Else
                    ' The attempt limit was exceeded. Err performs the cleanup on the next call.
                    MsgBox("Send Error", MsgBoxStyle.Critical)
                    SCSM.Operation = Op.Err
                End If
            Case Op.Receive
                ' VerificaInvio returns Err while the response file is missing or its handler
                ' rejects it. The state stays Receive, so the next call simply polls again.
                Dim ris As Integer = VerificaInvio()
                Select Case ris
                    Case ResCode.Err   'Risposta Errata
                    Case ResCode.OK   'Risposta corretta
                        N_Attempt = 0
                        ' After the opcode 141 step the run is aborted when the panel's major
                        ' firmware version is below PrimaVersioneEvo(). The download object is
                        ' checked first, then the events object. With neither present there is no
                        ' check.
                        If SCSM.CurrentStep.Opcode = 141 Then
                            Dim bCentOvermax As Boolean
                            Dim Modello As Byte
                            If Not (CentraleXScarico Is Nothing) Then
                                Try
                                    ' Takes the text before the first dot, e.g. "3" from "3.10",
                                    ' and compares it with PrimaVersioneEvo(). And is not
                                    ' short-circuit, so the split always runs. Any exception
                                    ' counts as "not below".
                                    bCentOvermax = (CentraleXScarico.FirmWare <> "") And (CentraleXScarico.FirmWare.Split(".")(0) < PrimaVersioneEvo())
                                    Modello = CentraleXScarico.ModelloCentrale
                                Catch ex As Exception
                                    bCentOvermax = False
                                End Try
                            ElseIf Not (CentraleXEventi Is Nothing) Then
                                Try
                                    bCentOvermax = (CentraleXEventi.FirmWare <> "") And (CentraleXEventi.FirmWare.Split(".")(0) < PrimaVersioneEvo())
                                    Modello = CentraleXEventi.ModelloCentrale
                                Catch ex As Exception
                                    bCentOvermax = False
                                End Try
                            Else
                                bCentOvermax = False
                            End If
                            ' The message is a base string plus a second part chosen by
                            ' Is_Pro_Model. Going to Err abandons the rest of the queue, and Err
                            ' then calls Connetti(False).
                            If bCentOvermax Then
                                Dim S As String = GetLocaleString(IDLingua, "str" & 8129) & vbCrLf & vbCrLf
                                If Is_Pro_Model(Modello) Then
                                    S = S & GetLocaleString(IDLingua, "str" & 8130)
                                Else
                                    S = S & GetLocaleString(IDLingua, "str" & 8131)
                                End If
                                MsgBox(S, MsgBoxStyle.Critical)

                                SCSM.Operation = Op.Err
                                Exit Sub
                            Else

                                If ProssimoInvio() Then
                                    SCSM.Operation = Op.Send
                                Else
                                    SCSM.Operation = Op.Fine
                                End If
                            End If
                        Else
                            If ProssimoInvio() Then
                                SCSM.Operation = Op.Send
                            Else
                                SCSM.Operation = Op.Fine
                            End If
                        End If
                    ' Goes back to Send without taking a new step from the queue, so the same
                    ' CurrentStep is requested again.
                    Case ResCode.GoNext   'Risposta corretta ed endstep raggiunto. Vado al prossimo
                        SCSM.Operation = Op.Send
                End Select
            ' Sets AzioneSelezionata to 0 before moving to Fine. Fine's per-action completion is
            ' therefore skipped, and only its common reset runs.
            Case Op.Err
                fmainform.VisualizzaGaugeBar(False)
                AzioneSelezionata = 0
                fmainform.ReqDaEvadereUp = OpCodeConst.Op0
                DAINVIO = False
                SetToBeSend(False)
                fmainform.Connetti(False)
                SCSM.Filename = ""
                SCSM.Operation = Op.Fine
            ' Runs the completion work of the action that started the run. Action 1 validates and
            ' opens the downloaded panel and clears its CRC-modified flag. Action 6 shows the
            ' monitor. Action 3 shows the events window and fills its grid for every event packet
            ' 0..NMAX_PAC_EV-1.
            Case Op.Fine
                ' Set first, so isScaricoSMRunning already reports the machine as stopped while
                ' the completion work below runs.
                SCSM.Operation = Op.Idle
                Select Case AzioneSelezionata
                    Case 1
                        CentraleXScarico.VerificaLineeUscite()
                        CentraleXScarico.VerificaDatiCaricati()
                        DAINVIO = False
                        fmainform.ApriScaricato(True)
                        ' The CRC stored by LeggiCRC_B is dumped. The panel is then marked as not
                        ' modified and not to be sent.
                        DumpCRC(CentraleCorrente.CodiceCRC)
                        BloccaChildForm(True)
                        CentraleCorrente.ClearCRCModificato()
                        SetToBeSend(False)
                    Case 6
                        frmMonitor.Show()
                        fmainform.LclCE64DRv.forceScarico = False
                        fmainform.SetAllMenu(False)
                        fmainform.cmdChSessione.Enabled = True
                    Case 3
                        Dim n As Integer
                        ' The events window is shown only when it is not already Disponibile.
                        If (Not frmEventi.Disponibile) Then frmEventi.Show()
                        For n = 0 To NMAX_PAC_EV - 1
                            frmEventi.RiempiGrigliaEventiNP(n)
                        Next
                        fmainform.AbilitaMenu()
                        fmainform.SetAllMenu(True)
                End Select
                ' Common reset, reached both after a successful run and after one ended through
                ' Err.
                fmainform.ReqDaEvadereUp = OpCodeConst.Op0
                AzioneSelezionata = 0
                fmainform.VisualizzaGaugeBar(False)
        End Select

    End Sub

    ''' <summary>
    ''' Issues the request for SCSM.CurrentStep using row ScaricoOps(SCSM.CurrentOp), then updates
    ''' the gauge bar and caption. Returns GoNext when the row's request delegate declines the step.
    ''' Returns 0 (OK) otherwise, including for rows without a request delegate.
    ''' </summary>
    Private Function InviaPacchettoRichiesta() As Integer
        Dim s As String = ""
        With ScaricoOps(SCSM.CurrentOp)
            ' The path is built only when empty. ProssimoInvio clears it for every new step, and
            ' VerificaInvio clears it after an accepted answer. A repeated request therefore keeps
            ' any name the request delegate rewrote.
            If SCSM.Filename = "" Then
                SCSM.Filename = NEW_DRV_PATH & .Filename
            End If

            ' Tells the form which address the request is for before the delegate runs.
            fmainform.IndirizzoModulo = SCSM.CurrentStep.ModuleAddress
            ' Caption: the localized text for SCSM.Res when it is nonzero, otherwise for the row's
            ' ResStr. It is followed by ProgressStr and "...".
            s = GetLocaleString(IDLingua, "str" & IIf(SCSM.Res <> 0, SCSM.Res, .ResStr)) & " " & SCSM.ProgressStr & "..."
            If Not IsNothing(.InviaRichiesta) Then
                If Not .InviaRichiesta(SCSM.Filename, SCSM.CurrentStep.Index, SCSM.CurrentStep.Family, SCSM.CurrentStep.Group) Then
                    Return ResCode.GoNext
                End If
            End If
            ' Gauge total is the row's index count times its group count, each taken as at least
            ' 1. Example: an output events row (max Uscite, Group GruppiEventiUscite) gives
            ' NMAX_USCITE × 256.
            Dim n As Integer = (IIf(GetNMAXValue(.max) > 0, GetNMAXValue(.max), 1) * IIf(GetNMAXValue(.Group) > 0, GetNMAXValue(.Group), 1))
            Dim j As Integer
            ' Gauge position. With no group code it is the step Index, or 1 when the row has no
            ' index count. With a group code but no index count it is the step Group. With both it
            ' is (Group - 1) × index count + Index; Group 2 and Index 3 with 8 indexes gives 11.
            ' Group 0 gives Index alone.
            If .Group = 0 Then
                j = IIf(GetNMAXValue(.max) > 0, SCSM.CurrentStep.Index, 1)
            Else
                If (GetNMAXValue(.max) = 0) Then
                    j = IIf(.Group > 0, SCSM.CurrentStep.Group, 1)
                Else
                    j = IIf(SCSM.CurrentStep.Group > 0, (SCSM.CurrentStep.Group - 1) * GetNMAXValue(.max), 0) + SCSM.CurrentStep.Index
                End If
            End If

            frmMain.AggiornaGaugeBar(0, n, j, s)
        End With
        fmainform.ScriviCaption(s)
        ' 0 equals ResCode.OK, which moves the machine to Receive.
        Return 0
    End Function

    ''' <summary>
    ''' Returns OK once the response file exists and the row's response delegate accepts it, or when
    ''' the row has no delegate. Otherwise it returns Err, so Receive keeps polling. FileDump runs
    ''' on every attempt, before the delegate sees the file.
    ''' </summary>
    Private Function VerificaInvio() As Integer
        Dim ris As Integer = -1
        If System.IO.File.Exists(SCSM.Filename) Then
            With ScaricoOps(SCSM.CurrentOp)
                If Not IsNothing(.ElaboraRisposta) Then
                    FileDump(SCSM.Filename)
                    If .ElaboraRisposta(SCSM.Filename, SCSM.CurrentStep.Index, SCSM.CurrentStep.Family, SCSM.CurrentStep.Group) Then
                        ' Clearing the name lets the next InviaPacchettoRichiesta build a fresh
                        ' path.
                        SCSM.Filename = ""
                        ris = ResCode.OK
                    End If
                Else
                    ris = ResCode.OK
                End If
            End With
        End If
        Return ris
    End Function

    ''' <summary>
    ''' Lists the Family of every row with this opcode that matches the kind of address. Rows marked
    ''' 0 apply to INDIRIZZO_CENTRALE; rows marked 1 apply to any other address. Example: opcode 11
    ''' at the central address yields families 0, 1, 2, 7, 8, 9, 10, 16, 18, 17, and at a module
    ''' address it yields 4 and 5.
    ''' </summary>
    Private Function GetListStepFamilies(ByVal Opcode As Integer, Optional address As Integer = 0) As List(Of Integer)
        Dim l As List(Of Integer) = New List(Of Integer)
        For i As Integer = 0 To ScaricoOps.Length - 1
            ' And binds tighter than Or. The inner condition therefore reads "central row and
            ' central address, or module row and other address", and the opcode test applies to
            ' both.
            If (ScaricoOps(i).opcode = Opcode) And ((ScaricoOps(i).DestModule = 0) And (address = INDIRIZZO_CENTRALE) Or _
                                                    (ScaricoOps(i).DestModule = 1) And (address <> INDIRIZZO_CENTRALE)) Then
                l.Add(ScaricoOps(i).Family)
            End If
        Next
        Return l
    End Function

    ''' <summary>
    ''' Returns the first row with this opcode and family, or the first with this opcode alone when
    ''' famiglia is SCSM_ALL (the default). Not found is signalled by SCSM_ALL, which callers test
    ''' before indexing ScaricoOps. DestModule is ignored, so each (opcode, Family) pair must be
    ''' unique across central and module rows.
    ''' </summary>
    Private Function GetListStepIndex(ByVal opcode As Integer, Optional ByVal famiglia As Integer = &H8000) As Integer
        For i As Integer = 0 To ScaricoOps.Length - 1
            If famiglia = SCSM_ALL Then
                If ScaricoOps(i).opcode = opcode Then
                    Return i
                End If
            Else
                If (ScaricoOps(i).opcode = opcode) And (ScaricoOps(i).Family = famiglia) Then
                    Return i
                End If
            End If
        Next
        Return &H8000
    End Function

    ''' <summary>
    ''' Wildcard for the fields of ScaricoStep. It doubles as the not-found result of
    ''' GetListStepIndex.
    ''' </summary>
    Public Const SCSM_ALL As Integer = &H8000
    ''' <summary>
    ''' Address of the panel itself. Any other ModuleAddress selects the module rows and the module
    ''' objects.
    ''' </summary>
    Public Const INDIRIZZO_CENTRALE As Integer = &H1E

    ''' <summary>
    ''' Takes steps from the head of ListStep until it finds one without wildcards, then loads it
    ''' into SCSM. Wildcards are expanded in the order Family, Index, Group. Each expansion is
    ''' pushed to the tail and the loop continues, so expanded steps run after everything already
    ''' queued. Returns False when the queue is empty or any exception occurs, which ends the run
    ''' through Fine.
    ''' </summary>
    Private Function ProssimoInvio() As Boolean
        Dim metti_in_coda As Boolean = False
        Dim trovato As Boolean = False
        ' This check is outside the Try, so ListStep must already exist.
        If (ListStep.Count = 0) Then Return False
        While Not trovato
            Try
                ' Dequeue throws on an empty queue, and the Catch turns that into False. This
                ' happens when an expansion produced nothing and no other step was waiting.
                Dim ss As ScaricoStep = ListStep.Dequeue()
                ' Family expansion resets Group to 0 but keeps Index, so a wildcard Index is
                ' expanded when each copy returns to the head. Example: (11, ALL, ALL, ALL) at the
                ' central address becomes ten copies, for families 0, 1, 2, 7, 8, 9, 10, 16, 18
                ' and 17, each with Index still ALL.
                If ss.Family = SCSM_ALL Then
                    For Each fam As Integer In GetListStepFamilies(ss.Opcode, ss.ModuleAddress)
                        ss.Group = 0
                        ss.Family = fam
                        ListStep.Enqueue(ss)
                    Next
                    Continue While
                End If

                ' A row with no index count (max = None) gives only index 0; otherwise the
                ' expansion yields indexes 0..count-1. For rows with a group code, every index is
                ' multiplied by groups 0..count-1, which also replaces a wildcard Group. Example:
                ' each opcode 11 copy above becomes Index 0 with groups 0..ceil(N/8)-1. A step
                ' whose row is not found is dropped.
                If ss.Index = SCSM_ALL Then
                    Dim i As Integer = GetListStepIndex(ss.Opcode, ss.Family)
                    If i <> SCSM_ALL Then
                        For j As Integer = 0 To IIf(ScaricoOps(i).max = 0, 0, GetNMAXValue(ScaricoOps(i).max) - 1)
                            ss.Group = 0
                            ss.Index = j
                            If ScaricoOps(i).Group > 0 Then
                                For k As Integer = 0 To GetNMAXValue(ScaricoOps(i).Group) - 1
                                    ss.Group = k
                                    ListStep.Enqueue(ss)
                                Next
                            Else
                                ListStep.Enqueue(ss)
                            End If
                        Next
                    End If
                    Continue While
                End If
                ' Expands the group alone. Example: (119, 0, 5, ALL) from
                ' AggiornaUscitaDaCentraleNP becomes groups 0..255 for index 5.
                If ss.Group = SCSM_ALL Then
                    Dim i As Integer = GetListStepIndex(ss.Opcode, ss.Family)
                    If i <> SCSM_ALL Then
                        For j As Integer = 0 To GetNMAXValue(ScaricoOps(i).Group) - 1
                            ss.Group = j
                            ListStep.Enqueue(ss)
                        Next
                    End If
                    Continue While
                End If


                ' A concrete step whose (opcode, family) has no row leaves CurrentOp at SCSM_ALL.
                ' The table access just below then throws, and the Catch returns False, ending the
                ' run.
                SCSM.CurrentOp = GetListStepIndex(ss.Opcode, ss.Family)
                SCSM.CurrentStep = ss
                ' Clears the path so InviaPacchettoRichiesta builds a new one from the row.
                SCSM.Filename = ""
                If SCSM.CurrentOp <> SCSM_ALL Then
                    trovato = True
                End If


                ' Progress text is the 1-based index (Index 4 shows "5") for rows with an index
                ' count, except opcode 138, which shows none. For module steps, the module's name
                ' is appended, taken from the panel object of the current action.
                If GetNMAXValue(ScaricoOps(SCSM.CurrentOp).max) > 0 Then
                    SCSM.ProgressStr = ss.Index + 1
                    Select Case ScaricoOps(SCSM.CurrentOp).opcode
                        Case 138
                            SCSM.ProgressStr = ""
                    End Select
                Else
                    SCSM.ProgressStr = ""
                End If
                If ss.ModuleAddress <> &H1E Then
                    Dim x As CModuloEsterno = Nothing
                    Select Case AzioneSelezionata
                        Case 1
                            x = CentraleXScarico.GetMPE(SCSM.CurrentStep.ModuleAddress)
                        Case 6
                            x = CentraleXMonitor.GetMPE(SCSM.CurrentStep.ModuleAddress)
                        Case 3
                            x = CentraleXEventi.GetMPE(SCSM.CurrentStep.ModuleAddress)
                    End Select
                    If Not x Is Nothing Then
                        SCSM.ProgressStr &= " " & x.Nome
                    End If
                    x = Nothing
                End If

            Catch ex As Exception
                Return False
            End Try
        End While

        Return trovato
    End Function

    ''' <summary>
    ''' Reads into CentraleXScarico whatever AzioneSelezionata is. The same holds for the serial,
    ''' panel, timetable and partition handlers below.
    ''' </summary>
    Function LeggiStatoLinee(ByRef filename As String, ByVal index As Integer, ByVal Family As Integer, ByVal Group As Integer) As Boolean
        Return CentraleXScarico.LeggiStatoLinee(filename, index, Family, Group)
    End Function

    ''' <summary>
    ''' Forwards to the panel object of the current action: CentraleXScarico for 1, CentraleXMonitor
    ''' for 6, CentraleXEventi for 3. With any other action it returns False. VerificaInvio then
    ''' leaves the machine in Receive, offering the same file again.
    ''' </summary>
    Function LeggiVersioneFirmwareNP(ByRef filename As String, ByVal index As Integer, ByVal Family As Integer, ByVal Group As Integer) As Boolean
        Select Case AzioneSelezionata
            Case 1
                Return CentraleXScarico.LeggiVersioneFirmwareNP(filename, index, Family, Group)
            Case 6
                Return CentraleXMonitor.LeggiVersioneFirmwareNP(filename, index, Family, Group)
            Case 3
                Return CentraleXEventi.LeggiVersioneFirmwareNP(filename, index, Family, Group)
        End Select
        Return False
    End Function

    Function LeggiSerialeCentraleNP(ByRef filename As String, ByVal index As Integer, ByVal Family As Integer, ByVal Group As Integer) As Boolean
        Return CentraleXScarico.LeggiSerialeCentraleNP(filename, index, Family, Group)
    End Function

    Function AggiornaCentrale(ByRef filename As String, ByVal index As Integer, ByVal Family As Integer, ByVal Group As Integer) As Boolean
        Return CentraleXScarico.AggiornaCentrale(filename, index, Family, Group)
    End Function

    Function AggiornaProgOrDaCentrale(ByRef filename As String, ByVal index As Integer, ByVal Family As Integer, ByVal Group As Integer) As Boolean
        Return CentraleXScarico.AggiornaProgOrDaCentrale(filename, index, Family, Group)
    End Function

    ''' <summary>
    ''' Returns the first stored panel in ElencoCentrali of the model reported by
    ''' fmainform.ModelloDaCentrale() whose CodiceCRC equals crc byte by byte. Both CRCs are dumped
    ''' for each panel of the same model that does not match. Returns Nothing for an empty list or
    ''' no match.
    ''' </summary>
    Public Function CercaCentraleConCRC(ByVal crc As Byte()) As CCentrale
        Dim c As CCentrale
        If ElencoCentrali.Elenco.Count = 0 Then
            Return Nothing
        End If
        For Each c In ElencoCentrali.Elenco
            If c.ModelloCentrale = fmainform.ModelloDaCentrale() Then
                If c.CodiceCRC.SequenceEqual(crc) Then
                    Return c
                Else
                    DumpCRC(c.CodiceCRC)
                    DumpCRC(crc)
                End If
            End If
        Next

        Return Nothing
    End Function

    ''' <summary>
    ''' Handler of opcode 140, the step that steers most of the download: it reads a 106-byte CRC
    ''' block and queues the reads that block calls for. Array.Copy takes exactly al_CRC.Length
    ''' bytes, so the returned array must be at least that long. In action 1 at the central address,
    ''' VerificaCRCNP compares the new block with the stored CodiceCRC, so the comparison must come
    ''' before CodiceCRC is overwritten.
    ''' </summary>
    Function LeggiCRC_B(ByRef filename As String, ByVal index As Integer, ByVal Family As Integer, ByVal Group As Integer) As Boolean
        Dim al_CRC(105) As Byte
        Dim c As CCentrale
        Select Case AzioneSelezionata
            Case 1
                If SCSM.CurrentStep.ModuleAddress = INDIRIZZO_CENTRALE Then
                    Array.Copy(CentraleXScarico.LeggiCRC_B(filename, index, Family, Group), al_CRC, al_CRC.Length)
                    VerificaCRCNP(al_CRC, CentraleXScarico)
                    DumpCRC(CentraleXScarico.CodiceCRC)
                    DumpCRC(al_CRC)
                    CentraleXScarico.CodiceCRC = al_CRC
                    DumpCRC(CentraleXScarico.CodiceCRC)
                Else
                    Array.Copy(CentraleXScarico.LeggiCRCModuloMPE(), al_CRC, al_CRC.Length)
                    Dim mpe As CModuloEsterno = CentraleXScarico.GetMPE(SCSM.CurrentStep.ModuleAddress)
                    If Not (mpe Is Nothing) Then
                        If mpe.Presente Then
                            Select Case mpe.Tipo
                                Case Costanti.CModuloEsterno.TipoMPE.Sirena, Costanti.CModuloEsterno.TipoMPE.Ripetitore_Mag, Costanti.CModuloEsterno.TipoMPE.Ripetitore_Nie
                                    VerificaCRCCombinatoreEsterno(al_CRC, mpe)
                                Case Costanti.CModuloEsterno.TipoMPE.Allarme

                                    AddScaricoStep(143, 0, 0, 0, SCSM.CurrentStep.ModuleAddress)
                                Case Costanti.CModuloEsterno.TipoMPE.IFR
                                    AddScaricoStep(144, 0, 0, 0, SCSM.CurrentStep.ModuleAddress)
                                    AddScaricoStep(145, 0, 0, 0, SCSM.CurrentStep.ModuleAddress)
                            End Select
                        End If
                    End If
                End If
                Return True
            ' Action 6: a stored panel with the same model and CRC replaces CentraleXMonitor, and
            ' no further data is read. Otherwise the steps handled by LeggiVersioneFirmwareNP,
            ' LeggiInfoModuliNP, LeggiNomiShort, AggiornaTastieraDaCentraleNP,
            ' AggiornaAreaDaCentraleNP and AggiornaLineaDaCentraleNP are queued.
            Case 6

                Array.Copy(CentraleXMonitor.LeggiCRC_B(filename, index, Family, Group), al_CRC, al_CRC.Length)
                ' MIGRAZIONE
                c = CercaCentraleConCRC(al_CRC)
                If Not c Is Nothing Then
                    CentraleXMonitor = Nothing
                    CentraleXMonitor = c
                Else
                    AddScaricoStep(141, 0, 0, 0, INDIRIZZO_CENTRALE)
                    AddScaricoStep(12, SCSM_ALL, 0, 0, INDIRIZZO_CENTRALE)
                    AddScaricoStep(11, SCSM_ALL, SCSM_ALL, SCSM_ALL, INDIRIZZO_CENTRALE)
                    AddScaricoStep(124, 0, SCSM_ALL, 0, INDIRIZZO_CENTRALE)
                    AddScaricoStep(116, 0, 0, 0, INDIRIZZO_CENTRALE)
                    AddScaricoStep(117, 0, SCSM_ALL, 0, INDIRIZZO_CENTRALE)
                End If
                Return True
            Case 3
                Array.Copy(CentraleXEventi.LeggiCRC_B(filename, index, Family, Group), al_CRC, al_CRC.Length)
                ' MIGRAZIONE
                c = CercaCentraleConCRC(al_CRC)
                If Not c Is Nothing Then
                    CentraleXEventi = Nothing
                    CentraleXEventi = c
                Else
                    AddScaricoStep(141, 0, 0, 0, INDIRIZZO_CENTRALE)
                    AddScaricoStep(12, SCSM_ALL, 0, 0, INDIRIZZO_CENTRALE)
                    AddScaricoStep(11, SCSM_ALL, SCSM_ALL, SCSM_ALL, INDIRIZZO_CENTRALE)
                    AddScaricoStep(124, 0, SCSM_ALL, 0, INDIRIZZO_CENTRALE)
                    AddScaricoStep(116, 0, 0, 0, INDIRIZZO_CENTRALE)
                    AddScaricoStep(117, 0, SCSM_ALL, 0, INDIRIZZO_CENTRALE)
                End If

                ' In both cases action 3 queues opcode 136 for every event group, after the reads
                ' above. Its row has no response delegate, so each group counts as done as soon as
                ' its file exists.
                AddScaricoStep(136, 0, 0, SCSM_ALL, INDIRIZZO_CENTRALE)
                Return True
        End Select
        Return False
    End Function

    ''' <summary>
    ''' Queues one central read for each part of the block that IsDifferentOrModified reports, with
    ''' the part chosen by the second argument. One check can gate several steps: 21 gates opcodes
    ''' 138 family 0 and 124, 7 gates 13 and 117, and 1 gates 116 and 121. Family 10 of opcodes 138
    ''' and 12 is queued unconditionally, so LeggiInfoModuliNP always sees family 10 and queues the
    ''' per-module steps.
    ''' </summary>
    Private Sub VerificaCRCNP(ByVal CRC As Byte(), ByRef centrale As CCentrale)
        DumpCRC(CRC)
        DumpCRC(centrale.CodiceCRC)
        If centrale.IsDifferentOrModified(CRC, 21) Then AddScaricoStep(138, 0, 0, 0, INDIRIZZO_CENTRALE)
        If centrale.IsDifferentOrModified(CRC, 25) Then AddScaricoStep(138, 1, 0, 0, INDIRIZZO_CENTRALE)
        If centrale.IsDifferentOrModified(CRC, 29) Then AddScaricoStep(138, 2, 0, 0, INDIRIZZO_CENTRALE)
        If centrale.IsDifferentOrModified(CRC, 33) Then AddScaricoStep(138, 3, 0, 0, INDIRIZZO_CENTRALE)
        AddScaricoStep(138, 10, 0, 0, INDIRIZZO_CENTRALE)

        If centrale.IsDifferentOrModified(CRC, 19) Then AddScaricoStep(12, 0, 0, 0, INDIRIZZO_CENTRALE)
        If centrale.IsDifferentOrModified(CRC, 23) Then AddScaricoStep(12, 1, 0, 0, INDIRIZZO_CENTRALE)
        If centrale.IsDifferentOrModified(CRC, 27) Then AddScaricoStep(12, 2, 0, 0, INDIRIZZO_CENTRALE)
        If centrale.IsDifferentOrModified(CRC, 31) Then AddScaricoStep(12, 3, 0, 0, INDIRIZZO_CENTRALE)
        AddScaricoStep(12, 10, 0, 0, INDIRIZZO_CENTRALE)

        ' The wildcards let ProssimoInvio expand these into every family, index and group their
        ' rows define.
        If centrale.IsDifferentOrModified(CRC, 47) Then AddScaricoStep(11, SCSM_ALL, SCSM_ALL, SCSM_ALL, INDIRIZZO_CENTRALE)
        If centrale.IsDifferentOrModified(CRC, 39) Then AddScaricoStep(137, 0, 0, SCSM_ALL, INDIRIZZO_CENTRALE)
        If centrale.IsDifferentOrModified(CRC, 1) Then AddScaricoStep(116, 0, 0, 0, INDIRIZZO_CENTRALE)
        If centrale.IsDifferentOrModified(CRC, 5) Then AddScaricoStep(120, 0, SCSM_ALL, 0, INDIRIZZO_CENTRALE)
        If centrale.IsDifferentOrModified(CRC, 21) Then AddScaricoStep(124, 0, SCSM_ALL, 0, INDIRIZZO_CENTRALE)
        If centrale.IsDifferentOrModified(CRC, 7) Or centrale.IsDifferentOrModified(CRC, 11) Or centrale.IsDifferentOrModified(CRC, 29) Or centrale.IsDifferentOrModified(CRC, 33) Then
            AddScaricoStep(13, 2, SCSM_ALL, 0, INDIRIZZO_CENTRALE)
            AddScaricoStep(13, 3, SCSM_ALL, 0, INDIRIZZO_CENTRALE)
        End If
        If centrale.IsDifferentOrModified(CRC, 7) Then AddScaricoStep(117, 0, SCSM_ALL, 0, INDIRIZZO_CENTRALE)
        If centrale.IsDifferentOrModified(CRC, 11) Or centrale.IsDifferentOrModified(CRC, 13) Then AddScaricoStep(118, SCSM_ALL, SCSM_ALL, 0, INDIRIZZO_CENTRALE)
        If centrale.IsDifferentOrModified(CRC, 1) Or centrale.IsDifferentOrModified(CRC, 45) Then AddScaricoStep(121, SCSM_ALL, SCSM_ALL, 0, INDIRIZZO_CENTRALE)
        If centrale.IsDifferentOrModified(CRC, 43) Then AddScaricoStep(8, 0, 0, 0, INDIRIZZO_CENTRALE)
        If centrale.IsDifferentOrModified(CRC, 41) Then AddScaricoStep(139, 0, SCSM_ALL, 0, INDIRIZZO_CENTRALE)


    End Sub


    ''' <summary>
    ''' One check on the module's CRC gates the whole set of reads for that module: its two name
    ''' families, opcodes 133 and 134, and every channel and connection. All use Modulo.Numero as
    ''' the address, so they match module rows.
    ''' </summary>
    Private Sub VerificaCRCCombinatoreEsterno(ByRef CRC As Byte(), ByVal Modulo As CModuloEsterno)
        If Modulo.IsDifferentOrModified(CRC, 1) Then
            AddScaricoStep(11, 4, SCSM_ALL, 0, Modulo.Numero)
            AddScaricoStep(11, 5, SCSM_ALL, 0, Modulo.Numero)
            AddScaricoStep(133, 0, 0, 0, Modulo.Numero)

            AddScaricoStep(134, 0, 0, 0, Modulo.Numero)

            AddScaricoStep(128, 0, SCSM_ALL, 0, Modulo.Numero)
            AddScaricoStep(127, 0, SCSM_ALL, 0, Modulo.Numero)
        End If
    End Sub

    ''' <summary>
    ''' For family 10 the serials just read are copied into each external module through GetSerial,
    ''' keyed by the module's Numero. The return value is the read result and does not depend on the
    ''' copy.
    ''' </summary>
    Function LeggiSerialsModNP(ByRef filename As String, ByVal index As Integer, ByVal Family As Integer, ByVal Group As Integer) As Boolean
        Dim Ris As Boolean = CentraleXScarico.LeggiSerialsModNP(filename, index, Family, Group)
        If Family = 10 Then
            'Serial Moduli esterni Serial MPE
            For Each mpe As CModuloEsterno In CentraleXScarico.ModuliEsterni
                mpe.Serial = CentraleXScarico.GetSerial(Family, mpe.Numero)
            Next
        End If
        Return Ris
    End Function

    ''' <summary>
    ''' Family 10 starts the per-module chain. Each present, non-excluded module gets an opcode 126
    ''' step at its address, and its handler AggiornaModProDaCentrale queues further reads for that
    ''' module. Absent combinator modules have their channels and connections cleared. Action 1
    ''' walks the collection by position 1..NMAX_MPE; action 3 asks GetMPE for addresses
    ''' 0..NMAX_MPE-1.
    ''' </summary>
    Function LeggiInfoModuliNP(ByRef filename As String, ByVal index As Integer, ByVal Family As Integer, ByVal Group As Integer) As Boolean
        Select Case AzioneSelezionata
            Case 1
                CentraleXScarico.LeggiInfoModuliNP(filename, index, Family, Group)
                If Family = 10 Then
                    Dim mod_i As Integer
                    For mod_i = 0 To NMAX_MPE - 1
                        Dim m As CModuloEsterno = CentraleXScarico.ModuliEsterni.Item(mod_i + 1)
                        If m.Presente And Not m.Escluso Then
                            AddScaricoStep(126, 0, 0, 0, m.Numero)
                        End If
                        If m.IsCombinatore() And Not m.Presente Then
                            CType(m, CCTBUS).CancellaCanaliEConnessioni()
                        End If
                        m = Nothing

                    Next
                End If
                ' Returns True whatever the object's read returned, so this answer is always
                ' accepted.
                Return True
            Case 6
                CentraleXMonitor.LeggiInfoModuliNP(filename, index, Family, Group)
                Return True
            Case 3
                CentraleXEventi.LeggiInfoModuliNP(filename, index, Family, Group)
                If Family = 10 Then
                    Dim mod_i As Integer
                    Dim m As CModuloEsterno
                    For mod_i = 0 To NMAX_MPE - 1
                        m = CentraleXEventi.GetMPE(mod_i)
                        If Not IsNothing(m) Then
                            If m.Presente And Not m.Escluso Then
                                AddScaricoStep(126, 0, 0, 0, mod_i)
                            End If
                            If m.IsCombinatore() And Not m.Presente Then
                                CType(m, CCTBUS).CancellaCanaliEConnessioni()
                            End If
                            m = Nothing
                        End If
                    Next
                End If
                Return True
        End Select

        Return False
    End Function

    Function LeggiNomiShort(ByRef filename As String, ByVal index As Integer, ByVal Family As Integer, ByVal Group As Integer) As Boolean
        Select Case AzioneSelezionata
            Case 1
                Return CentraleXScarico.LeggiNomiShort(filename, index, Family, Group)
            Case 6
                Return CentraleXMonitor.LeggiNomiShort(filename, index, Family, Group)
            Case 3
                Return CentraleXEventi.LeggiNomiShort(filename, index, Family, Group)
        End Select

        Return False
    End Function

    Function AggiornaAreaDaCentraleNP(ByRef filename As String, ByVal index As Integer, ByVal Family As Integer, ByVal Group As Integer) As Boolean
        Select Case AzioneSelezionata
            Case 1
                Return CentraleXScarico.AggiornaAreaDaCentraleNP(filename, index, Family, Group)
            Case 6
                Return CentraleXMonitor.AggiornaAreaDaCentraleNP(filename, index, Family, Group)
            Case 3
                Return CentraleXEventi.AggiornaAreaDaCentraleNP(filename, index, Family, Group)
        End Select
        Return False
    End Function

    Function AggiornaPartizioneDaCentraleNP(ByRef filename As String, ByVal index As Integer, ByVal Family As Integer, ByVal Group As Integer) As Boolean
        Return CentraleXScarico.AggiornaPartizioneDaCentraleNP(filename, index, Family, Group)
    End Function

    'Cerco se la linea è definita, se esiste il nome file indicato ne verifico le caratteristiche altrimenti lo creo
    Function ScaricaLineaNP(ByRef nomefile As String, ByVal index As Integer, ByVal family As Integer, ByVal group As Integer) As Boolean
        Dim L As CLinea = Nothing
        Select Case AzioneSelezionata
            Case 1
                L = CType(CentraleXScarico.Linee.Item("L" & Format(index + 1, "00")), CLinea)
            Case 6
                L = CType(CentraleXMonitor.Linee.Item("L" & Format(index + 1, "00")), CLinea)
            Case 3
                L = CType(CentraleXEventi.Linee.Item("L" & Format(index + 1, "00")), CLinea)
        End Select

        If Not L Is Nothing Then
            If L.Definita Then
                fmainform.ScaricaLineaNP(nomefile, index, family, group)
                L = Nothing
                Return True
            End If
        End If
        L = Nothing
        Return False
    End Function

    ''' <summary>
    ''' In action 1, after the update, a line whose input module is wireless gets TipoRFL Wireless.
    ''' The module key is "I" plus ModuloIngressi in two digits, with no +1 offset, unlike the line
    ''' key.
    ''' </summary>
    Function AggiornaLineaDaCentraleNP(ByRef filename As String, ByVal index As Integer, ByVal Family As Integer, ByVal Group As Integer) As Boolean
        Dim ris As Boolean
        Select Case AzioneSelezionata
            Case 1
                ris = CentraleXScarico.AggiornaLineaDaCentraleNP(filename, index, Family, Group)
                Dim L As CLinea = CType(CentraleXScarico.Linee("L" & (index + 1).ToString("00")), CLinea)
                Dim M As CModuloInOut = CentraleXScarico.ModuliInput("I" & L.ModuloIngressi.ToString("00"))
                If (M IsNot Nothing) Then
                    If M.Wireless Then
                        fmainform.ADebug("Terminazione wireless per linea " & L.Nome & " " & CStr(L.ModuloIngressi))
                        L.TipoRFL = Costanti.RFL_IDX.Wireless
                    End If
                End If
                Return ris
            Case 6
                Return CentraleXMonitor.AggiornaLineaDaCentraleNP(filename, index, Family, Group)
            Case 3
                Return CentraleXEventi.AggiornaLineaDaCentraleNP(filename, index, Family, Group)
        End Select
        Return False
    End Function

    ''' <summary>
    ''' The key is "T" plus Numero in two digits with no offset, so index 0 looks up "T00". Only
    ''' present keypads are requested, and the form's result decides whether a response is awaited.
    ''' </summary>
    Function ScaricaTastieraNP(ByRef NomeFile As String, ByVal Numero As Short, ByVal family As Integer, ByVal group As Integer) As Boolean
        Dim T As CTastiera = Nothing
        Select Case AzioneSelezionata
            Case 1
                T = CType(CentraleXScarico.Tastiere("T" & Format(Numero, "00")), CTastiera)
            Case 6
                T = CType(CentraleXMonitor.Tastiere("T" & Format(Numero, "00")), CTastiera)
            Case 3
                T = CType(CentraleXEventi.Tastiere("T" & Format(Numero, "00")), CTastiera)
        End Select
        If Not T Is Nothing Then
            If T.Presente Then
                T = Nothing
                Return fmainform.ScaricaTastieraNP(NomeFile, Numero, family, group)
            End If
            T = Nothing
        End If
        Return False
    End Function

    ''' <summary>
    ''' In action 1 each ID returned by CentraleXScarico.AggiornaTastieraDaCentraleNP becomes an
    ''' opcode 125 step for this keypad index, with the ID as Group. The other actions only update
    ''' their own object.
    ''' </summary>
    Function AggiornaTastieraDaCentraleNP(ByRef filename As String, ByVal index As Integer, ByVal Family As Integer, ByVal Group As Integer) As Boolean
        Select Case AzioneSelezionata
            Case 1
                For Each Tas_ID As Integer In CentraleXScarico.AggiornaTastieraDaCentraleNP
                    AddScaricoStep(125, 0, index, Tas_ID, INDIRIZZO_CENTRALE)
                Next
                Return True
            Case 6
                CentraleXMonitor.AggiornaTastieraDaCentraleNP()
                Return True
            Case 3
                CentraleXEventi.AggiornaTastieraDaCentraleNP()
                Return True
        End Select
        Return False
    End Function

    ''' <summary>
    ''' Always accepted; the update goes into CentraleXScarico and does not use the file name.
    ''' </summary>
    Function AggiornaSupertasti(ByRef filename As String, ByVal index As Integer, ByVal Family As Integer, ByVal Group As Integer) As Boolean

        CentraleXScarico.AggiornaSupertasti()
        Return True
    End Function

    ''' <summary>
    ''' For index 0, which the index expansion issues first, this resets the lines (family 2) or
    ''' outputs (family 3) of CentraleXScarico. The reset happens before the first module of that
    ''' family is requested. Keys are "I" or "O" plus index in two digits. Only present modules are
    ''' requested; the rest are skipped.
    ''' </summary>
    Function ScaricaModuliIO(ByRef filename As String, ByVal index As Integer, ByVal Family As Integer, ByVal Group As Integer) As Boolean
        If (Family = 2) And (index = 0) Then
            CentraleXScarico.ResetLinee()
        End If

        If (Family = 3) And (index = 0) Then
            CentraleXScarico.ResetUscite()
        End If
        Select Case Family
            Case 2
                Dim m As CModuloInOut = CType(CentraleXScarico.ModuliInput("I" & Format(index, "00")), CModuloInOut)
                If Not m Is Nothing Then
                    If m.Presente Then
                        Return fmainform.ScaricaModuliIO(filename, index, Family, Group)
                    End If
                End If
            Case 3
                Dim m As CModuloInOut = CType(CentraleXScarico.ModuliOutput("O" & Format(index, "00")), CModuloInOut)
                If Not m Is Nothing Then
                    If m.Presente Then
                        Return fmainform.ScaricaModuliIO(filename, index, Family, Group)
                    End If
                End If
        End Select


        Return False
    End Function

    Function AggiornaModIODaCentrale(ByRef filename As String, ByVal index As Integer, ByVal Family As Integer, ByVal Group As Integer) As Boolean
        CentraleXScarico.AggiornaModIODaCentrale()
        Return True
    End Function

    ''' <summary>
    ''' When the update returns True, every event group of the same Family and index is queued
    ''' through the Group wildcard. The answer is accepted either way.
    ''' </summary>
    Function AggiornaUscitaDaCentraleNP(ByRef filename As String, ByVal index As Integer, ByVal Family As Integer, ByVal Group As Integer) As Boolean
        If CentraleXScarico.AggiornaUscitaDaCentraleNP() Then
            AddScaricoStep(119, Family, index, SCSM_ALL, INDIRIZZO_CENTRALE)
        End If
        Return True
    End Function

    ''' <summary>
    ''' Family 0 is an output, keyed "U" plus index + 1. Family 1 uses keypad "T" plus index \ 4, so
    ''' index 9 gives "T02". It is sent as number index + NMAX_USCITE, after all outputs. A missing
    ''' item (the lookup error is caught) or one not Definita or Presente makes the step be skipped.
    ''' </summary>
    Function ScaricaUscitaNP(ByRef filename As String, ByVal index As Integer, ByVal Family As Integer, ByVal Group As Integer) As Boolean
        Select Case Family
            Case 0
                Dim U As CUscita
                Try
                    U = CType(CentraleXScarico.Uscite("U" & Format(index + 1, "00")), CUscita)
                Catch ex As Exception
                    U = Nothing
                End Try
                If Not U Is Nothing Then
                    If U.Definita Then
                        fmainform.ScaricaUscitaNP(filename, CByte(index))
                        U = Nothing
                        Return True
                    End If
                End If
                U = Nothing
                Return False
            Case 1


                Dim T As CTastiera
                Try
                    T = CType(CentraleXScarico.Tastiere("T" & Format(index \ 4, "00")), CTastiera)
                Catch ex As Exception
                    T = Nothing
                End Try
                If Not T Is Nothing Then
                    If T.Presente Then
                        fmainform.ScaricaUscitaNP(filename, CByte(index + NMAX_USCITE))
                        T = Nothing
                        Return True
                    End If
                End If
                T = Nothing
                Return False
        End Select

        Return True
    End Function

    ''' <summary>
    ''' Group 0 is always requested. A later group is requested only while its item reports
    ''' MoreEvents. For families 0 and 1 the item is an output; family 1 adds NMAX_USCITE, so index
    ''' 0 gives "U" plus NMAX_USCITE + 1. For family 2 it is channel "N" plus index + 1 of the
    ''' current module. A False return skips the group without sending a request.
    ''' </summary>
    Function ScaricaEventiNP(ByRef filename As String, ByVal index As Integer, ByVal Family As Integer, ByVal Group As Integer) As Boolean

        Select Case Family
            Case 0, 1
                Dim U As CUscita = CType(CentraleXScarico.Uscite("U" & Format(IIf(Family = 1, index + NMAX_USCITE + 1, index + 1), "00")), CUscita)
                If Not IsNothing(U) Then
                    If Group <> 0 Then
                        If Not U.MoreEvents Then
                            U = Nothing
                            Return False
                        End If
                    End If
                Else
                    U = Nothing
                    Return False
                End If
                U = Nothing
            Case 2
                Dim C As CCanale = CType(CentraleXScarico.Item(SCSM.CurrentStep.ModuleAddress).Item("N" & (index + 1).ToString("00")), CCanale)
                If Not IsNothing(C) Then
                    If Group <> 0 Then
                        If Not C.MoreEvents Then
                            C = Nothing
                            Return False
                        End If
                    End If
                Else
                    C = Nothing
                    Return False
                End If
                C = Nothing
        End Select

        fmainform.IndirizzoModulo = SCSM.CurrentStep.ModuleAddress
        fmainform.ScaricaEventiNP(filename, index, Family, Group)
        Return True
    End Function

    ''' <summary>
    ''' Always accepted; the update goes into CentraleXScarico.
    ''' </summary>
    Function LeggiEventiNP(ByRef filename As String, ByVal index As Integer, ByVal Family As Integer, ByVal Group As Integer) As Boolean
        CentraleXScarico.LeggiEventiNP()
        Return True
    End Function

    ''' <summary>
    ''' The category in Family picks the protocol index. Keypad codes use Index as is. Master and
    ''' Installatore use NMAX_UTENTI_PROTOCOLLO and the number after it. Registro is skipped. Any
    ''' other family keeps Index unchanged.
    ''' </summary>
    Function ScaricaUtenteNP(ByRef filename As String, ByVal index As Integer, ByVal Family As Integer, ByVal Group As Integer) As Boolean
        Select Case Family
            Case Costanti.CUtente.Categorie.CodiciAccessoTastiera
            Case Costanti.CUtente.Categorie.Master
                fmainform.ADebug("Master")
                index = NMAX_UTENTI_PROTOCOLLO

                fmainform.ADebug("Index=" & index)
            Case Costanti.CUtente.Categorie.Installatore
                index = NMAX_UTENTI_PROTOCOLLO + 1
                fmainform.ADebug("Installatore")
                fmainform.ADebug("Index=" & index)
            Case Costanti.CUtente.Categorie.Registro
                Return False
        End Select
        fmainform.ScaricaUtenteNP(filename, index)
        Return True
    End Function

    Function AggiornaUtenteDaCentraleNP(ByRef filename As String, ByVal index As Integer, ByVal Family As Integer, ByVal Group As Integer) As Boolean
        CentraleXScarico.AggiornaUtenteDaCentraleNP()
        Return True
    End Function

    ''' <summary>
    ''' The holidays of CentraleXScarico are cleared before the request is sent.
    ''' </summary>
    Public Function ScaricaFeste(ByRef filename As String, ByVal index As Integer, ByVal Family As Integer, ByVal Group As Integer) As Boolean
        CentraleXScarico.AzzeraFeste()
        fmainform.ScaricaFeste(filename)
        Return True
    End Function
    Function AggiornaFesteDaCentrale(ByRef filename As String, ByVal index As Integer, ByVal Family As Integer, ByVal Group As Integer) As Boolean
        CentraleXScarico.AggiornaFesteDaCentrale()
        Return True
    End Function

    Function AggiornaAzioneDaCentraleNP(ByRef filename As String, ByVal index As Integer, ByVal Family As Integer, ByVal Group As Integer) As Boolean
        CentraleXScarico.AggiornaAzioneDaCentraleNP()
        Return True
    End Function

    Function LeggiTagsNP(ByRef filename As String, ByVal index As Integer, ByVal Family As Integer, ByVal Group As Integer) As Boolean
        CentraleXScarico.LeggiTagsNP()
        Return True
    End Function

    Function ScaricaModuliEsterni(ByRef filename As String, ByVal index As Integer, ByVal Family As Integer, ByVal Group As Integer) As Boolean
        fmainform.IndirizzoModulo = SCSM.CurrentStep.ModuleAddress
        fmainform.ScaricaModuliEsterni(filename)
        Return True
    End Function

    ''' <summary>
    ''' Action 1 reads the module type and applies it with ChangeMPEType, and warns about an Allarme
    ''' module whose version is below "1.2". It then queues opcode 140 at the module's address, so
    ''' LeggiCRC_B checks that module's CRC. Action 3 instead queues the module's two name families
    ''' for Sirena and repeater types. Other actions return False, which keeps the machine in
    ''' Receive.
    ''' </summary>
    Function AggiornaModProDaCentrale(ByRef filename As String, ByVal index As Integer, ByVal Family As Integer, ByVal Group As Integer) As Boolean
        Dim a As Byte
        Select Case AzioneSelezionata
            Case 1
                a = CentraleXScarico.AggiornaModProDaCentrale(filename, CByte(SCSM.CurrentStep.ModuleAddress))
                CentraleXScarico.ChangeMPEType(SCSM.CurrentStep.ModuleAddress, a, &HFF)
                Dim mpe As CModuloEsterno = CentraleXScarico.GetMPE(SCSM.CurrentStep.ModuleAddress)

                If Not (mpe Is Nothing) Then
                    Select Case mpe.Tipo
                        Case Costanti.CModuloEsterno.TipoMPE.Allarme
                            If isVersionBelow(mpe.VersioneString, "1.2") Then
                                MsgBox(GetLocaleString(IDLingua, "str" & 9020) & ": " & mpe.Numero.ToString & vbCrLf & GetLocaleString(IDLingua, "str" & 9215) & vbCrLf & GetLocaleString(IDLingua, "str" & 9216), MsgBoxStyle.Information, GetLocaleString(IDLingua, "str" & 1862))
                            End If

                    End Select

                    AddScaricoStep(140, 0, 0, 0, SCSM.CurrentStep.ModuleAddress)
                End If

                Return True
            Case 3
                Dim mpe_j As CModuloEsterno
                a = CentraleXEventi.AggiornaModProDaCentrale(filename, CByte(SCSM.CurrentStep.ModuleAddress))
                mpe_j = CentraleXEventi.ModuliEsterni.Item("W" & Format(SCSM.CurrentStep.ModuleAddress, "00"))
                CentraleXEventi.ChangeMPEType(SCSM.CurrentStep.ModuleAddress, a, &HFF)
                mpe_j = CentraleXEventi.ModuliEsterni.Item("W" & Format(SCSM.CurrentStep.ModuleAddress, "00"))
                If Not (mpe_j Is Nothing) Then
                    Select Case mpe_j.Tipo
                        Case Costanti.CModuloEsterno.TipoMPE.Ripetitore_Mag, Costanti.CModuloEsterno.TipoMPE.Sirena, Costanti.CModuloEsterno.TipoMPE.Ripetitore_Nie
                            AddScaricoStep(11, 4, SCSM_ALL, 0, SCSM.CurrentStep.ModuleAddress)
                            AddScaricoStep(11, 5, SCSM_ALL, 0, SCSM.CurrentStep.ModuleAddress)
                    End Select
                End If
                Return True
        End Select
        Return False
    End Function

    'Invio di MPE type 5: Combinatore Telefonico
    Function ScaricaDiallerNP(ByRef filename As String, ByVal index As Integer, ByVal Family As Integer, ByVal Group As Integer) As Boolean
        fmainform.IndirizzoModulo = SCSM.CurrentStep.ModuleAddress
        fmainform.ScaricaDiallerNP(filename)
        Return True
    End Function

    Function AggiornaDiallerDaCentraleNP(ByRef filename As String, ByVal index As Integer, ByVal Family As Integer, ByVal Group As Integer) As Boolean
        DumpCRC(CentraleXScarico.CodiceCRC)
        CentraleXScarico.AggiornaDiallerDaCentraleNP(SCSM.CurrentStep.ModuleAddress)
        DumpCRC(CentraleXScarico.CodiceCRC)
        Return True
    End Function

    'Invio MPE type 5: Combinatore Telefonico
    Function ScaricaDiallerArea(ByRef filename As String, ByVal index As Integer, ByVal Family As Integer, ByVal Group As Integer) As Boolean
        fmainform.IndirizzoModulo = SCSM.CurrentStep.ModuleAddress
        fmainform.ScaricaDiallerArea(filename, CByte(Family))
        Return True
    End Function

    Function AggiornaDiallerAreaDaCentrale(ByRef filename As String, ByVal index As Integer, ByVal Family As Integer, ByVal Group As Integer) As Boolean
        CentraleXScarico.AggiornaDiallerAreaDaCentrale(SCSM.CurrentStep.ModuleAddress)
        Return True
    End Function


    'Invio MPE type 5: Combinatore Telefonico
    Function ScaricaCanali(ByRef filename As String, ByVal index As Integer, ByVal Family As Integer, ByVal Group As Integer) As Boolean
        Dim ris As Boolean = False
        fmainform.IndirizzoModulo = SCSM.CurrentStep.ModuleAddress
        Dim mpe As CModuloEsterno = CentraleXScarico.ModuliEsterni("W" & Format(SCSM.CurrentStep.ModuleAddress, "00"))
        If mpe IsNot Nothing Then
            If mpe.IsCombinatore() Then
                ' The cast to CCTBUS follows the IsCombinatore check.
                If index < CType(mpe, CCTBUS).NMAX_CANALI Then
                    Dim Canale As CCanale = CType(CentraleXScarico.Item(SCSM.CurrentStep.ModuleAddress)("N" & (index + 1).ToString("00")), CCanale)
                    If Canale IsNot Nothing Then 'Scarico il canale solo se non è nullo
                        Select Case Canale.Tipo
                            Case 1
                                fmainform.ScaricaCanaleNP(filename, CByte(index))
                            Case 0
                                AddScaricoStep(129, 0, index, 0, SCSM.CurrentStep.ModuleAddress)
                                AddScaricoStep(130, 0, index, 0, SCSM.CurrentStep.ModuleAddress)
                            Case 2
                                fmainform.ScaricaCanaleSMS(filename, CByte(index))
                            Case 3
                                fmainform.ScaricaCanaleTELE(filename, CByte(index))
                        End Select
                        Canale = Nothing
                        ris = True


                    End If
                End If
            End If
            mpe = Nothing
        End If

        Return ris
    End Function

    Function ScaricaCanaleAD1(ByRef filename As String, ByVal index As Integer, ByVal Family As Integer, ByVal Group As Integer) As Boolean
        fmainform.IndirizzoModulo = SCSM.CurrentStep.ModuleAddress
        fmainform.ScaricaCanaleAD1(filename, CByte(index))
        Return True
    End Function

    Function ScaricaCanaleAD2(ByRef filename As String, ByVal index As Integer, ByVal Family As Integer, ByVal Group As Integer) As Boolean
        fmainform.IndirizzoModulo = SCSM.CurrentStep.ModuleAddress
        fmainform.ScaricaCanaleAD2(filename, CByte(index))
        Return True
    End Function

    ''' <summary>
    ''' Shared by the rows of opcodes 128, 129 and 130. When the update returns True, the channel's
    ''' event groups are queued at the current module address.
    ''' </summary>
    Function LeggiCanali(ByRef filename As String, ByVal index As Integer, ByVal Family As Integer, ByVal Group As Integer) As Boolean
        If CentraleXScarico.AggiornaCanaleDaCentraleNP() Then
            AddScaricoStep(119, 2, index, SCSM_ALL, SCSM.CurrentStep.ModuleAddress)
        End If
        Return True
    End Function


    'Invio della rubrica
    Function ScaricaRubricaNP(ByRef filename As String, ByVal index As Integer, ByVal Family As Integer, ByVal Group As Integer) As Boolean
        Dim ris As Boolean = False
        fmainform.IndirizzoModulo = SCSM.CurrentStep.ModuleAddress
        Dim mpe As CModuloEsterno = CentraleXScarico.ModuliEsterni("W" & Format(SCSM.CurrentStep.ModuleAddress, "00"))
        If Not mpe Is Nothing Then
            If mpe.IsCombinatore() Then
                If index < CType(mpe, CCTBUS).NMAX_CONN Then
                    fmainform.ScaricaRubricaNP(filename, CByte(index))
                    ris = True
                End If
            End If
            mpe = Nothing
        End If
        Return ris
    End Function

    Function AggiornaRubricaDaCentraleNP(ByRef filename As String, ByVal index As Integer, ByVal Family As Integer, ByVal Group As Integer) As Boolean
        CentraleXScarico.AggiornaRubricaDaCentraleNP()
        Return True
    End Function

    Function ScaricaConfLAN(ByRef filename As String, ByVal index As Integer, ByVal Family As Integer, ByVal Group As Integer) As Boolean
        fmainform.IndirizzoModulo = SCSM.CurrentStep.ModuleAddress
        fmainform.ScaricaConfLAN(filename)
        Return True
    End Function
    ''' <summary>
    ''' Fills the "{0}" of the row's file name with Group + 1, so group 0 gives EvA1.dat. filename
    ''' is ByRef, so VerificaInvio waits for the filled name. The group number itself is passed to
    ''' the form as a byte.
    ''' </summary>
    Function ScaricaEventiMemoriaNP(ByRef filename As String, ByVal index As Integer, ByVal Family As Integer, ByVal Group As Integer) As Boolean
        filename = String.Format(filename, Group + 1)
        fmainform.ScaricaEventiMemoriaNP(CByte(Group), filename)
        Return True
    End Function

    Function LeggiConfModLAN(ByRef filename As String, ByVal index As Integer, ByVal Family As Integer, ByVal Group As Integer) As Boolean
        CentraleXScarico.LeggiConfModLAN(SCSM.CurrentStep.ModuleAddress)
        Return True
    End Function
    Function ScaricaCommonConfIFR(ByRef filename As String, ByVal index As Integer, ByVal Family As Integer, ByVal Group As Integer) As Boolean
        CModuloWL.ScaricaCommonConf(filename, SCSM.CurrentStep.ModuleAddress)
        Return True
    End Function
    ''' <summary>
    ''' The IFR response handlers find the module with GetMPE and return False when there is none.
    ''' That keeps Receive polling the same file.
    ''' </summary>
    Function LeggiCommonConfIFR(ByRef filename As String, ByVal index As Integer, ByVal Family As Integer, ByVal Group As Integer) As Boolean
        Dim mIFR As CModuloWL = CentraleXScarico.GetMPE(SCSM.CurrentStep.ModuleAddress)
        If mIFR Is Nothing Then Return False
        Return mIFR.leggiCommonConf(filename)
    End Function
    Function ScaricaDevNumIFR(ByRef filename As String, ByVal index As Integer, ByVal Family As Integer, ByVal Group As Integer) As Boolean
        CModuloWL.ScaricaDevNum(filename, SCSM.CurrentStep.ModuleAddress)
        Return True
    End Function
    Function LeggiDevNumIFR(ByRef filename As String, ByVal index As Integer, ByVal Family As Integer, ByVal Group As Integer) As Boolean
        Dim mIFR As CModuloWL = CentraleXScarico.GetMPE(SCSM.CurrentStep.ModuleAddress)
        If mIFR Is Nothing Then Return False
        Return mIFR.leggiDeviceNumber(filename)
    End Function
    ''' <summary>
    ''' Index is bounded by the count for the device family: NumeroSensori for Sensor, NumeroUscite
    ''' for Siren, NumeroTelecomandi for RemoteControl, NumeroTastiere for Keypad. An unknown family
    ''' or a missing module skips the step.
    ''' </summary>
    Function ScaricaDevStructIFR(ByRef filename As String, ByVal index As Integer, ByVal Family As Integer, ByVal Group As Integer) As Boolean
        Dim mIFR As CModuloWL = CentraleXScarico.GetMPE(SCSM.CurrentStep.ModuleAddress)
        If Not mIFR Is Nothing Then
            Select Case Family
                Case ModWLDevFamilies.Sensor
                    If index >= mIFR.NumeroSensori Then Return False

                Case ModWLDevFamilies.Siren
                    If index >= mIFR.NumeroUscite Then Return False

                Case ModWLDevFamilies.RemoteControl
                    If index >= mIFR.NumeroTelecomandi Then Return False

                Case ModWLDevFamilies.Keypad
                    If index >= mIFR.NumeroTastiere Then Return False

                Case Else
                    Return False
            End Select

            CModuloWL.ScaricaDevStruct(filename, Family, index, SCSM.CurrentStep.ModuleAddress)
            Return True
        End If
        Return False
    End Function
    Function LeggiDevStructIFR(ByRef filename As String, ByVal index As Integer, ByVal Family As Integer, ByVal Group As Integer) As Boolean
        Dim mIFR As CModuloWL = CentraleXScarico.GetMPE(SCSM.CurrentStep.ModuleAddress)
        If mIFR Is Nothing Then Return False
        Return mIFR.leggiDevice(filename)
    End Function
    ''' <summary>
    ''' Index is bounded by NumeroTelecomandi. Group is passed through as the key number, one of the
    ''' ModWLRCKeys groups queued per remote.
    ''' </summary>
    Function ScaricaKeyStructIFR(ByRef filename As String, ByVal index As Integer, ByVal Family As Integer, ByVal Group As Integer) As Boolean
        Dim mIFR As CModuloWL = CentraleXScarico.GetMPE(SCSM.CurrentStep.ModuleAddress)
        If Not mIFR Is Nothing Then
            If index >= mIFR.NumeroTelecomandi Then Return False
            CModuloWL.ScaricaKeyStruct(filename, index, Group, SCSM.CurrentStep.ModuleAddress)
            Return True
        End If
        Return False
    End Function
    Function LeggiKeyStructIFR(ByRef filename As String, ByVal index As Integer, ByVal Family As Integer, ByVal Group As Integer) As Boolean
        Dim mIFR As CModuloWL = CentraleXScarico.GetMPE(SCSM.CurrentStep.ModuleAddress)
        If mIFR Is Nothing Then Return False
        Return mIFR.leggiKey(filename)
    End Function
    ''' <summary>
    ''' Unlike the device and key requests, no count check is made here. Every index the row yields
    ''' is requested.
    ''' </summary>
    Function ScaricamodVirtStructIFR(ByRef filename As String, ByVal index As Integer, ByVal Family As Integer, ByVal Group As Integer) As Boolean
        Dim modVirt() As Byte = {CModuloWL.mVirtPos.RCKSens, CModuloWL.mVirtPos.Sirene, CModuloWL.mVirtPos.Sens, CModuloWL.mVirtPos.KeypadsDA}
        CModuloWL.ScaricaModVirtStruct(filename, Family, index, SCSM.CurrentStep.ModuleAddress)
        Return True

    End Function
    Function LeggiModVirtStructIFR(ByRef filename As String, ByVal index As Integer, ByVal Family As Integer, ByVal Group As Integer) As Boolean
        Dim mIFR As CModuloWL = CentraleXScarico.GetMPE(SCSM.CurrentStep.ModuleAddress)
        If mIFR Is Nothing Then Return False

        Return mIFR.leggiModVirt(filename)
    End Function

#Region "Invio Step"

    ''' <summary>
    ''' Turns an NMAXs code into a count. Plain kinds return their NMAX_ constant. Name kinds return
    ''' the number of 8-name groups, so 20 lines would give Math.Ceiling(20 / 8) = 3. Serial kinds
    ''' group by 21, and action groups by 20. A code outside the enum leaves i at 0, which
    ''' InviaPacchettoRichiesta treats as a single item.
    ''' </summary>
    Public Function GetNMAXValue(ByVal type As Integer) As Integer
        Dim i As Integer
        Select Case type
            Case NMAXs.None '0
                i = 0

            Case NMAXs.Tastiere '1
                i = NMAX_TASTIERE

            Case NMAXs.Inseritori '2
                i = NMAX_INSERITORI

            Case NMAXs.Moduli_Input
                i = NMAX_MODULI_INPUT

            Case NMAXs.Moduli_Output '4
                i = NMAX_MODULI_OUTPUT

            Case NMAXs.MPE '5
                i = NMAX_MPE

            Case NMAXs.NomiLinee '6
                i = Math.Ceiling(NMAX_LINEE / 8)

            Case NMAXs.NomiUscite '7
                i = Math.Ceiling(NMAX_USCITE / 8)

            Case NMAXs.NomiPartizioni '8
                i = Math.Ceiling(NMAX_PARTIZIONI / 8)

            Case NMAXs.NomiTastiere '9
                i = Math.Ceiling(NMAX_TASTIERE / 8)

            Case NMAXs.NomiInseritori '10
                i = Math.Ceiling(NMAX_INSERITORI / 8)

            Case NMAXs.NomiModuliInput '11
                i = Math.Ceiling(NMAX_MODULI_INPUT / 8)

            Case NMAXs.NomiModuliOutput '12
                i = Math.Ceiling(NMAX_MODULI_OUTPUT / 8)
            Case NMAXs.NomiUtenti '13
                i = Math.Ceiling(NMAX_UTENTI / 8)

            Case NMAXs.NomiAzioni '14
                i = Math.Ceiling(NMAX_AZIONI / 8)

            Case NMAXs.NomiMPE '15
                i = Math.Ceiling(NMAX_MPE / 8)

            Case NMAXs.NomiCanali '16
                i = Math.Ceiling(NMAX_CANALI / 8)

            Case NMAXs.NomiConnessioni '17
                i = Math.Ceiling(NMAX_CONN / 8)

            Case NMAXs.Partizioni '18
                i = NMAX_PARTIZIONI
            Case NMAXs.Linee '19
                i = NMAX_LINEE
            Case NMAXs.LineePiu1 '20
                ' One more index than NMAX_LINEE; this code is used by the line rows of opcode
                ' 117.
                i = NMAX_LINEE + 1
            Case NMAXs.Supertasti '21
                i = NMAX_SUPERTASTI
            Case NMAXs.Uscite '22
                i = NMAX_USCITE
            Case NMAXs.Led
                ' Product of NMAX_TASTIERE and NMAX_LED_TASTIERE. ScaricaUscitaNP maps these
                ' indexes to keypads with index \ 4.
                i = NMAX_TASTIERE * NMAX_LED_TASTIERE
            Case NMAXs.GruppiEventiUscite
                i = 256
            Case NMAXs.Utenti
                i = NMAX_UTENTI
            Case NMAXs.Canali
                i = NMAX_CANALI
            Case NMAXs.Connessioni
                i = NMAX_CONN
            Case NMAXs.TagsGroups
                i = 4
            Case NMAXs.AreaGroups
                i = 2
            Case NMAXs.SerialsTastiere
                i = Math.Ceiling(NMAX_TASTIERE / 21)
            Case NMAXs.SerialsInseritori
                i = Math.Ceiling(NMAX_INSERITORI / 21)
            Case NMAXs.SerialsMod_Ingresso
                i = Math.Ceiling(NMAX_MODULI_INPUT / 21)
            Case NMAXs.SerialsMod_Uscita
                i = Math.Ceiling(NMAX_MODULI_OUTPUT / 21)
            Case NMAXs.SerialsMPE
                i = Math.Ceiling(NMAX_MPE / 21)
            Case NMAXs.GruppiEventi
                i = NMAX_PAC_EV
            Case NMAXs.Areas
                i = NMAX_AREE
            Case NMAXs.GruppiAzioni
                i = Math.Ceiling(NMAX_AZIONI / 20)
            Case NMAXs.ModWLFamilies
                i = 4
            Case NMAXs.ModWLDevices
                i = 256
            Case NMAXs.ModWLRCKeys
                i = 8
            Case NMAXs.ModWLModules
                i = 6
        End Select
        Return i
    End Function

#End Region


End Module
