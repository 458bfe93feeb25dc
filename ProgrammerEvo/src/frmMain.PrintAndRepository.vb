' Runs the plant report in the background and links the main form's toolbar and menus to the
' repository browser window. StampaImpianto checks that there is a current panel and at least one
' report option. It then marks background activity, sets both semaphores to 2, shows the gauge
' bar, locks child forms and menus, and starts BackgroundWorker1 with the preview flag. DoWork
' builds the report database and reports progress to m_ProgressMonitor. RunWorkerCompleted
' restores the UI, walks the report sections allowed by OpzioniReport and the operator level, and
' returns BkgrndActivity and the semaphores to their idle values.
Imports System.Runtime.InteropServices
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility
Imports RepositoryBrowser

Partial Friend Class frmMain
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Value type, so assigning it copies every field, including the strings and the endpoint;
    ''' changing a copy leaves the source unchanged.
    ''' </summary>
    Private Structure LclCommPar
        Dim Porta As Short
        Dim BRate As Short
        Dim LModem As Boolean
        Dim MTImeCB As Short
        Dim MTimeCon As Short
        Dim CDelay As Integer
        Dim CMult As Integer
        Dim CTotal As Integer
        Dim SInitA As String
        Dim SInitB As String
        Dim SHangUp As String
        Dim SCallBack As String
        Dim SNumeroTel As String
        Dim CAddress As String
        Dim TAddress As Short
        Dim KyebEnOpt As Byte
        Dim ModemOpTime As Short
        Dim IpEndPoint As CE64TDriver.CE64TDrv.LclIpEndPoint
    End Structure

    ''' <summary>
    ''' Cliente to Progress take 0 to 4, and Data and Ora are pinned to 6 and 7, so the value 5 is
    ''' never used.
    ''' </summary>
    Public Enum SBItem
        Cliente
        Utente
        Connessione
        Sessione
        Progress
        Data = 6
        Ora = 7
    End Enum
    Public Sub SendingConfigurationResult(ByVal result As Boolean)
        ' A save or download started from those buttons always records False, whatever the result;
        ' for example FromSaveBtn = True with result = True still leaves UploadExecuted False.
        If (LclOptions.FromSaveBtn Or LclOptions.FromDownloadBtn) Then
            LclOptions.UploadExecuted = False
        Else
            LclOptions.UploadExecuted = result
        End If
    End Sub
    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        Me.mnuWizard.PerformClick()
    End Sub

    Private Sub tspRepository_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tspRepository.Click

        runBrowserRepository()
    End Sub

    Private Sub runBrowserRepository()

        ' Closing the previous browser before creating a new one keeps only one repository browser
        ' open from this form.
        If m IsNot Nothing Then
            m.Close()
        End If

        m = New MainForm()
        m.setLanguage(IDLingua)
        ' Show(Me) opens it without blocking and makes this form its owner, so the browser stays
        ' above the main form and minimizes with it.
        m.Show(Me)

    End Sub

    Private Sub ToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem2.Click
        runBrowserRepository()
    End Sub
    Private Sub mnuApri_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuApri.EnabledChanged
        ' Keeps toolbar item 1 enabled exactly when mnuApri is, so both entry points follow the
        ' same state.
        fmainform.tlbStandard.Items(1).Enabled = mnuApri.Enabled
    End Sub
    Public Sub ADebug(Optional ByRef str As String = "")
        Dim st As System.Diagnostics.StackTrace = New System.Diagnostics.StackTrace(True)
        ' Frame 1 is the caller of ADebug, not ADebug itself; passing True to StackTrace asks for
        ' file and line information when symbols are available.
        Dim sf As System.Diagnostics.StackFrame = st.GetFrame(1)
    End Sub
    Public Sub StampaImpianto(ByVal Anteprima As Boolean)
        If (CentraleCorrente Is Nothing) Then Exit Sub
        ' OpzioniReport is a set of TReportOption bit flags; zero means no section was selected,
        ' so the user is told and no work starts.
        If OpzioniReport = 0 Then
            MsgBox(GetLocaleString(IDLingua, "str" & 1957), MsgBoxStyle.OkOnly, My.Application.Info.Title)
            Exit Sub
        End If
        ' Set before the worker starts so other code sees the activity flag and the semaphores at
        ' 2 for the whole run; RunWorkerCompleted puts them back.
        BkgrndActivity = True
        setSemTmr(2)
        setSemAgg(2)
        fmainform.VisualizzaGaugeBar(True)
        BloccaChildForm(False)
        fmainform.SetAllMenu(False)
        m_ProgressMonitor.Text = GetLocaleString(IDLingua, "str" & 9258)
        ' The preview flag goes in as the worker argument and is read back from e.Result on
        ' completion, so no form field has to carry it across threads.
        BackgroundWorker1.RunWorkerAsync(Anteprima)
    End Sub
    Private Sub BackgroundWorker1_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        ' Any nonzero return from InitDBReport counts as failure; setting e.Cancel makes
        ' e.Cancelled True in RunWorkerCompleted, and the section walk is then skipped.
        If InitDBReport() <> 0 Then
            e.Cancel = True
            MsgBox(GetLocaleString(IDLingua, "str" & 1958), MsgBoxStyle.OkOnly, My.Application.Info.Title)
        Else
            ' Receives the worker so CreaDBReport can raise ProgressChanged, which updates
            ' m_ProgressMonitor on the UI thread.
            CentraleCorrente.CreaDBReport(BackgroundWorker1)
        End If
        ' Set even after a failure, but the completion handler reads e.Result only when the run
        ' was neither cancelled nor faulted, because reading it then would throw.
        e.Result = e.Argument
    End Sub

    Private Sub BackgroundWorker1_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles BackgroundWorker1.ProgressChanged
        m_ProgressMonitor.Value = e.ProgressPercentage
    End Sub

    Private Sub BackgroundWorker1_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        Dim Audio As CMicrofono, Inseritore As CInseritore
        Dim Azione As CAzione
        Dim Uscita As CUscita
        Dim conn As CConnessione
        Dim Utente As CUtente
        Dim Modulo As CModuloEsterno
        Dim Area As CArea
        Dim Anteprima As Boolean
        ' The UI is restored first, on every outcome, before any result is inspected.
        m_ProgressMonitor.Text = ""
        fmainform.VisualizzaGaugeBar(False)
        BloccaChildForm(True)
        fmainform.SetAllMenu(True)
        ' An exception thrown in DoWork arrives here as e.Error instead of crashing the app, and
        ' it is handled the same way as a cancel.
        If e.Cancelled OrElse e.Error IsNot Nothing Then
        Else
            Anteprima = System.Convert.ToBoolean(e.Result)
            ' The operator level picks the sections: level 0 covers nearly all of them, while
            ' level 1 and every other level cover only SHost, actions, external modules and users.
            If (OperatoreCorrente.Livello = UserCE64T.COperatore.CE64TLivelli.CE64Tlevel_0) Then
                ' "And" on the flags yields the bits shared with OpzioniReport, and any nonzero
                ' result counts as True; for example, if only the Aree and Utenti flags are set,
                ' only those two blocks run.
                If (OpzioniReport And TReportOption.GeneralOptions) Then
                End If
                If (OpzioniReport And TReportOption.AreeOptions) Then
                    For Each Area In CentraleCorrente.Aree
                        If (Area.Dipendenza <> EAreaDipendenza.None) Then Exit For
                    Next
                End If
                If (OpzioniReport And TReportOption.SocketInputOptions) Then
                    For Each Inseritore In CentraleCorrente.Inseritori
                        If (Inseritore.Presente) Then Exit For
                    Next
                End If
                If (OpzioniReport And TReportOption.SHostOptions) Then
                End If
                If (OpzioniReport And TReportOption.VPSOptions) Then
                    If (ucs.ce64dipswitch.Has_VPS_Onboard(CentraleCorrente.ModelloCentrale)) Then
                    End If
                End If
                If (OpzioniReport And TReportOption.PlaySoundOptions) Then
                End If
                ' Robot and microphone sections exclude each other: microphones are handled only
                ' when the Robot flag is clear.
                If (OpzioniReport And TReportOption.RobotOptions) Then
                Else
                    If (OpzioniReport And TReportOption.MicrofoniOptions) Then
                        For Each Audio In CentraleCorrente.ModuliAudio
                            If (Audio.Presente) Then Exit For
                        Next
                    End If
                End If
                ' Both output blocks scan the same Uscite list but split it by area: this one
                ' takes assigned outputs with no area, and the next takes assigned outputs that
                ' have an area.
                If (OpzioniReport And TReportOption.USCitaSpecOptions) Then
                    For Each Uscita In CentraleCorrente.Uscite
                        If (Uscita.Assegnata) Then
                            If (Uscita.Area = TAree.NessunaArea) Then
                                Exit For
                            End If
                        End If
                    Next
                End If
                If (OpzioniReport And TReportOption.USCitaGenOptions) Then
                    For Each Uscita In CentraleCorrente.Uscite
                        If (Uscita.Assegnata) Then
                            If (Uscita.Area <> TAree.NessunaArea) Then
                                Exit For
                            End If
                        End If
                    Next
                End If
                If (OpzioniReport And TReportOption.UtentiOptions) Then
                    For Each Utente In CentraleCorrente.Utenti
                        If (Utente.Attivo) Then Exit For
                    Next
                End If
                ' Panels of the CE64 family skip the external modules section.
                If (fmainform.FamigliaCentrale = Pelromex.Utils.PanelFamily.CE64) Then
                Else
                    If (OpzioniReport And TReportOption.ModuliEsteriOptions) Then
                        For Each Modulo In CentraleCorrente.ModuliEsterni
                            If (Modulo.Presente) Then Exit For
                        Next
                    End If
                End If
                If (OpzioniReport And TReportOption.Telegestione) Then
                End If
                If (OpzioniReport And TReportOption.BusDevice) Then
                End If
                If (OpzioniReport And TReportOption.AzioniGenOptions) Then
                    For Each Azione In CentraleCorrente.Azioni
                        If (Azione.Definita) Then Exit For
                    Next
                End If
            ElseIf (OperatoreCorrente.Livello = UserCE64T.COperatore.CE64TLivelli.CE64Tlevel_1) Then
                If (OpzioniReport And TReportOption.SHostOptions) Then
                End If
                If (OpzioniReport And TReportOption.AzioniGenOptions) Then
                    For Each Azione In CentraleCorrente.Azioni
                        If (Azione.Definita) Then Exit For
                    Next
                End If
                If (fmainform.FamigliaCentrale = Pelromex.Utils.PanelFamily.CE64) Then
                Else
                    If (OpzioniReport And TReportOption.ModuliEsteriOptions) Then
                        For Each Modulo In CentraleCorrente.ModuliEsterni
                            ' VB "And" does not short-circuit, so Presente, IsCombinatore and
                            ' Escluso are all evaluated for every module.
                            If (Modulo.Presente And Modulo.IsCombinatore And Not Modulo.Escluso) Then

                                For Each conn In CentraleCorrente.Connessioni
                                Next
                            End If
                        Next
                    End If
                End If
                If (OpzioniReport And TReportOption.UtentiOptions) Then

                    For Each Utente In CentraleCorrente.Utenti
                        If (Utente.Attivo) Then Exit For
                    Next
                End If
            Else
                If (OpzioniReport And TReportOption.SHostOptions) Then
                End If
                If (OpzioniReport And TReportOption.AzioniGenOptions) Then

                    For Each Azione In CentraleCorrente.Azioni
                        If (Azione.Definita) Then Exit For
                    Next
                End If
                If (fmainform.FamigliaCentrale = Pelromex.Utils.PanelFamily.CE64) Then
                Else
                    If (OpzioniReport And TReportOption.ModuliEsteriOptions) Then
                        For Each Modulo In CentraleCorrente.ModuliEsterni
                            If (Modulo.Presente And Modulo.IsCombinatore And Not Modulo.Escluso) Then

                                For Each conn In CentraleCorrente.Connessioni
                                    ' A connection is matched to the module by comparing its
                                    ' ModuloEsterno with the module's Numero.
                                    If (conn.ModuloEsterno = Modulo.Numero) Then Exit For
                                Next
                            End If
                        Next
                    End If
                End If
                If (OpzioniReport And TReportOption.UtentiOptions) Then

                    For Each Utente In CentraleCorrente.Utenti
                        If (Utente.Attivo) Then Exit For
                    Next
                End If
            End If

        End If
        ' Outside the outcome check, so background activity ends and the semaphores return to 1
        ' after success, cancel or error alike.
        BkgrndActivity = False
        setSemTmr(1)
        setSemAgg(1)

    End Sub

End Class
