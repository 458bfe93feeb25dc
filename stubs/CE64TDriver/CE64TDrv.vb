' Stand-in for the panel driver CE64TDriver.CE64TDrv (outside code that can't be had), written from its
' callers in ProgrammerEvo. It talks to the in-memory panel of FakePanel.vb through the file mailbox
' the program uses (send file read from CE64TDrvNomeFile, reply written there with a UInt16 LE length in
' front). It opens no port and no network connection; requests complete synchronously.
Option Strict Off
Option Explicit On

Namespace CE64TDriver

    Public Enum ConsoleType As Short
        CE64GestioneImpianto = 0
        CE64Tastiera = 1
        CE64Monitor = 2
    End Enum

    Public Class CE64TDrv

        Public Enum OpCodeConst As Byte
            NULL = 0
            OP_NULLA = 0
            Op0 = 0
            Ce64TDrvNoneReq = 0
            CE64TDrvReadEEPROM = &H14
            CE64TDrvReadEvents = &H16
            CE64TDrvReadEvents2 = &H88
            CE64TDrvReadEEPROM_NP = &H87
            ' restore from file: the writes run as EEPROM page sends
            ApriFileIscritture = CE64TDrvReadEEPROM_NP
        End Enum

        Public Enum InterfaceSession As Short
            SessioneLocale = 0
        End Enum

        Public Enum TipoDaScaricare As Byte
            ComposizioneGenerale
            ModuliEterni
            ConfigurazioneMultiarea
            ConnessioniInternet
            ResidualiEProgrammazioni
            Utenti
        End Enum

        Public Structure LclIpEndPoint
            Public HostAddress As String
            Public Port As Integer
            Public AuthenticationCode As String
            Public AuthenticationPort As Integer
        End Structure

        Public Event evCE64TDrvAggiornaStato(ConnessioneAbilitata As Boolean, Sessione As Short, RisultatoConnessione As Short, RisultatoAutenticazione As Short, UtenteCorrente As Short, TipoSess As Short, Porta As String)

        Private ReadOnly Pannello As New CentraleFinta
        Private WithEvents Ciclo As New System.Windows.Forms.Timer With {.Interval = 100}
        Private mConnessa As Boolean
        Private mSessione As Short
        Private mRisAutenticazione As Short
        Private mAutenticato As Boolean
        Private mUtente As Integer = -1
        Private mRisultatoRichiesta As Short
        Private mLenRisultato As Integer
        Private mInEvento As Boolean
        Private mEsito As String = ""

        ' connection settings, kept as set
        Public Property CE64TDrvPortaDiComunicazione As String = "COM1"
        Public Property CE64TDrvBaudeRate As Integer = 9600
        Public Property CE64TDrvReadIntervalTimeout As Integer
        Public Property CE64TDrvReadTotalTimeoutMultiplier As Integer
        Public Property CE64TDrvReadTotalTimeoutConstant As Integer
        Public Property CE64TDrvConnessioneModem As Boolean
        Public Property CE64TDrvStringaModemInitA As String = ""
        Public Property CE64TDrvStringaModemInitB As String = ""
        Public Property CE64TDrvStringaModemHangUp As String = ""
        Public Property CE64TDrvStringaModemCallBack As String = ""
        Public Property CE64TDrvStringaModemTelefono As String = ""
        Public Property CE64TDrvModemMaxTimeCallBack As Short
        Public Property CE64TDrvModemMaxTimeConnection As Short
        Public Property CE64TDrvModemOperationTime As Short
        Public Property CE64TDrvIndirizzoCentrale As String = "1"
        Public Property CE64TDrvIndirizzoModulo As String = "30"
        Public Property CE64TDrvIndirizzoTastiera As Short
        Public Property CE64TDRVKeybSet As Byte = 3
        Public Property CE64TDrvIpEndPoint As LclIpEndPoint = New LclIpEndPoint With {.HostAddress = "localhost", .Port = 50002, .AuthenticationCode = ""}
        Public Property CE64TDrvIntervallo As Integer
        Public Property CE64DRVLenDatiInvio As Byte
        Public Property CE64TDrvTipoInterfacciaSessione As Short
        Public Property CE64TDrvTipoUtenteSessione As Short
        Public Property CE64TDrvCodiceUtenteSessione As String = ""
        Public Property CE64TDrvInfoDaCentrale As Short
        Public Property CE64TDrvNomeFile As String = ""
        Public Property CE64TDrvRichiestaPendenteUp As OpCodeConst
        Public Property CE64TDrvRichiestaPendenteDn As OpCodeConst
        Public Property B0 As Byte
        Public Property B1 As Byte
        Public Property B2 As Byte
        Public forceScarico As Boolean
        Public richiestaInvioDaTastiera As Boolean

        Public ReadOnly Property CE64TDrvConnessioneAbilitata As Boolean
            Get
                Return mConnessa
            End Get
        End Property
        Public ReadOnly Property CE64TDrvStatoConnessione As Short
            Get
                Return CShort(If(mConnessa, 7, 0))
            End Get
        End Property
        Public ReadOnly Property CE64TDrvRisultatoConnessione As Short
            Get
                Return 0
            End Get
        End Property
        Public ReadOnly Property CE64TDrvRisultatoRichiesta As Short
            Get
                Return mRisultatoRichiesta
            End Get
        End Property
        Public Function CE64TDrvResetRisultatoRichiesta() As Short
            mRisultatoRichiesta = 0
            Return 0
        End Function
        Public ReadOnly Property CE64TDrvLenRisultato As Integer
            Get
                Return mLenRisultato
            End Get
        End Property
        Public ReadOnly Property CE64TDrvModello As Short
            Get
                Return Pannello.Modello
            End Get
        End Property
        Public ReadOnly Property CE64TDevGetConnResult As String
            Get
                Return mEsito
            End Get
        End Property

        ' ---- session and connection ----
        Public Function CE64TDrvApriConnessione() As Short
            ' on LAN the link itself is authenticated with the access code
            Dim codice As String = CE64TDrvIpEndPoint.AuthenticationCode & ""
            If CE64TDrvPortaDiComunicazione.Contains("IP") AndAlso codice <> "" AndAlso Pannello.CercaUtente(codice) < 0 Then
                mEsito = "Codice di autenticazione non valido"
                Return 0
            End If
            mEsito = "OK"
            mConnessa = True : mSessione = 0 : mRisAutenticazione = 0 : mAutenticato = False
            mRisultatoRichiesta = 0 : CE64TDrvInfoDaCentrale = 0
            Ciclo.Start()
            Return 1
        End Function

        Public Function CE64TDrvChiudiConnessione() As Short
            mConnessa = False : mSessione = 0 : mAutenticato = False
            Return 1
        End Function

        ' on: the panel checks the session user code (wrong code: session 4, authentication result 1)
        ' off: the session is busy closing (2) until the next tick; a request meanwhile is refused
        Public Function CE64TDrvAbilitaDisabilitaSessione() As Short
            If Not mConnessa OrElse mSessione = 2 Then Return 1
            If mSessione = 7 Then
                mSessione = 2
            Else
                mUtente = Pannello.CercaUtente(CE64TDrvCodiceUtenteSessione)
                If mUtente < 0 Then
                    mSessione = 4 : mRisAutenticazione = 1 : mAutenticato = False
                    Return 1
                Else
                    mSessione = 7 : mRisAutenticazione = 0 : mAutenticato = True
                    Pannello.RegistraEvento(120, 255, CByte(mUtente And 255), CByte(mUtente And 255))
                End If
            End If
            Return 0
        End Function

        ' ends the running session; the next enable opens one of the type now set
        Public Function CE64TDrvCambiaSessione() As Short
            If Not mConnessa Then Return 1
            mSessione = 0
            Return 0
        End Function

        Public Sub Dispose()
            Ciclo.Stop()
            Ciclo.Dispose()
        End Sub

        Private Sub Ciclo_Tick(sender As Object, e As EventArgs) Handles Ciclo.Tick
            If mSessione = 2 Then mSessione = 0
            AggiornaStato()
        End Sub

        Private Sub AggiornaStato()
            If mInEvento Then Return
            mInEvento = True
            Try
                RaiseEvent evCE64TDrvAggiornaStato(mConnessa, mSessione, CE64TDrvRisultatoConnessione, mRisAutenticazione, CE64TDrvTipoUtenteSessione, CShort(If(mSessione = 7, CE64TDrvTipoInterfacciaSessione, 0)), CE64TDrvPortaDiComunicazione)
                ' a refused login is reported once, then the panel drops the session
                If mSessione = 4 Then mSessione = 0 : mRisAutenticazione = 0
            Finally
                mInEvento = False
            End Try
        End Sub

        ' ---- request plumbing ----
        Private ReadOnly Property Modulo As Integer
            Get
                Return CInt(Val(CE64TDrvIndirizzoModulo))
            End Get
        End Property

        Private Function Pronta() As Boolean
            Return mConnessa AndAlso mAutenticato
        End Function

        Private Sub Scarica(Op As Integer, ParamArray Chiave() As Integer)
            If Not Pronta() Then Return
            Dim k(Chiave.Length - 1) As Byte
            For i As Integer = 0 To Chiave.Length - 1 : k(i) = CByte(Chiave(i) And 255) : Next
            Rispondi(Pannello.Leggi(Modulo, Op, k), CType(Op, OpCodeConst))
        End Sub

        Private Sub Rispondi(Rec As Byte(), Richiesta As OpCodeConst)
            Dim f As String = CE64TDrvNomeFile
            If IO.File.Exists(f) Then IO.File.Delete(f)
            Dim b(Rec.Length + 1) As Byte
            b(0) = CByte(Rec.Length And 255) : b(1) = CByte(Rec.Length >> 8)
            Array.Copy(Rec, 0, b, 2, Rec.Length)
            IO.File.WriteAllBytes(f, b)
            mLenRisultato = Rec.Length - 1
            CE64TDrvRichiestaPendenteUp = Richiesta
            mRisultatoRichiesta = 0
            AggiornaStato()
        End Sub

        Private Function LeggiInvio() As Byte()
            If Not Pronta() OrElse Not IO.File.Exists(CE64TDrvNomeFile) Then Return Nothing
            Dim r() As Byte = IO.File.ReadAllBytes(CE64TDrvNomeFile)
            Return If(r.Length = 0, Nothing, r)
        End Function

        Private Sub Invia(Optional Fam As Integer = 0)
            Dim r() As Byte = LeggiInvio()
            If r Is Nothing Then Return
            Select Case r(0)
                Case &H8E
                    CE64TDrvInfoDaCentrale = 140
                    Pannello.RegistraEvento(116, 255, CByte(mUtente And 255))
                Case &H53
                    If r.Length >= 3 Then Pannello.ComandoArea(r(1), r(2), CByte(mUtente And 255))
                Case &H32
                    If r.Length >= 3 Then Pannello.Tasto(r(2))
                Case Else
                    Pannello.Memorizza(Modulo, r, Fam)
            End Select
            CE64TDrvRichiestaPendenteDn = CType(r(0), OpCodeConst)
            mRisultatoRichiesta = 0
            AggiornaStato()
        End Sub

        ' ---- reads (panel -> PC) ----
        Public Sub CE64TDrvScaricaVersioneNP()
            Scarica(&H8D)
        End Sub
        Public Sub CE64TDrvScaricaSerialeNP()
            Scarica(&HA0)
        End Sub
        Public Sub CE64TDrvScaricaStatoLinee()
            Scarica(&H71)
        End Sub
        Public Sub CE64TDrvScaricaCentrale()
            Scarica(&H7A)
        End Sub
        Public Sub CE64TDrvScaricaProgOrario()
            Scarica(6)
        End Sub
        Public Sub CE64TDrvScaricaCRC_B()
            Scarica(&H8C)
        End Sub
        Public Sub CE64TDrvScaricaSerialsModNP(Famiglia As Integer, Gruppo As Integer)
            Scarica(&H8A, Famiglia, Gruppo)
        End Sub
        Public Sub CE64TDrvScaricaModuli(Famiglia As Integer)
            Scarica(&HC, Famiglia)
        End Sub
        Public Sub CE64TDrvScaricaNomiBrevi(Classe As Integer, Gruppo As Integer)
            Scarica(&HB, Classe, Gruppo)
        End Sub
        Public Sub CE64TDrvScaricaAreaNP(Numero As Integer)
            Scarica(&H74, Numero)
        End Sub
        Public Sub CE64TDrvScaricaPartizioneNP(Numero As Integer)
            Scarica(&H78, Numero)
        End Sub
        Public Sub CE64TDrvScaricaLineaNP(Numero As Integer)
            Scarica(&H75, Numero)
        End Sub
        Public Sub CE64TDrvScaricaTastieraNP(Numero As Integer)
            Scarica(&H7C, Numero)
        End Sub
        Public Sub CE64TDrvScaricaSuperKey(Tastiera As Integer, Supertasto As Integer)
            Scarica(&H7D, Tastiera, Supertasto)
        End Sub
        Public Sub CE64TDrvScaricaModuloI0(Famiglia As Integer, Numero As Integer)
            Scarica(&HD, Famiglia And 1, Numero)
        End Sub
        Public Sub CE64TDrvScaricaUscitaNP(Numero As Integer)
            Scarica(&H76, Numero)
        End Sub
        Public Sub CE64TDrvScaricaEventiNP(Tabella As Integer, Numero As Integer, Gruppo As Integer)
            Scarica(&H77, Tabella, Numero, Gruppo)
        End Sub
        Public Sub CE64TDrvScaricaUtenteNP(Numero As Integer)
            Scarica(&H79, Numero)
        End Sub
        Public Sub CE64TDrvScaricaFeste()
            Scarica(8)
        End Sub
        Public Sub CE64TDrvScaricaAzioniAreaNP(Area As Integer, Gruppo As Integer)
            Scarica(&H8B, Area, Gruppo)
        End Sub
        Public Sub CE64TDrvScaricaChiaviELNP(Gruppo As Integer)
            Scarica(&H89, Gruppo)
        End Sub
        Public Sub CE64TDrvScaricaModuloEsterni()
            Scarica(&H7E)
        End Sub
        Public Sub CE64TDrvScaricaDiallerNP()
            Scarica(&H85)
        End Sub
        Public Sub CE64TDrvScaricaDiallerArea(Area As Integer)
            Scarica(&H86, Area)
        End Sub
        Public Sub CE64TDrvScaricaCanaliNP(Numero As Integer)
            Scarica(&H80, Numero)
        End Sub
        Public Sub CE64TDrvScaricaCanaliAD1(Numero As Integer)
            Scarica(&H81, Numero)
        End Sub
        Public Sub CE64TDrvScaricaCanaliAD2(Numero As Integer)
            Scarica(&H82, Numero)
        End Sub
        Public Sub CE64TDrvScaricaCanaliSMS(Numero As Integer)
            Scarica(&H83, Numero)
        End Sub
        Public Sub CE64TDrvScaricaCanaliTELE(Numero As Integer)
            Scarica(&H84, Numero)
        End Sub
        Public Sub CE64TDrvScaricaRubricaNP(Numero As Integer)
            Scarica(&H7F, Numero)
        End Sub
        Public Sub CE64TDrvScaricaConfLAN()
            Scarica(&H8F)
        End Sub
        Public Sub CE64TDrvScaricaCommonConfIFR()
            Scarica(&H90)
        End Sub
        Public Sub CE64TDrvScaricaDevNumIFR()
            Scarica(&H91)
        End Sub
        Public Sub CE64TDrvScaricaDevStructIFR(Famiglia As Integer, Indice As Integer)
            Scarica(&H92, Famiglia, Indice)
        End Sub
        Public Sub CE64TDrvScaricaKeyStructIFR(Rc As Integer, Indice As Integer)
            Scarica(&H93, Rc, Indice)
        End Sub
        Public Sub CE64TDrvScaricaModVirtIFR(Famiglia As Integer, Indice As Integer)
            Scarica(&H94, Famiglia, Indice)
        End Sub

        Public Sub CE64TDrvScaricaEventiMemoriaNP(Gruppo As Integer)
            If Pronta() Then Rispondi(Pannello.PaginaEventi(Gruppo), OpCodeConst.CE64TDrvReadEvents2)
        End Sub

        Public Sub CE64TDrvScaricaEEPROMNP(Pagina As Integer)
            If Pronta() Then Rispondi(Pannello.PaginaEeprom(Pagina), OpCodeConst.CE64TDrvReadEEPROM_NP)
        End Sub

        ' ---- sends (PC -> panel): the key is in the file ----
        Public Sub CE64TDrvInviaStatoLinee()
            Invia()
        End Sub
        Public Sub CE64TDrvInviaModuli(Famiglia As Integer)
            Invia()
        End Sub
        Public Sub CE64TDrvInviaNomiBrevi(Classe As Integer, Gruppo As Integer)
            Invia()
        End Sub
        Public Sub CE64TDrvInviaAreaNP(Numero As Integer)
            Invia()
        End Sub
        Public Sub CE64TDrvInviaPartizioneNP(Numero As Integer)
            Invia()
        End Sub
        Public Sub CE64TDrvInviaTastieraNP(Numero As Integer)
            Invia()
        End Sub
        Public Sub CE64TDrvInviaSuperKey(Tastiera As Integer, Supertasto As Integer)
            Invia()
        End Sub
        Public Sub CE64TDrvInviaModuliIO(Numero As Integer, Famiglia As Integer)
            Invia(Famiglia)
        End Sub
        Public Sub CE64TDrvInviaLineaNP(Numero As Integer)
            Invia()
        End Sub
        Public Sub CE64TDrvInviaUscitaNP(Numero As Integer)
            Invia()
        End Sub
        Public Sub CE64TDrvInviaEventiUscita(Numero As Integer)
            Invia()
        End Sub
        Public Sub CE64TDrvInviaUtenteNP(Numero As Integer)
            Invia()
        End Sub
        Public Sub CE64TDrvInviaCentrale()
            Invia()
        End Sub
        Public Sub CE64TDrvInviaProgOrario()
            Invia()
        End Sub
        Public Sub CE64TDrvInviaFeste()
            Invia()
        End Sub
        Public Sub CE64TDrvInviaAzioniAreaNP(Area As Integer, Gruppo As Integer)
            Invia()
        End Sub
        Public Sub CE64TDrvInviaChiaviElNP(Gruppo As Integer)
            Invia()
        End Sub
        Public Sub CE64TDrvInviaDiallerNP()
            Invia()
        End Sub
        Public Sub CE64TDrvInviaDiallerArea()
            Invia()
        End Sub
        Public Sub CE64TDrvInviaCanaliNP(Numero As Integer)
            Invia()
        End Sub
        Public Sub CE64TDrvInviaCanaliAD1(Numero As Integer)
            Invia()
        End Sub
        Public Sub CE64TDrvInviaCanaliAD2(Numero As Integer)
            Invia()
        End Sub
        Public Sub CE64TDrvInviaCanaliSMS(Numero As Integer)
            Invia()
        End Sub
        Public Sub CE64TDrvInviaCanaliTELE(Numero As Integer)
            Invia()
        End Sub
        Public Sub CE64TDrvInviaRubricaNP(Numero As Integer)
            Invia()
        End Sub
        Public Sub CE64TDrvInviaConfLAN()
            Invia()
        End Sub
        Public Sub CE64TDrvInviaCommonConfIFR()
            Invia()
        End Sub
        Public Sub CE64TDrvInviaDevNumIFR()
            Invia()
        End Sub
        Public Sub CE64TDrvInviaDevStructIFR()
            Invia()
        End Sub
        Public Sub CE64TDrvInviaVirtModIFR()
            Invia()
        End Sub
        Public Sub CE64TDrvInviaKeyStructIFR()
            Invia()
        End Sub
        Public Sub CE64TDrvInviachiusura()
            Invia()
        End Sub
        Public Sub CE64TDrvInviaComandoArea(Area As Integer)
            Invia()
        End Sub
        Public Sub CE64TDrvInviaSerialsModNP(Famiglia As Integer, Gruppo As Integer)
            Invia()
        End Sub

        Public Sub CE64TDrvKeyPressed(Tastiera As Integer, K0 As Byte, K1 As Byte, K2 As Byte, K3 As Byte)
            If Not Pronta() Then Return
            Pannello.Tasto(K0)
            richiestaInvioDaTastiera = False
            CE64TDrvRichiestaPendenteDn = CType(&H32, OpCodeConst)
            AggiornaStato()
        End Sub

        Public Sub CE64TDrvInviaEEPROMNP(Pagina As Integer)
            Dim r() As Byte = LeggiInvio()
            If r Is Nothing Then Return
            Pannello.ScriviEeprom(Pagina, r)
            CE64TDrvRichiestaPendenteDn = OpCodeConst.CE64TDrvReadEEPROM_NP
            AggiornaStato()
        End Sub

        ' ---- members reached only from wrappers nothing calls ----
        Public Sub CE64TDrvScaricaArea(Numero As Integer)
        End Sub
        Public Sub CE64TDrvScaricaAree()
        End Sub
        Public Sub CE64TDrvScaricaLinea(Numero As Integer)
        End Sub
        Public Sub CE64TDrvScaricaLinee()
        End Sub
        Public Sub CE64TDrvScaricaPartizione(Numero As Integer)
        End Sub
        Public Sub CE64TDrvScaricaPartizioni()
        End Sub
        Public Sub CE64TDrvScaricaTastiera(Numero As Integer)
        End Sub
        Public Sub CE64TDrvScaricaTastiere()
        End Sub
        Public Sub CE64TDrvScaricaUscita(Numero As Integer)
        End Sub
        Public Sub CE64TDrvScaricaUtente(Numero As Integer)
        End Sub
        Public Sub CE64TDrvScaricaAzioniArea(Area As Integer)
        End Sub
        Public Sub CE64TDrvScaricaCanali(Numero As Integer)
        End Sub
        Public Sub CE64TDrvScaricaCanaliAD(Numero As Integer)
        End Sub
        Public Sub CE64TDrvScaricaRubrica(Numero As Integer)
        End Sub
        Public Sub CE64TDrvScaricaDialler()
        End Sub
        Public Sub CE64TDrvScaricaChiaviEL()
        End Sub
        Public Sub CE64TDrvScaricaModuliALL()
        End Sub
        Public Sub CE64TDrvScaricaModuliI0()
        End Sub
        Public Sub CE64TDrvScaricaModuloLAN()
        End Sub
        Public Sub CE64TDrvScaricaNomi(Famiglia As Integer)
        End Sub
        Public Sub CE64TDrvScaricaAbilitazioneAdmin()
        End Sub
        Public Sub CE64TDrvScaricaSerialsMod()
        End Sub
        Public Sub CE64TDrvScaricaEventi(Area As Integer)
        End Sub
        Public Sub CE64TDrvScaricaCRC()
        End Sub
        Public Sub CE64TDrvScaricaVersione()
        End Sub
        Public Sub CE64TDrvScaricaEEPROM(Pagina As Integer)
        End Sub
        Public Sub CE64TDrvInviaArea(Numero As Integer)
        End Sub
        Public Sub CE64TDrvInviaLinea(Numero As Integer)
        End Sub
        Public Sub CE64TDrvInviaPartizione(Numero As Integer)
        End Sub
        Public Sub CE64TDrvInviaTastiera(Numero As Integer)
        End Sub
        Public Sub CE64TDrvInviaUscita(Numero As Integer)
        End Sub
        Public Sub CE64TDrvInviaUtente(Numero As Integer)
        End Sub
        Public Sub CE64TDrvInviaAzioniArea(Area As Integer)
        End Sub
        Public Sub CE64TDrvInviaCanali(Numero As Integer)
        End Sub
        Public Sub CE64TDrvInviaCanaliAD(Numero As Integer)
        End Sub
        Public Sub CE64TDrvInviaRubrica(Numero As Integer)
        End Sub
        Public Sub CE64TDrvInviaDialler()
        End Sub
        Public Sub CE64TDrvInviaNomi(Famiglia As Integer)
        End Sub
        Public Sub CE64TDrvInviaChiaviEl()
        End Sub
        Public Sub CE64TDrvInviaAbilitazioneAdmin()
        End Sub
        Public Sub CE64TDrvInviaVersioneNP()
        End Sub
        Public Sub CE64TDrvInviaComandoUscita(Numero As Integer)
        End Sub
        Public Sub CE64TDrvInviaEEPROM(Pagina As Integer)
        End Sub
        Public Sub CE64TDrvStatoTastiera(Tastiera As Integer)
        End Sub

        ' ---- cipher: identity (byte 255 passes unchanged) ----
        Public Function CE64TDrvCripta(Dato As Short) As Short
            Return Dato
        End Function
        Public Function CE64TDrvDeCripta(Dato As Short) As Short
            Return Dato
        End Function
        Public Sub CE64TDrvCifraFile(ByRef Dato As Short)
        End Sub
        Public Sub CE64TDrvDeCifraFile(ByRef Dato As Short)
        End Sub

        ' ---- virtual keypad ----
        Public ReadOnly Property CE64TDrvKeybLCD1 As String
            Get
                Return Pannello.Riga(1)
            End Get
        End Property
        Public ReadOnly Property CE64TDrvKeybLCD2 As String
            Get
                Return Pannello.Riga(2)
            End Get
        End Property
        ' 2-bit fields, 0 on / 3 off: red (alarm memory) bits 0-1, armed bits 2-3, mains bits 4-5
        Public ReadOnly Property CE64TDrvKeybLed As Byte
            Get
                Dim allarme As Boolean = False
                For Each a As Byte In Pannello.StatoAree
                    If (a And 128) <> 0 Then allarme = True
                Next
                Return CByte(If(allarme, 0, 3) Or If(Pannello.AreeInserite(), 0, 12) Or 192)
            End Get
        End Property
        Public ReadOnly Property CE64TDrvKeybLedFunzione As Byte
            Get
                Return 255
            End Get
        End Property
        Public ReadOnly Property CE64TDrvKeybSound As Short
            Get
                Return Pannello.Suono
            End Get
        End Property
        Public ReadOnly Property CE64TDrvKeybCurPos1 As Short
            Get
                Return Pannello.PosizioneCursore(1)
            End Get
        End Property
        Public ReadOnly Property CE64TDrvKeybCurPos2 As Short
            Get
                Return Pannello.PosizioneCursore(2)
            End Get
        End Property

        ' ---- monitor: pairs [Chr(1)][mask] per group of 8 (modules: last group first) ----
        Private Shared Function Coppie(Maschera As UInteger(), N As Integer, Optional Invertita As Boolean = False) As String
            Dim s As String = ""
            For g As Integer = 0 To (N + 7) \ 8 - 1
                Dim c As String = Chr(1) & Chr(CInt((Maschera(g \ 4) >> (8 * (g Mod 4))) And 255))
                s = If(Invertita, c & s, s & c)
            Next
            Return s
        End Function

        Private Function Linee(Optional Blocco As Integer = -1) As UInteger()
            Dim m() As UInteger = Pannello.Installati(&H75, 64)
            Dim st() As Byte = Pannello.StatoLinee()
            If st IsNot Nothing AndAlso st.Length >= 17 Then
                Dim b As Integer = If(Blocco < 0, 1, 9)
                Dim r(1) As UInteger
                For i As Integer = 0 To 7
                    Dim v As UInteger = st(b + (i Xor 1))
                    r(i \ 4) = r(i \ 4) Or (v << (8 * (i Mod 4)))
                Next
                If Blocco >= 0 Then Return r
                m(0) = m(0) Or r(0) : m(1) = m(1) Or r(1)
            ElseIf Blocco >= 0 Then
                Return New UInteger(1) {}
            End If
            Return m
        End Function

        Private Shared Function Nessuna(N As Integer) As String
            Return Coppie(New UInteger(1) {}, N)
        End Function

        Private Function ModuloPresenti(Famiglia As Integer, Optional Esclusi As Boolean = False) As String
            Return Coppie({If(Esclusi, Pannello.Esclusi(Famiglia), Pannello.Presenti(Famiglia)), 0UI}, 32, True)
        End Function

        Public ReadOnly Property CE64DRVMonitorCentraleAllarmeChiavi As Short
        Public ReadOnly Property CE64DRVMonitorCentraleGuasti As Short
        Public ReadOnly Property CE64DRVMonitorCentraleSovraccarico As Short
        Public ReadOnly Property CE64DRVMonitorCentraleStatoAree As String
            Get
                Dim s As String = ""
                For Each a As Byte In Pannello.StatoAree : s &= Chr(1) & Chr(a) : Next
                Return s
            End Get
        End Property
        Public ReadOnly Property CE64DRVMonitorLineeInstallate As String
            Get
                Return Coppie(Linee(), 64)
            End Get
        End Property
        Public ReadOnly Property CE64DRVMonitorLineeEscluse As String
            Get
                Return Coppie(Linee(1), 64)
            End Get
        End Property
        Public ReadOnly Property CE64DRVMonitorLineeInserite As String
            Get
                Return If(Pannello.AreeInserite(), Coppie(Linee(), 64), Nessuna(64))
            End Get
        End Property
        Public ReadOnly Property CE64DRVMonitorLineeLineeInAllarme As String = Nessuna(64)
        Public ReadOnly Property CE64DRVMonitorLineeTamper As String = Nessuna(64)
        Public ReadOnly Property CE64DRVMonitorLineeLineeAperte As String = Nessuna(64)
        Public ReadOnly Property CE64DRVMonitorLineeInTest As String = Nessuna(64)
        Public ReadOnly Property CE64DRVMonitorLineeTempoUscita As String = Nessuna(64)
        Public ReadOnly Property CE64DRVMonitorLineeTempoIngresso As String = Nessuna(64)
        Public ReadOnly Property CE64DRVMonitorLineeAllarmeAntintrusione As String = Nessuna(64)
        Public ReadOnly Property CE64DRVMonitorLineeAllarmeAntirapina As String = Nessuna(64)
        Public ReadOnly Property CE64DRVMonitorLineeAllarmeEmergenza As String = Nessuna(64)
        Public ReadOnly Property CE64DRVMonitorLineeAllarmeMedico As String = Nessuna(64)
        Public ReadOnly Property CE64DRVMonitorLineeAllarmeTecnologico As String = Nessuna(64)
        Public ReadOnly Property CE64DRVMonitorUsciteInstallate As String
            Get
                Return Coppie(Pannello.Installati(&H76, 32), 32)
            End Get
        End Property
        Public ReadOnly Property CE64DRVMonitorUsciteAttive As String = Nessuna(32)
        Public ReadOnly Property CE64DRVMonitorUsciteAttiveM As String = Nessuna(32)
        Public ReadOnly Property CE64DRVMonitorUsciteEscluse As String = Nessuna(32)
        Public ReadOnly Property CE64DRVMonitorUsciteManuali As String = Nessuna(32)

        Public ReadOnly Property CE64DRVMonitorModuloTastiereInstallato As String
            Get
                Return ModuloPresenti(0)
            End Get
        End Property
        Public ReadOnly Property CE64DRVMonitorModuloInseritoriInstallato As String
            Get
                Return ModuloPresenti(1)
            End Get
        End Property
        Public ReadOnly Property CE64DRVMonitorModuloLineeInstallato As String
            Get
                Return ModuloPresenti(2)
            End Get
        End Property
        Public ReadOnly Property CE64DRVMonitorModuloUsciteInstallato As String
            Get
                Return ModuloPresenti(3)
            End Get
        End Property
        Public ReadOnly Property CE64DRVMonitorModuloAusiliariInstallato As String
            Get
                Return ModuloPresenti(10)
            End Get
        End Property
        Public ReadOnly Property CE64DRVMonitorModuloTastiereTamper As String = Nessuna(32)
        Public ReadOnly Property CE64DRVMonitorModuloTastiereSovraccarico As String = Nessuna(32)
        Public ReadOnly Property CE64DRVMonitorModuloTastiereAnomalie As String = Nessuna(32)
        Public ReadOnly Property CE64DRVMonitorModuloTastiereEscluso As String
            Get
                Return ModuloPresenti(0, True)
            End Get
        End Property
        Public ReadOnly Property CE64DRVMonitorModuloTastiereSupervisione As String = Nessuna(32)
        Public ReadOnly Property CE64DRVMonitorModuloTastiereBatteryLow As String = Nessuna(32)
        Public ReadOnly Property CE64DRVMonitorModuloInseritoriTamper As String = Nessuna(32)
        Public ReadOnly Property CE64DRVMonitorModuloInseritoriSovraccarico As String = Nessuna(32)
        Public ReadOnly Property CE64DRVMonitorModuloInseritoriAnomalie As String = Nessuna(32)
        Public ReadOnly Property CE64DRVMonitorModuloInseritoriEscluso As String
            Get
                Return ModuloPresenti(1, True)
            End Get
        End Property
        Public ReadOnly Property CE64DRVMonitorModuloInseritoriSupervisione As String = Nessuna(32)
        Public ReadOnly Property CE64DRVMonitorModuloInseritoriBatteryLow As String = Nessuna(32)
        Public ReadOnly Property CE64DRVMonitorModuloLineeTamper As String = Nessuna(32)
        Public ReadOnly Property CE64DRVMonitorModuloLineeSovraccarico As String = Nessuna(32)
        Public ReadOnly Property CE64DRVMonitorModuloLineeAnomalie As String = Nessuna(32)
        Public ReadOnly Property CE64DRVMonitorModuloLineeEscluso As String
            Get
                Return ModuloPresenti(2, True)
            End Get
        End Property
        Public ReadOnly Property CE64DRVMonitorModuloLineeSupervisione As String = Nessuna(32)
        Public ReadOnly Property CE64DRVMonitorModuloLineeBatteryLow As String = Nessuna(32)
        Public ReadOnly Property CE64DRVMonitorModuloUsciteTamper As String = Nessuna(32)
        Public ReadOnly Property CE64DRVMonitorModuloUsciteSovraccarico As String = Nessuna(32)
        Public ReadOnly Property CE64DRVMonitorModuloUsciteAnomalie As String = Nessuna(32)
        Public ReadOnly Property CE64DRVMonitorModuloUsciteEscluso As String
            Get
                Return ModuloPresenti(3, True)
            End Get
        End Property
        Public ReadOnly Property CE64DRVMonitorModuloUsciteSupervisione As String = Nessuna(32)
        Public ReadOnly Property CE64DRVMonitorModuloUsciteBatteryLow As String = Nessuna(32)
        Public ReadOnly Property CE64DRVMonitorModuloAusiliariTamper As String = Nessuna(32)
        Public ReadOnly Property CE64DRVMonitorModuloAusiliariSovraccarico As String = Nessuna(32)
        Public ReadOnly Property CE64DRVMonitorModuloAusiliariAnomalie As String = Nessuna(32)
        Public ReadOnly Property CE64DRVMonitorModuloAusiliariEscluso As String
            Get
                Return ModuloPresenti(10, True)
            End Get
        End Property
        Public ReadOnly Property CE64DRVMonitorModuloAusiliariSupervisione As String = Nessuna(32)
        Public ReadOnly Property CE64DRVMonitorModuloAusiliariBatteryLow As String = Nessuna(32)
    End Class

End Namespace
