Imports System.Drawing
Imports System.Threading
Imports UserCE64T

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' The program's panel jobs driven as the program runs them: main window after login, connect, menu handler,
' CicloLocale ticking GestioneRichieste until the job ends; the panel is the CE64TDriver stand-in.
Friend Module Banco
    ''' <summary>
    ''' Model number passed to every CaricaImpianto call below, so an installation that is sent and
    ''' the fresh one that is read back are always of the same model.
    ''' </summary>
    Public Const MODELLO As Byte = 3
    ''' <summary>
    ''' Work items for the single UI thread, which runs them in the order they were added; Termina's
    ''' CompleteAdding is what ends that thread's loop.
    ''' </summary>
    Private ReadOnly Coda As New System.Collections.Concurrent.BlockingCollection(Of Action)
    ''' <summary>
    ''' Nothing until the first Avvia creates the main window; Avvia and ConProgramma both test it
    ''' to tell the first run from later ones.
    ''' </summary>
    Private Principale As frmMain
    ''' <summary>
    ''' Cartella stays empty until the first Avvia, and Termina uses that to skip the restore and
    ''' delete; DatiPrima keeps the XDG_DATA_HOME value from before the run.
    ''' </summary>
    Private Cartella As String, DatiPrima As String

    ' The program keeps one main window per run (its job tables bind to it), so all tests share one UI
    ' thread and one main window, as after Main's login; each test gets a fresh panel on the link.
    Public Sub ConProgramma(corpo As Action(Of frmMain))
        ' The lock makes the check and the thread start one step, so two callers cannot both start
        ' a consumer thread.
        SyncLock Coda
            ' After Termina no thread is started, and the Coda.Add below would then throw
            ' InvalidOperationException.
            If Principale Is Nothing AndAlso Not Coda.IsAddingCompleted Then
                Dim t As New Thread(Sub()
                                        ' Blocks while the queue is empty and ends only when
                                        ' adding is completed and every queued action has run.
                                        For Each a In Coda.GetConsumingEnumerable() : a() : Next
                                    End Sub) With {.IsBackground = True}
                ' WinForms needs a single-threaded apartment, and the state must be set before
                ' Start.
                t.SetApartmentState(ApartmentState.STA)
                t.Start()
            End If
        End SyncLock
        ' errore carries a failure from the UI thread back to the calling test thread, and fatto
        ' signals that the queued action has finished.
        Dim errore As Exception = Nothing
        Dim fatto As New ManualResetEventSlim
        Coda.Add(Sub()
                     Dim guasti As New List(Of String)
                     ' Exceptions from event handlers that run while Attendi pumps messages go to
                     ' Application.ThreadException instead of to corpo, so they are collected
                     ' here.
                     Dim h As ThreadExceptionEventHandler = Sub(o, e) guasti.Add(e.Exception.ToString())
                     AddHandler Application.ThreadException, h
                     Try
                         Dim f As frmMain = Avvia()
                         corpo(f)
                         ' Checked after corpo so that a handler failure fails the test even when
                         ' every assertion in corpo passed; the traces are joined with line feeds.
                         Assert.True(guasti.Count = 0, String.Join(vbLf, guasti))
                     Catch ex As Exception
                         ' Stored rather than rethrown, because an exception here would end the
                         ' consuming loop and every later test would time out.
                         errore = ex
                     Finally
                         ' Cleanup errors are swallowed so they cannot hide the test's own result,
                         ' and so the handler removal and Set still run.
                         Try : Chiudi() : Catch : End Try
                         RemoveHandler Application.ThreadException, h
                         ' Without this Set the caller waits the full 60 s and reports a timeout.
                         fatto.Set()
                     End Try
                 End Sub)
        ' 60000 ms bound; if it passes, the action may still be running on the UI thread when the
        ' exception is raised here.
        If Not fatto.Wait(60000) Then Throw New TimeoutException("the program did not finish in time")
        ' Wrapped using ToString so the UI thread's stack trace appears in the test message.
        If errore IsNot Nothing Then Throw New Exception(errore.ToString())
    End Sub

    Private Function Avvia() As frmMain
        ' Global job state goes back to "no job" each time, so AttendiFineAzione starts from
        ' AzioneSelezionata = 0.
        AzioneSelezionata = 0 : StatoRichiesta = 0 : TastieraVirtuale = False
        CentraleCorrente = Nothing : CodiceOperatoreAttivo = False
        OperatoreCorrente = New COperatore With {.Nome = "TEST", .Livello = 0, .Opzioni = 0} ' as frmVerifica leaves it
        ' From the second test on, fmainform points back at the same window; on the first test it
        ' is the frmMain default instance.
        fmainform = If(Principale, ProgrammerEvo.My.MyProject.Forms.frmMain)
        ' what GetCommandLineArguments leaves for a start without arguments
        LclOptions = New TypeLclOptions With {.CreatePlant = Pelromex.Utils.PanelModel.Unknown}
        ' Empty selection fields, matching the start without arguments described above.
        LclSelectObj = New TypeLclSelectObj With {.DatabaseName = "", .ObjectId = "", .ObjectKey = "", .TypeOfObject = ""}
        ' One-time setup, done only when the shared window does not exist yet.
        If Principale Is Nothing Then
            ' the program's data folders (parameters, mailbox files, repository) go to a temporary folder
            Cartella = Path.Combine(Path.GetTempPath(), "pevo-test-" & Guid.NewGuid().ToString("N"))
            ' May be Nothing; Termina passes it back, and setting Nothing removes the variable.
            DatiPrima = Environment.GetEnvironmentVariable("XDG_DATA_HOME")
            ' Set before the setup calls below, so the temporary location is already in place when
            ' they run.
            Environment.SetEnvironmentVariable("XDG_DATA_HOME", Path.Combine(Cartella, "dati"))
            Directory.CreateDirectory(Path.Combine(Cartella, "dati"))
            ' Language index 0 and its culture; the tests compare against GetLocaleString(0, ...),
            ' so the texts they assert are in this language.
            IDLingua = 0
            SetupCultureInfo(0)
            modRegistry.RegisterApplicationIntoRegistry()
            ElencoCentrali = New CCentrali
            Principale = fmainform
            Principale.standAloneMode = True
            fmainform.Show()
            ' Waits up to 5 s for Visualizzata; the result is not asserted.
            Attendi(Function() Principale.Visualizzata, 5)
            Principale.CicloLocale.Interval = 1 ' one job step per tick: the pace only, not the flow
        Else
            ' The window and its state are kept, but the driver object is new, so no link carries
            ' over; Chiudi has disposed the previous one.
            Principale.LclCE64DRv = New CE64TDriver.CE64TDrv  ' another panel on the link
        End If
        Return Principale
    End Function

    ''' <summary>
    ''' Undoes one test's effects on the shared main window before the next test's Avvia.
    ''' </summary>
    Private Sub Chiudi()
        Dim f As frmMain = Principale
        ' The same Connect button that opens the link is pressed again here to close it.
        If f.LclCE64DRv.CE64TDrvConnessioneAbilitata Then
            f.cmdMainConnect.PerformClick()
            ' The wait result is ignored because the close below runs in either case.
            Attendi(Function() Not f.LclCE64DRv.CE64TDrvConnessioneAbilitata, 5)
        End If
        f.LclCE64DRv.CE64TDrvChiudiConnessione()
        f.LclCE64DRv.Dispose()
        ' Every MDI child is disposed, and frmChildren is replaced with an empty collection to
        ' match, so the next test starts with no windows open.
        For Each c In f.MdiChildren : c.Dispose() : Next
        f.frmChildren = New Collection
        ElencoCentrali = New CCentrali
        CentraleCorrente = Nothing
        SM_Scarico.StopScaricoSM() : SM_invio.StopInvioSM()
        ' Lets messages posted by the disposals and stops be handled before the next queued
        ' action.
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Runs once, from Pulizia, after the last test in the collection.
    ''' </summary>
    Public Sub Termina()
        ' The UI thread still finishes any actions already queued before its loop ends.
        Coda.CompleteAdding()
        If Cartella = "" Then Return
        Environment.SetEnvironmentVariable("XDG_DATA_HOME", DatiPrima)
        ' Recursive delete of everything the program wrote during the run.
        Directory.Delete(Cartella, True)
    End Sub

    ' pumps the message loop (timers, driver events) until the condition holds or the time runs out
    Public Function Attendi(cond As Func(Of Boolean), secondi As Integer) As Boolean
        ' Wall-clock deadline; the condition is checked after each DoEvents, so handlers and timer
        ' ticks have run before each check.
        Dim fine As Date = Now.AddSeconds(secondi)
        While Now < fine
            Application.DoEvents()
            If cond() Then Return True
            ' Sleep(0) only yields the time slice, so polling adds no fixed delay.
            Thread.Sleep(0)
        End While
        ' A last check after the deadline, so a condition that became true during the final pump
        ' still counts.
        Return cond()
    End Function

    ' connect with a panel user code as frmLogin would leave it, then wait for the session
    Public Sub Collega(f As frmMain, codice As String)
        ' Sets the two values the login leaves, then presses Connect.
        CodiceOperatoreAttivo = True
        f.CodiceUtenteSessione = codice
        f.cmdMainConnect.PerformClick()
        ' Both the enabled link and StatoSessioneCorrente = 7 are needed within 5 s; otherwise the
        ' test fails with "no session".
        Assert.True(Attendi(Function() f.LclCE64DRv.CE64TDrvConnessioneAbilitata AndAlso StatoSessioneCorrente = 7, 5), "no session")
    End Sub

    Public Sub AttendiFineAzione(secondi As Integer)
        ' A job is taken as finished once AzioneSelezionata returns to 0.
        Assert.True(Attendi(Function() AzioneSelezionata = 0, secondi), "job still running: action " & AzioneSelezionata)
    End Sub
