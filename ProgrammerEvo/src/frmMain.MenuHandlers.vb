' Handles the main window's menu and toolbar clicks, its close and resize events, and the periodic
' CicloLocale timer. Almost every handler returns at once while BkgrndActivity is set, and edits
' to the plant go to the active MDI child frmDocument, to whichever of its two trees is selected.
' The connection state reported by LclCE64DRv decides whether the connect button connects or
' disconnects, whether the window may close, and which entries AbilitaMenu enables. Closing while
' connected takes two passes: FormClosing cancels, initClosingPort sets DirectClose and retries
' every 200 ms through tm until the driver reports no connection, and the second Close is let
' through. CicloLocale_Tick runs GestioneRichieste only while the SemaforoTimer flag, guarded by
' semTmr, is raised.
Imports Microsoft.VisualBasic.Compatibility.VB6
Imports System.Threading
Imports ProtocolloTelegestione
Imports Pelromex.Utils

Partial Friend Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Toggles the connection from the driver's current state. The disconnect branch clears
    ''' AutoConnect first. The connect branch marks the open plant, if there is one, to be sent.
    ''' AzioneSelezionata is reset to 0 before either branch, and AbilitaMenu needs that value
    ''' before it enables the transfer entries.
    ''' </summary>
    Private Sub cmdMainConnect_Click(sender As Object, e As EventArgs) Handles cmdMainConnect.Click

        If BkgrndActivity Then Exit Sub


        AzioneSelezionata = 0

        If LclCE64DRv.CE64TDrvConnessioneAbilitata Then
            LclOptions.AutoConnect = False
            Disconnetti()
        Else
            ' CentraleCorrente is Nothing while no plant is open, so the flag is set only on an
            ' open plant.
            If Not IsNothing(CentraleCorrente) Then CentraleCorrente.SetToBeSent(True)
            Connetti(True)
        End If

        ' DAINVIO is cleared whichever branch ran.
        If DAINVIO Then
            DAINVIO = False
        End If

    End Sub

    Private Sub MDIForm_Initialize_Renamed()

    End Sub

    ''' <summary>
    ''' The checks run in this order: DirectClose lets initClosingPort's final Close through;
    ''' background activity or a configuration send in progress vetoes the close; an open connection
    ''' defers it.
    ''' </summary>
    Private Sub frmMain_FormClosing(eventSender As Object, eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Cancel starts as the incoming flag, so a close that an earlier handler already vetoed
        ' stays vetoed when it is written back below.
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim UnloadMode As System.Windows.Forms.CloseReason = eventArgs.CloseReason

        If DirectClose Then
            Cancel = False
            Exit Sub
        End If

        If BkgrndActivity Then
            eventArgs.Cancel = True
            Exit Sub
        End If

        If SendingConfigurationToDevice() Then
            eventArgs.Cancel = True
            Exit Sub
        End If


        eventArgs.Cancel = Cancel
        If eventArgs.Cancel = True Then
            Exit Sub
        End If

        ' While the driver still holds a connection the close is cancelled and initClosingPort
        ' takes over. The window closes only once the driver reports it disconnected.
        If LclCE64DRv.CE64TDrvConnessioneAbilitata Then
            eventArgs.Cancel = True
            initClosingPort()
        End If


    End Sub

    ''' <summary>
    ''' First called from FormClosing and then on every tick of tm. It sets DirectClose so that its
    ''' own final Close passes FormClosing's first check.
    ''' </summary>
    Private Sub initClosingPort()

        DirectClose = True
        ' The Tick handler is attached only when tm is not running, so the repeated calls made
        ' from tickEvent do not attach it again.
        If Not tm.Enabled Then
            tm.Interval = 200
            AddHandler tm.Tick, New EventHandler(AddressOf tickEvent)
            tm.Enabled = True
        End If

        If LclCE64DRv.CE64TDrvConnessioneAbilitata Then
            ' A local session is ended through Connetti(False). Any other session type only raises
            ' Disconnect_needed, and the following ticks wait for the driver to drop the
            ' connection.
            If LclCE64DRv.CE64TDrvRisultatoConnessione = ConnectCallback.SessioneLocale Then
                Connetti(False)
            Else
                Disconnect_needed = True
            End If
        End If

        ' The connection state is tested again after the steps above, so a disconnect that
        ' completes during this call closes the window now. Otherwise the next 200 ms tick
        ' retries. tm is stopped before Close so that no further tick re-enters.
        If Not LclCE64DRv.CE64TDrvConnessioneAbilitata Then
            tm.Enabled = False
            Me.Close()
        End If


    End Sub

    ''' <summary>
    ''' Has no parameters, and VB's relaxed delegate conversion lets it serve as the EventHandler
    ''' attached in initClosingPort.
    ''' </summary>
    Private Sub tickEvent()
        initClosingPort()
    End Sub

    ''' <summary>
    ''' m_ClientAreaHeight is updated on every resize, even during background activity or while
    ''' minimized; only ImpostaCoolBars is skipped in those cases. Example: a client height of 600,
    ''' a menu of 24, a toolbar panel of 25 and a status bar of 22 give 529.
    ''' </summary>
    Private Sub frmMain_Resize(eventSender As Object, eventArgs As EventArgs) Handles Me.Resize

        'calcola la dimensione verticale della clientarea, storatamente al mutare delle statusbar e toolbar
        m_ClientAreaHeight = ClientSize.Height - MainMenu.Height - TopToolStripPanel.Height - sbStatusBar.Height
        If BkgrndActivity Then Exit Sub
        If Me.WindowState = System.Windows.Forms.FormWindowState.Minimized Then Exit Sub
        Call ImpostaCoolBars()

    End Sub

    Private Sub frmMain_FormClosed(eventSender As Object, eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        ' A minimized window reports off-screen coordinates, so position and size are saved only
        ' when it is not minimized. They are stored in twips under CE64T/Settings.
        If Me.WindowState <> System.Windows.Forms.FormWindowState.Minimized Then
            SaveSetting("CE64T", "Settings", "MainLeft", CStr(Support.PixelsToTwipsX(Me.Left)))
            SaveSetting("CE64T", "Settings", "MainTop", CStr(Support.PixelsToTwipsY(Me.Top)))
            SaveSetting("CE64T", "Settings", "MainWidth", CStr(Support.PixelsToTwipsX(CDbl(Me.Width))))
            SaveSetting("CE64T", "Settings", "MainHeight", CStr(Support.PixelsToTwipsY(CDbl(Me.Height))))
        End If

        ' The driver is disposed and the field set to Nothing. AbilitaMenu tests this field and
        ' returns early when it is Nothing.
        Call LclCE64DRv.Dispose()
        LclCE64DRv = Nothing

        CicloLocale.Enabled = False

        ' Closing a form removes it from Application.OpenForms while the loop enumerates it, which
        ' can raise an exception. The empty Catch ends the loop at that point without reporting
        ' it.
        Dim v As Form
        Try
            For Each v In Application.OpenForms
                v.Close()
            Next
        Catch ex As Exception

        End Try
        ' Visualizzata is cleared and USCITA raised only after the driver, the timer and the other
        ' forms have been dealt with.
        Visualizzata = False


        'IMPOSTATO true all'uscita del supervisore
        modCE64.USCITA = True

    End Sub

    Sub mnuAddElement_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuAddElement.Click
        ' Index is the position of the clicked item in the mnuAddElement control array, and it is
        ' passed on to AggiungiElemento as the element kind.
        Dim Index As Short = mnuAddElement.GetIndex(DirectCast(eventSender, System.Windows.Forms.ToolStripMenuItem))

        If BkgrndActivity Then Exit Sub

        Dim formdoc As frmDocument
        formdoc = fmainform.ActiveMdiChild

        ' With no active MDI child the click does nothing.
        If formdoc Is Nothing Then
            Exit Sub
        End If


        ' Only the tree on the selected tab receives the element. When neither tree tab is
        ' selected nothing is added.
        If formdoc.IsTabCentraleTreeSelected() Then
            formdoc.AggiungiElemento(formdoc.trvwCentrale, Index)

        ElseIf formdoc.IsTabHardwareTreeSelected() Then
            formdoc.AggiungiElemento(formdoc.trvwHardWare, Index)

        End If

    End Sub

    Sub mnuAnteprima_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuAnteprima.Click

        If BkgrndActivity Then Exit Sub

        ' mnuStampa sets this same toolbar item to image 5, so the two handlers switch the image
        ' on one button.
        tlbStandard.Items(5).ImageIndex = 6

    End Sub

    ''' <summary>
    ''' Only the DEFENDER family acts here. Index 0 starts a backup with AzioneSelezionata 4.
    ''' Index 1 requests ApriFileIscritture with AzioneSelezionata 5.
    ''' </summary>
    Sub mnuBackUp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuBackUp.Click
        Dim Index As Short = mnuBackUp.GetIndex(DirectCast(eventSender, System.Windows.Forms.ToolStripMenuItem))

        If BkgrndActivity Then Exit Sub

        Dim Famiglia As Pelromex.Utils.PanelFamily = Pelromex.Utils.GetFamigliaCentrale(fmainform.ModelloDaCentrale)
        Select Case Famiglia
            Case PanelFamily.DEFENDER

                Select Case Index

                    Case 0

                        AzioneSelezionata = 4
                        NumeroDaScaricare_int = 0

                        fmainform.SetAllMenu(False)
                        ' With NumeroDaScaricare_int at 0 the name is EEPR000.dat under
                        ' NEW_BCK_PATH. AbilitaMenu looks for EEPR000 to EEPR511 before it enables
                        ' entry 1.
                        Dim FileName As String = NEW_BCK_PATH & "EEPR" & Support.Format(NumeroDaScaricare_int, "000") & ".dat"
                        ' The progress text joins the three-digit number, localized string str1902
                        ' and "(000) ...".
                        fmainform.ConfBackUpNP(0, FileName, Support.Format(NumeroDaScaricare_int, "000") & " " & _
                                                            GetLocaleString(IDLingua, "str1902") & " (" & Support.Format(0, "000") & ") ...")

                    Case 1

                        AzioneSelezionata = 5
                        '0.3.10
                        NumeroDaScaricare_int = 511
                        fmainform.SetAllMenu(False)
                        fmainform.ReqDaEvadereDn = CE64TDriver.CE64TDrv.OpCodeConst.ApriFileIscritture
                End Select

            ' CE64 and every other family take no action.
            Case PanelFamily.CE64

        End Select

    End Sub

    Sub mnuChiudi_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuChiudi.Click

        If BkgrndActivity Then Exit Sub


        Dim formdoc As frmDocument
        formdoc = fmainform.ActiveMdiChild

        If formdoc Is Nothing Then
            Exit Sub
        End If

        ' Closes the same child that formdoc refers to.
        Call fmainform.ActiveMdiChild.Close()

    End Sub

    Sub mnuCopia_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuCopia.Click

        If BkgrndActivity Then Exit Sub

        Dim formdoc As frmDocument
        formdoc = fmainform.ActiveMdiChild
        If formdoc Is Nothing Then
            Exit Sub
        End If

        ' Both branches make the same call, so copying happens only when one of the two tree tabs
        ' is selected. mnuIncolla follows the same rule for pasting.
        If formdoc.IsTabCentraleTreeSelected() Then
            formdoc.CopiaElemento()
        ElseIf formdoc.IsTabHardwareTreeSelected() Then
            formdoc.CopiaElemento()
        End If

    End Sub

    Sub mnuDelElement_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuDelElement.Click

        If BkgrndActivity Then Exit Sub

        DirectCast(fmainform.ActiveMdiChild, frmDocument).EliminaElemento()


    End Sub

    Sub mnuDownLoad_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuDownLoad.Click

        ' Sending needs no background activity, an open plant and a connected panel.
        ' FromDownloadBtn is raised before the send starts, and CicloLocale_Tick reads it together
        ' with FromSaveBtn when the send ends. FormClosing refuses to close while
        ' SendingConfigurationToDevice reports true.
        If Not BkgrndActivity And Not CentraleCorrente Is Nothing Then
            If CentraleCorrente.Connessa Then
                LclOptions.FromDownloadBtn = True
                StartSendingConfigurationToDevice()
                fmainform.InviaPresente()
            End If
        End If

    End Sub

    Sub mnuEsci_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuEsci.Click

        If BkgrndActivity Then Exit Sub

        ' Goes through FormClosing, so background activity, a send in progress or an open
        ' connection can still hold the window open.
        Call fmainform.Close()

    End Sub

    Sub mnuEsporta_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuEsporta.Click

        If BkgrndActivity Then Exit Sub

        EsportaImpianto()

    End Sub

    Sub mnuImporta_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuImporta.Click

        If BkgrndActivity Then Exit Sub

        ImportaImpianto()

    End Sub

    Sub mnuIncolla_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuIncolla.Click

        If BkgrndActivity Then Exit Sub


        Dim formdoc As frmDocument
        formdoc = fmainform.ActiveMdiChild
        If formdoc Is Nothing Then
            Exit Sub
        End If

        If formdoc.IsTabCentraleTreeSelected() Then
            formdoc.IncollaElemento()
        ElseIf formdoc.IsTabHardwareTreeSelected() Then
            formdoc.IncollaElemento()
        End If

    End Sub

    Sub mnuOperatori_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuOperatori.Click

        If BkgrndActivity Then Exit Sub


        ' Opened modally; the menu waits until the operators dialog closes.
        frmOperatori.ShowDialog()

    End Sub

    Sub mnuPrintSetup_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPrintSetup.Click

        If BkgrndActivity Then Exit Sub

        ' Only a Cancel result ends the handler early, and no other result leads to further work
        ' here.
        With dlgCommonDialogPrint
            If .ShowDialog = System.Windows.Forms.DialogResult.Cancel Then
                Exit Sub
            End If
        End With

    End Sub

    Sub mnuSalva_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSalva.Click

        If Not BkgrndActivity And Not CentraleCorrente Is Nothing Then
            LclOptions.FromSaveBtn = True
            ' The plant's own Nuovo flag is passed as the first argument, and mnuSaveAs always
            ' passes True there. Modificato is cleared only when SalvaImpianto returns True, so a
            ' failed or abandoned save leaves the plant marked as changed.
            If SalvaImpianto(CentraleCorrente.Nuovo, True, False) Then
                CentraleCorrente.Modificato = False
            End If
        End If

    End Sub

    Sub mnuSaveAs_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSaveAs.Click

        If BkgrndActivity Then Exit Sub

        LclOptions.FromSaveBtn = True
        ' Same as mnuSalva, except that True is always passed as the first argument.
        If SalvaImpianto(True, True, False) Then
            CentraleCorrente.Modificato = False
        End If


    End Sub

    Sub mnuScaricoEventi_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuScaricoEventi.Click

        If BkgrndActivity Then Exit Sub

        ' Reset first, so CentraleXEventi stays Nothing for every family except DEFENDER.
        CentraleXEventi = Nothing

        Dim Famiglia As Pelromex.Utils.PanelFamily = Pelromex.Utils.GetFamigliaCentrale(fmainform.ModelloDaCentrale)
        Select Case Famiglia
            Case PanelFamily.DEFENDER

                '0.2.6 - 3.4.1
                ' + dichiarazione di ModelloCentrale al formale lo dichiara non settato nella CSM
                Dim mdl As Byte
                ' A new CCentrale receives the model before CreaStruttura and then
                ' ImpostaUsciteOnBoard are called on it, in that order.
                CentraleXEventi = New CCentrale
                mdl = fmainform.ModelloDaCentrale
                AggiornaModello(mdl)
                CentraleXEventi.ModelloCentrale = mdl

                CentraleXEventi.CreaStruttura()
                CentraleXEventi.ImpostaUsciteOnBoard() '1 int 1.2.4

                ' A non-zero AzioneSelezionata keeps AbilitaMenu from enabling the transfer
                ' entries. The values used in this file are 3 for events, 4 for a backup, 5 for
                ' the index file and 0 when idle.
                AzioneSelezionata = 3

                IniziaScaricoCompletoSM()

            Case PanelFamily.CE64

        End Select

    End Sub

    Sub mnuSetConn_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSetConn.Click

        If BkgrndActivity Then Exit Sub
        '3.4.3
        frmLogin.Riconnessione = False
        If frmLogin.ShowDialog() = Windows.Forms.DialogResult.Abort Then Me.Cursor = Cursors.Default : Exit Sub

    End Sub

    Sub mnuSetLingua_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSetLingua.Click
        Dim Index As Short = mnuSetLingua.GetIndex(DirectCast(eventSender, System.Windows.Forms.ToolStripMenuItem))

        If BkgrndActivity Then Exit Sub

        ' Maps the menu position to a fixed IDLingua value, and an unknown index falls back to 0.
        ' SetFlagMenu uses the same table to tick the entry, so the two must be kept in step. For
        ' example, index 4 stores 20000, and SetFlagMenu then ticks only entry 4.
        Select Case Index
            Case 0 : IDLingua = 0
            Case 1 : IDLingua = 1000
            Case 2 : IDLingua = 10000
            Case 3 : IDLingua = 11000
            Case 4 : IDLingua = 20000
            Case 5 : IDLingua = 21000
            Case 6 : IDLingua = 30000
            Case Else : IDLingua = 0
        End Select
        ' The value is saved under CE64T/Settings/Lingua before ImpostaLingua applies it.
        SaveSetting("CE64T", "Settings", "Lingua", CStr(IDLingua))
        ImpostaLingua()

    End Sub

    Sub mnuHelpAbout_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuHelpAbout.Click

        If BkgrndActivity Then Exit Sub

        ShowForm(frmAbout, 1, fmainform)

    End Sub


    Sub mnuSetReport_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSetReport.Click

        If BkgrndActivity Then Exit Sub

        ShowForm(frmSetReport, 1, Me)


    End Sub

    Sub mnuStampa_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuStampa.Click

        If BkgrndActivity Then Exit Sub

        With dlgCommonDialogPrint
            If .ShowDialog = System.Windows.Forms.DialogResult.Cancel Then
                Exit Sub
            End If
        End With

        ' The image changes only when the print dialog was not cancelled.
        tlbStandard.Items(5).ImageIndex = 5

    End Sub

    Sub mnuTastieraRemota_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuTastieraRemota.Click

        If BkgrndActivity Then Exit Sub

        ' Shown modeless, so the main window stays usable.
        frmTastiera.Show()

    End Sub

    Sub mnuToolBars_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuToolBars.Click
        Dim Index As Short = mnuToolBars.GetIndex(DirectCast(eventSender, System.Windows.Forms.ToolStripMenuItem))

        If BkgrndActivity Then Exit Sub

        ' Visibility is taken from the check mark before it is toggled. For example, clicking a
        ' checked entry 2 hides tlbVisualizza and clears the mark. Indexes other than 1, 2 and 5
        ' only toggle the mark.
        Select Case Index
            Case 1
                tlbStandard.Visible = Not mnuToolBars(Index).Checked
            Case 2
                tlbVisualizza.Visible = Not mnuToolBars(Index).Checked
            Case 5
                tlbConnessione.Visible = Not mnuToolBars(Index).Checked
        End Select
        mnuToolBars(Index).Checked = Not mnuToolBars(Index).Checked

    End Sub

    Sub mnuUpload_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuUpload.Click

        ' Like the send, the upload needs an open plant whose panel is connected.
        If Not BkgrndActivity And Not CentraleCorrente Is Nothing Then
            If CentraleCorrente.Connessa Then
                fmainform.ScaricaPresenteModificata()
            End If
        End If

    End Sub

    Sub mnuVisTipo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuVisTipo.Click
        Dim Index As Short = mnuVisTipo.GetIndex(DirectCast(eventSender, System.Windows.Forms.ToolStripMenuItem))

        If BkgrndActivity Then Exit Sub
        ' The chosen index is saved under the Icon setting before SetVisMenu applies it.
        SaveSetting("CE64T", "Settings", "Icon", CStr(Index))

        SetVisMenu(Index)

    End Sub

    Sub mnuWindowArrangeIcons_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuWindowArrangeIcons.Click

        If BkgrndActivity Then Exit Sub

        LayoutMdi(System.Windows.Forms.MdiLayout.ArrangeIcons)


    End Sub

    Sub mnuWindowTileVertical_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuWindowTileVertical.Click

        If BkgrndActivity Then Exit Sub

        LayoutMdi(System.Windows.Forms.MdiLayout.TileVertical)

    End Sub

    Sub mnuWindowTileHorizontal_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuWindowTileHorizontal.Click

        If BkgrndActivity Then Exit Sub
        LayoutMdi(System.Windows.Forms.MdiLayout.TileHorizontal)

    End Sub

    Sub mnuWindowCascade_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuWindowCascade.Click


        If BkgrndActivity Then Exit Sub
        LayoutMdi(System.Windows.Forms.MdiLayout.Cascade)

    End Sub

    ''' <summary>
    ''' Ticks only the language entry whose table value equals IDLingua, using the same table as
    ''' mnuSetLingua_Click. If IDLingua matches no value, every entry is cleared. Entries beyond
    ''' index 6 are left untouched.
    ''' </summary>
    Public Sub SetFlagMenu()

        Dim mnu As ToolStripMenuItem
        Dim i As Integer

        For i = 0 To mnuSetLingua.UBound()
            mnu = mnuSetLingua(i)
            Select Case i
                Case 0
                    If IDLingua = 0 Then
                        mnu.Checked = True
                    Else
                        mnu.Checked = False
                    End If
                Case 1
                    If IDLingua = 1000 Then
                        mnu.Checked = True
                    Else
                        mnu.Checked = False
                    End If
                Case 2
                    If IDLingua = 10000 Then
                        mnu.Checked = True
                    Else
                        mnu.Checked = False
                    End If
                Case 3
                    If IDLingua = 11000 Then
                        mnu.Checked = True
                    Else
                        mnu.Checked = False
                    End If
                Case 4
                    If IDLingua = 20000 Then
                        mnu.Checked = True
                    Else
                        mnu.Checked = False
                    End If
                Case 5
                    If IDLingua = 21000 Then
                        mnu.Checked = True
                    Else
                        mnu.Checked = False
                    End If
                Case 6
                    If IDLingua = 30000 Then
                        mnu.Checked = True
                    Else
                        mnu.Checked = False
                    End If
            End Select
        Next

    End Sub

    Public Sub AbilitaMenu()

        Dim i As Short, canBckUpIdx As Boolean

        ' Without a driver no entry changes state.
        If IsNothing(LclCE64DRv) Then
            Exit Sub
        End If

        If LclCE64DRv.CE64TDrvTipoInterfacciaSessione = CE64TDriver.CE64TDrv.InterfaceSession.SessioneLocale Then
            ' PELROMEX and INSTALLATORE_SISTEMA may open and import but never create. INSTALLATORE
            ' and MANUTENTORE may do none of the three. Any other level gets all three while no
            ' up/down activity runs.
            If OperatoreCorrente.Livello = UserCE64T.COperatore.CE64TLivelli.PELROMEX Or _
                OperatoreCorrente.Livello = UserCE64T.COperatore.CE64TLivelli.INSTALLATORE_SISTEMA Then
                mnuNuovo.Enabled = False
                mnuApri.Enabled = Not UpDownActivity
                mnuImporta.Enabled = Not UpDownActivity

                tlbStandard.Items(0).Enabled = False
                tlbStandard.Items(1).Enabled = Not UpDownActivity
            ElseIf OperatoreCorrente.Livello = UserCE64T.COperatore.CE64TLivelli.INSTALLATORE Or _
                OperatoreCorrente.Livello = UserCE64T.COperatore.CE64TLivelli.MANUTENTORE Then
                mnuNuovo.Enabled = False
                mnuApri.Enabled = False
                mnuImporta.Enabled = False

                tlbStandard.Items(0).Enabled = False
                tlbStandard.Items(1).Enabled = False
            Else

                mnuNuovo.Enabled = Not UpDownActivity
                mnuApri.Enabled = Not UpDownActivity
                mnuImporta.Enabled = Not UpDownActivity

                tlbStandard.Items(0).Enabled = Not UpDownActivity
                tlbStandard.Items(1).Enabled = Not UpDownActivity
            End If

            ' With no document open, every document entry is disabled whatever UpDownActivity is.
            ' Only mnuLingua and mnuTastieraRemota stay enabled.
            If frmChildren.Count() = 0 Then
                If mnuChiudi.Enabled = True Then mnuChiudi.Enabled = False
                If mnuSalva.Enabled = True Then mnuSalva.Enabled = False
                If mnuSaveAs.Enabled = True Then mnuSaveAs.Enabled = False

                mnuEsporta.Enabled = False
                mnuStampe.Enabled = False
                mnuUpload.Enabled = False
                mnuDownLoad.Enabled = False
                mnuScaricoEventi.Enabled = False
                mnuBackUp(0).Enabled = False
                mnuBackUp(1).Enabled = False

                tlbStandard.Items(2).Enabled = False
                tlbStandard.Items(3).Enabled = False
                tlbStandard.Items(4).Enabled = False
                tlbStandard.Items(6).Enabled = False
                CType(tlbStandard.Items(6), ToolStripSplitButton).DropDownItems(0).Enabled = False
                CType(tlbStandard.Items(6), ToolStripSplitButton).DropDownItems(1).Enabled = False
                For i = 0 To 3
                    tlbVisualizza.Items(i).Enabled = False
                    mnuVisTipo(i).Checked = False
                    mnuVisTipo(i).Enabled = False
                Next i
                mnuLingua.Enabled = True
                mnuActivities.Enabled = False
                mnuPrintSetup.Enabled = False
                mnuSetReport.Enabled = False
                mnuTastieraRemota.Enabled = True
                mnuTelegestione.Enabled = False

            Else

                ' Editing entries need UpDownActivity to be False.
                mnuChiudi.Enabled = Not UpDownActivity
                mnuSalva.Enabled = Not UpDownActivity
                mnuSaveAs.Enabled = Not UpDownActivity

                mnuEsporta.Enabled = Not UpDownActivity
                mnuStampe.Enabled = Not UpDownActivity

                tlbStandard.Items(2).Enabled = Not UpDownActivity
                tlbStandard.Items(3).Enabled = Not UpDownActivity
                tlbStandard.Items(4).Enabled = Not UpDownActivity
                ' Transfer entries need the opposite: UpDownActivity True and AzioneSelezionata 0.
                ' With UpDownActivity True and no action pending, upload and download are on and
                ' save is off. Once a backup sets AzioneSelezionata to 4, all transfer entries go
                ' off.
                tlbStandard.Items(6).Enabled = UpDownActivity And (AzioneSelezionata = 0)
                CType(tlbStandard.Items(6), ToolStripSplitButton).DropDownItems(0).Enabled = UpDownActivity And (AzioneSelezionata = 0)
                CType(tlbStandard.Items(6), ToolStripSplitButton).DropDownItems(1).Enabled = UpDownActivity And (AzioneSelezionata = 0)

                mnuUpload.Enabled = UpDownActivity And (AzioneSelezionata = 0)
                mnuDownLoad.Enabled = UpDownActivity And (AzioneSelezionata = 0)
                mnuScaricoEventi.Enabled = UpDownActivity And (AzioneSelezionata = 0)
                mnuBackUp(0).Enabled = UpDownActivity And (AzioneSelezionata = 0)

                Dim FieName As String
                ' canBckUpIdx stays True unless the family is DEFENDER and one of EEPR000 to
                ' EEPR511 is missing. The loop stops at the first missing file, so up to 512
                ' File.Exists calls run on each refresh.
                canBckUpIdx = True

                Dim Famiglia As PanelFamily = CType(fmainform.FamigliaCentrale, PanelFamily)
                Select Case Famiglia
                    Case PanelFamily.DEFENDER
                        For i = 0 To 511
                            FieName = NEW_BCK_PATH & "EEPR" & Support.Format(i, "000") & ".dat"
                            If System.IO.File.Exists(FieName) = False Then
                                canBckUpIdx = False
                                Exit For
                            End If
                        Next

                    Case PanelFamily.CE64

                End Select

                mnuBackUp(1).Enabled = Not UpDownActivity And (AzioneSelezionata = 0) And canBckUpIdx

                ' The four mnuVisTipo check marks mirror the Checked state of the matching
                ' tlbVisualizza buttons.
                For i = 0 To 3
                    tlbVisualizza.Items(i).Enabled = Not UpDownActivity
                    If CType(tlbVisualizza.Items(i), System.Windows.Forms.ToolStripButton).Checked Then
                        mnuVisTipo(i).Checked = True
                    Else
                        mnuVisTipo(i).Checked = False
                    End If
                    mnuVisTipo(i).Enabled = Not UpDownActivity
                Next i
                mnuLingua.Enabled = Not UpDownActivity
                mnuActivities.Enabled = False
                mnuPrintSetup.Enabled = Not UpDownActivity
                mnuSetReport.Enabled = Not UpDownActivity
                mnuTastieraRemota.Enabled = Not UpDownActivity
                mnuTelegestione.Enabled = False
            End If
        Else
            ' When the session is not local, every file, transfer and view entry is disabled, and
            ' only mnuLingua stays enabled.
            mnuNuovo.Enabled = False
            mnuApri.Enabled = False
            mnuImporta.Enabled = False

            mnuChiudi.Enabled = False
            mnuSalva.Enabled = False
            mnuSaveAs.Enabled = False

            mnuEsporta.Enabled = False
            mnuStampe.Enabled = False
            mnuUpload.Enabled = False
            mnuDownLoad.Enabled = False
            mnuScaricoEventi.Enabled = False
            mnuBackUp(0).Enabled = False
            mnuBackUp(1).Enabled = False

            tlbStandard.Items(0).Enabled = False
            tlbStandard.Items(1).Enabled = False
            tlbStandard.Items(2).Enabled = False
            tlbStandard.Items(3).Enabled = False
            tlbStandard.Items(4).Enabled = False
            tlbStandard.Items(6).Enabled = False
            CType(tlbStandard.Items(6), ToolStripSplitButton).DropDownItems(0).Enabled = False
            CType(tlbStandard.Items(6), ToolStripSplitButton).DropDownItems(1).Enabled = False

            For i = 0 To 3
                tlbVisualizza.Items(i).Enabled = False
                mnuVisTipo(i).Checked = False
                mnuVisTipo(i).Enabled = False
            Next i

            mnuLingua.Enabled = True
            mnuActivities.Enabled = False
            mnuPrintSetup.Enabled = False
            mnuSetReport.Enabled = False
            mnuTastieraRemota.Enabled = False
            mnuTelegestione.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' v 1 raises SemaforoTimer, v 2 clears it, and 0 or any other value leaves it unchanged. The
    ''' function returns the flag after the change. Each call holds semTmr when it exists, so the
    ''' read or write inside one call is not interleaved with another.
    ''' </summary>
    Private Function setSemTmr(v As Short) As Boolean

        If Not semTmr Is Nothing Then semTmr.WaitOne()

        Select Case v
            Case 0
            Case 1
                SemaforoTimer = True
            Case 2
                SemaforoTimer = False
        End Select

        setSemTmr = SemaforoTimer

        If Not semTmr Is Nothing Then semTmr.Release()

    End Function

    ''' <summary>
    ''' When the flag is raised, it is cleared while GestioneRichieste runs and raised again
    ''' afterwards. A tick that arrives before GestioneRichieste returns finds the flag cleared and
    ''' skips the request step. It still updates the clock.
    ''' </summary>
    Private Sub CicloLocale_Tick(eventSender As Object, eventArgs As EventArgs) Handles CicloLocale.Tick

        If setSemTmr(0) Then
            setSemTmr(2)
            GestioneRichieste()
            setSemTmr(1)
            ' When a send is in progress and cmdChSessione is enabled, the send is ended.
            ' Modificato is then set from UploadExecuted: True marks the plant unchanged, and
            ' False marks it changed.
            If SendingConfigurationToDevice() And cmdChSessione.Enabled Then
                Dim saveflg As Boolean = (Not LclOptions.FromSaveBtn) And (Not LclOptions.FromDownloadBtn)
                EndSendingConfigurationToDevice()
                If LclOptions.UploadExecuted Then
                    CentraleCorrente.Modificato = False
                Else
                    CentraleCorrente.Modificato = True
                End If
            End If
        End If


        ' The status bar clock updates on every tick. "d" gives the short date of the current
        ' culture, and "HH\:mm" gives a 24-hour time with a literal colon, such as 14:05.
        sbStatusBar.Items(6).Text = Now.ToString("d")
        sbStatusBar.Items(7).Text = Now.ToString("HH\:mm")

    End Sub

End Class