End Module

''' <summary>
''' xUnit builds this collection fixture once for the "Programma" collection and disposes it after
''' that collection's last test, so Termina runs once.
''' </summary>
Public Class Pulizia
    Implements IDisposable
    Public Sub Dispose() Implements IDisposable.Dispose
        Termina()
    End Sub
End Class

''' <summary>
''' Links the name used in PanelTests' Collection attribute to the Pulizia fixture.
''' </summary>
<CollectionDefinition("Programma")>
Public Class CollezioneProgramma
    Implements ICollectionFixture(Of Pulizia)
End Class

<Collection("Programma")>
Public Class PanelTests

    ''' <summary>
    ''' Builds a 7-byte code from a string: one Asc value per character, padded with 255, with extra
    ''' characters dropped. For example, "246810" gives 50, 52, 54, 56, 49, 48, 255.
    ''' </summary>
    Private Shared Function Codice(s As String) As Byte()
        Dim b(6) As Byte
        For i = 0 To 6 : b(i) = If(i < s.Length, CByte(Asc(s(i))), 255) : Next
        Return b
    End Function

    <Fact>
    Public Sub ConfigurationSentToThePanelIsReadBackIntoAFreshInstallation()
        ' a panel with a dialler fitted as external module 0
        Environment.SetEnvironmentVariable("CE64T_PRESENTI_10", "1")
        ' Finally clears the variable, so tests that run later see a panel without that module.
        Try
            ConProgramma(Sub(f)
                         ' Loads a new installation into CentraleCorrente; the NotSame check later
                         ' shows that each call gives a new object.
                         f.CaricaImpianto(True, MODELLO)
                         Dim a As CCentrale = CentraleCorrente
                         ' Values are changed from their defaults so the read-back can only match
                         ' if they were really sent.
                         a.Aree("A01").KeyNumTentativi = 4
                         a.Linee("L03").Nome = "Porta retro"
                         a.Uscite("U02").Durata = 123
                         a.Utenti("XU01").Codice = Codice("246810")
                         ' The type is changed first, so that GetMPE(0) can then be cast to
                         ' CCTBUS.
                         a.ChangeMPEType(0, modCE64.MPEType.CT_BUS)
                         a.GetMPE(0).Presente = True
                         CType(a.GetMPE(0), CCTBUS).Canali("N02").Tipo = 2
                         CType(a.GetMPE(0), CCTBUS).Dialler.Opzioni(2) = &H2C
                         Collega(f, "999999")
                         Assert.True(a.Connessa)
                         ' mnuDownLoad sends the configuration; the job must end within 20 s, and
                         ' the send flag must be cleared.
                         f.mnuDownLoad_Click(Nothing, EventArgs.Empty)
                         AttendiFineAzione(20)
                         Assert.False(LclOptions.UploadInProgress)

                         ' a fresh installation of the same model, filled from the panel
                         f.cmdMainConnect.PerformClick()
                         Attendi(Function() Not f.LclCE64DRv.CE64TDrvConnessioneAbilitata, 5)
                         f.CaricaImpianto(True, MODELLO)
                         Dim b As CCentrale = CentraleCorrente
                         Assert.NotSame(a, b)
                         ' The session opens with the user code that was sent in XU01, which shows
                         ' the sent codes reached the panel.
                         Collega(f, "246810")
                         f.mnuUpload_Click(Nothing, EventArgs.Empty)
                         AttendiFineAzione(20)
                         ' The name is trimmed because the read-back value may have padding; user
                         ' codes are compared as strings through BytesArrayToString.
                         Assert.Equal({"4", "Porta retro", "123", BytesArrayToString(Codice("246810"))},
                                      {CStr(b.Aree("A01").KeyNumTentativi), Trim(b.Linee("L03").Nome), CStr(b.Uscite("U02").Durata), BytesArrayToString(b.Utenti("XU01").Codice)})
                         ' the dialler's channel types as set, each on its own channel, and its options bits 2, 3 and 5
                         Dim canali As Collection = CType(b.GetMPE(0), CCTBUS).Canali
                         Assert.Equal({1, 2, 1}, {canali("N01").Tipo, canali("N02").Tipo, canali("N03").Tipo}.Select(Function(t) CInt(t)))
                         Assert.Equal(&H2C, CInt(CType(b.GetMPE(0), CCTBUS).Dialler.Opzioni(2)))
                     End Sub)
        Finally
            Environment.SetEnvironmentVariable("CE64T_PRESENTI_10", Nothing)
        End Try
    End Sub

    <Fact>
    Public Sub KeypadPageOfAConfigurationReadFromAPanelNobodyProgrammedShowsItsContrast()
        ConProgramma(Sub(f)
                         Collega(f, "999999")
                         f.mnuUpload_Click(Nothing, EventArgs.Empty)
                         AttendiFineAzione(20)
                         ' The read opens its installation window as the active MDI child.
                         Dim d As frmDocument = DirectCast(f.ActiveMdiChild, frmDocument)
                         ' The hardware tab is selected first, then node T00 is found by key at
                         ' any depth; DoEvents lets the selection handlers fill UpDownTastiera
                         ' before it is read.
                         d.TabControlTrees.SelectedTab = CType(d.trvwHardWare.Parent, TabPage)
                         d.trvwHardWare.SelectedNode = d.trvwHardWare.Nodes.Find("T00", True)(0)
                         Application.DoEvents()
                         Assert.Equal(4, CInt(d.UpDownTastiera.Value))
                     End Sub)
    End Sub

    <Fact>
    Public Sub AreaCommandFromTheMonitorChangesTheAreaStateAndItsLamp()
        ' a panel whose installer code does not start with 9 (the monitor reads a 9 as an old panel type)
        Environment.SetEnvironmentVariable("CE64T_CODICE_INSTALLATORE", "123456")
        Try
            ConProgramma(Sub(f)
                         ' Set before Collega, so the session opens the monitor.
                         f.TipoInterfacciaSessione = CE64TDriver.ConsoleType.CE64Monitor
                         Collega(f, "123456")
                         Dim m As frmMonitor = ProgrammerEvo.My.MyProject.Forms.frmMonitor
                         Assert.True(Attendi(Function() m.Visualizzata, 10), "monitor not shown")
                         ' The area 1 lamp colour as an OLE integer, so it can be compared with
                         ' &HFF00 and shown in hex in the failure message.
                         Dim lampada = Function() ColorTranslator.ToOle(m.shpStatoA(0).FillColor)
                         ' The first two characters of the area state string are checked before
                         ' and after each command.
                         Assert.Equal(Chr(1) & Chr(0), Left(f.MonitorCentraleStatoAree, 2))
                         m.CmdPerPagina(0).PerformClick()   ' arm area 1
                         Assert.True(Attendi(Function() lampada() = &HFF00, 5), "lamp " & Hex(lampada()))
                         Assert.Equal(Chr(1) & Chr(33), Left(f.MonitorCentraleStatoAree, 2))
                         m.CmdPerPagina(2).PerformClick()   ' disarm (a single-area panel has no partial arming)
                         Assert.True(Attendi(Function() m.shpStatoA(0).FillColor = SystemColors.Control, 5), "lamp " & Hex(lampada()))
                         Assert.Equal(Chr(1) & Chr(0), Left(f.MonitorCentraleStatoAree, 2))
                         ' from a module page whose lamps a module in alarm lit, the Lines page shows its disabled lines unlit
                         m.SSCmdPagine(6).PerformClick()
                         ' &H80 is painted on all 64 lamps.
                         For i = 0 To 63 : m.shpStato1(i).FillColor = ColorTranslator.FromOle(&H80) : Next
                         m.SSCmdPagine(2).PerformClick()
                         ' Only visible lamps whose frame is disabled are checked; NotEmpty stops
                         ' Assert.All from passing on an empty set.
                         Dim spente = Enumerable.Range(0, 64).Where(Function(i) m.shpStato1(i).Visible AndAlso Not m.ObjFrame(i).Enabled)
                         Assert.NotEmpty(spente)
                         Assert.All(spente, Sub(i) Assert.Equal(SystemColors.Control, m.shpStato1(i).FillColor))
                         ' a session code starting with 9 sees every area the panel has, one here
                         f.CodiceUtenteSessione = "999999"
                         ' The module page is shown again under the new code; any handler
                         ' exception fails the test at the ThreadException check.
                         m.SSCmdPagine(6).PerformClick()
                     End Sub)
        Finally
            Environment.SetEnvironmentVariable("CE64T_CODICE_INSTALLATORE", Nothing)
        End Try
    End Sub

    <Fact>
    Public Sub KeyPressOnTheVirtualKeypadChangesItsDisplay()
        ConProgramma(Sub(f)
                         f.TipoInterfacciaSessione = CE64TDriver.ConsoleType.CE64Tastiera
                         Collega(f, "999999")
                         Dim k As frmTastiera = ProgrammerEvo.My.MyProject.Forms.frmTastiera
                         ' Waits until the first display line has text, so the key press below
                         ' reaches a keypad that is already shown.
                         Assert.True(Attendi(Function() k.Visualizzata AndAlso Trim(k.lblDisplay(0).Text) <> "", 10), "keypad not shown")
                         Assert.DoesNotContain("CODICE", k.lblDisplay(1).Text)
                         k.PremiTasto(Asc("7"))
                         Assert.True(Attendi(Function() k.lblDisplay(1).Text.Contains("CODICE *"), 5), k.lblDisplay(1).Text)
                     End Sub)
    End Sub

    <Fact>
    Public Sub ArmingIsReadBackFromTheEventLogWithDateAreaAndText()
        ConProgramma(Sub(f)
                         f.CaricaImpianto(True, MODELLO)
                         Collega(f, "999999")
                         ' the area command as the monitor sends it: command file, then the driver call
                         CentraleCorrente.ScriviComandoArea(0, 0)
                         f.InviaCmdArea(0, NEW_DRV_PATH & "ComArea.dat")
                         ' Taken after the command; the check below accepts this minute or the one
                         ' before, so a minute boundary crossed in between does not fail the test.
                         Dim armata As Date = Now
                         f.mnuScaricoEventi_Click(Nothing, EventArgs.Empty)
                         AttendiFineAzione(15)
                         Dim ev As frmEventi = ProgrammerEvo.My.MyProject.Forms.frmEventi
                         Assert.True(ev.Disponibile(), "event window not shown")
                         Dim r = ev.fgrdEventi.Rows(0)
                         Assert.Contains(CStr(r.Cells(0).Value), {Format(armata, "dd/MM/yyyy HH:mm"), Format(armata.AddMinutes(-1), "dd/MM/yyyy HH:mm")})
                         ' xUnit's StartsWith takes the expected start first, so the cell must
                         ' begin with the language 0 text str7052.
                         Assert.StartsWith(GetLocaleString(0, "str7052"), CStr(r.Cells(1).Value))
                         Assert.Equal("52", CStr(r.Cells(3).Value))
                         ' the session start (the installer's login) is the event before it
                         Assert.Equal("120", CStr(ev.fgrdEventi.Rows(1).Cells(3).Value))
                         ' another area, whose events were never downloaded, shows none
                         ev.optAreaEv(1).Checked = True
                         Assert.Equal(0, ev.fgrdEventi.RowCount)
                     End Sub)
    End Sub

    <Fact>
    Public Sub AnArmingEventExportsThePartitionsOfTheAreaAsSent()
        ConProgramma(Sub(f)
                         f.CaricaImpianto(True, MODELLO)   ' a new installation: area 1 holds P01 and P02
                         Collega(f, "999999")
                         f.mnuDownLoad_Click(Nothing, EventArgs.Empty)
                         AttendiFineAzione(20)
                         CentraleCorrente.ScriviComandoArea(0, 0)
                         f.InviaCmdArea(0, NEW_DRV_PATH & "ComArea.dat")
                         f.mnuScaricoEventi_Click(Nothing, EventArgs.Empty)
                         AttendiFineAzione(15)
                         ' A unique temporary CSV, deleted as soon as its lines are read.
                         Dim csv As String = Path.Combine(Path.GetTempPath(), "pevo-eventi-" & Guid.NewGuid().ToString("N") & ".csv")
                         ProgrammerEvo.My.MyProject.Forms.frmEventi.EsportaEventiNP(csv)
                         Dim righe = File.ReadAllLines(csv).Where(Function(r) r.Contains(GetLocaleString(0, "str7052") & " : P"))
                         File.Delete(csv)
                         ' InStr finds the space before " : P", and +3 lands on the P. For
                         ' example, "... : P1 - x" gives Mid(..., 4 characters) = "P1 -".
                         Assert.Equal({"P1 -", "P2 -"}, righe.Select(Function(r) Mid(r, InStr(r, " : P") + 3, 4)))
                     End Sub)
    End Sub

    <Fact>
    Public Sub EventLogAndKeypadOpenOverAMaximizedInstallationWindow()
        ConProgramma(Sub(f)
                         f.CaricaImpianto(True, MODELLO)
                         ' Maximised before the session, so the event window opens beside a
                         ' maximised sibling.
                         f.ActiveMdiChild.WindowState = FormWindowState.Maximized
                         Collega(f, "999999")
                         f.mnuScaricoEventi_Click(Nothing, EventArgs.Empty)
                         AttendiFineAzione(15)
                         Dim ev As frmEventi = ProgrammerEvo.My.MyProject.Forms.frmEventi
                         Assert.True(ev.Disponibile(), "event window not shown")
                         Assert.Equal(FormWindowState.Maximized, ev.WindowState)   ' like its siblings
                         Assert.Equal("120", CStr(ev.fgrdEventi.Rows(0).Cells(3).Value))   ' the session start, read into the grid
                         f.mnuTastieraRemota_Click(Nothing, EventArgs.Empty)
                         Dim k As frmTastiera = ProgrammerEvo.My.MyProject.Forms.frmTastiera
                         ' the keypad at its own size, 10000 twips high
                         Assert.True(Attendi(Function() k.Visible AndAlso k.WindowState = FormWindowState.Normal, 5), "keypad " & k.WindowState.ToString())
                         ' TwipsToPixelsY converts using the current screen resolution, so the
                         ' expected height follows the display.
                         Assert.Equal(CInt(Microsoft.VisualBasic.Compatibility.VB6.TwipsToPixelsY(10000)), k.Height)
                     End Sub)
    End Sub

    <Fact>
    Public Sub SendRefusedToAnOperatorWithoutPanelRightsEndsSessionAndSendAndTheLinkCloses()
        ConProgramma(Sub(f)
                         f.CaricaImpianto(True, MODELLO)
                         Collega(f, "999999")
                         ' Changed after the session opens, so the refusal comes from the send,
                         ' not from the connection.
                         OperatoreCorrente.Opzioni = COperatore.CE64TConsensi.OpConsSuperAdmin  ' above panel management
                         f.mnuDownLoad_Click(Nothing, EventArgs.Empty)
                         Assert.True(Attendi(Function() StatoSessioneCorrente = 0, 5), "session still open")
                         Assert.False(CentraleCorrente.Connessa)
                         AttendiFineAzione(2)
                         ' The send flag must clear too, not only the job selection.
                         Assert.True(Attendi(Function() Not LclOptions.UploadInProgress, 2), "send still marked as running")
                         f.cmdMainConnect.PerformClick()
                         Assert.True(Attendi(Function() Not f.LclCE64DRv.CE64TDrvConnessioneAbilitata, 5), "the link does not close")
                         ' a super-administrator with the same consents sends
                         OperatoreCorrente.Livello = COperatore.CE64TLivelli.OpLivSuperAdmin
                         f.CaricaImpianto(True, MODELLO)
                         Collega(f, "999999")
                         Assert.True(CentraleCorrente.Connessa)
                         f.mnuDownLoad_Click(Nothing, EventArgs.Empty)
                         AttendiFineAzione(20)
                         ' Assert.False here means the session has to stay open for the full 3 s.
                         Assert.False(Attendi(Function() StatoSessioneCorrente = 0, 3), "session ended")
                     End Sub)
    End Sub

    <Fact>
    Public Sub ConnectionSettingsAreSavedWhereNoParameterFileIsYet()
        ConProgramma(Sub(f)
                         Dim vecchia = OLD_DRV_PATH, parametri = NEW_DRV_PATH & "Param.dat"
                         ' Param.dat is removed and OLD_DRV_PATH points at a new folder that does
                         ' not exist, so no earlier parameter file can be found in either place.
                         File.Delete(parametri)
                         OLD_DRV_PATH = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N")) & Path.DirectorySeparatorChar  ' none beside the program either
                         Try
                             f.SalvaParametriCom()
                             Assert.True(File.Exists(parametri))
                         Finally
                             ' OLD_DRV_PATH is global and the window is shared, so it is put back
                             ' even when the assertion fails.
                             OLD_DRV_PATH = vecchia
                         End Try
                     End Sub)
    End Sub

    <Fact>
    Public Sub AKeypadFittedAfterAReadIsSentAndReadBackFitted()
        ConProgramma(Sub(f)
                         f.CaricaImpianto(True, MODELLO)
                         Collega(f, "999999")
                         f.mnuUpload_Click(Nothing, EventArgs.Empty)
                         AttendiFineAzione(20)
                         ' After the first read T01 is not fitted, so the later read can only show
                         ' it as fitted because of the send.
                         Assert.False(CentraleCorrente.Tastiere("T01").Presente)
                         CentraleCorrente.Tastiere("T01").Presente = True   ' what adding it from the Organi di comando list sets
                         CentraleCorrente.Azioni("Z125").OraAzione = 7      ' an action of the second packet of 20
                         f.mnuDownLoad_Click(Nothing, EventArgs.Empty)
                         AttendiFineAzione(20)

                         ' read again into a fresh installation, where T01 is not fitted
                         f.cmdMainConnect.PerformClick()
                         Attendi(Function() Not f.LclCE64DRv.CE64TDrvConnessioneAbilitata, 5)
                         f.CaricaImpianto(True, MODELLO)
                         Collega(f, "999999")
                         f.mnuUpload_Click(Nothing, EventArgs.Empty)
                         AttendiFineAzione(20)
                         Assert.True(CentraleCorrente.Tastiere("T01").Presente)
                         Assert.Equal(7, CInt(CentraleCorrente.Azioni("Z125").OraAzione))
                     End Sub)
    End Sub
End Class
