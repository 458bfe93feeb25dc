' Connects the main form's connection toolbar and serial settings to the CE64TDrv driver, and
' reacts to the driver's status events. The combo box and check box handlers copy each choice into
' a form field and the matching driver property, then save it with SalvaParametriCom unless
' bNoSavePar is set. The session commands only reset counters and set flags. The link is actually
' torn down in ReallyDisconnect, which the status handler calls once Disconnect_needed is set and
' the session is 0. SemaforoAggStato, read and written through setSemAgg, gates that handler: it
' is cleared while an event is handled and restored afterwards.
Imports CE64TDriver
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6

Partial Friend Class frmMain
	Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "
#End Region

	'per la gestione del MDI come interfaccia
	Public WithEvents mnuWindow As System.Windows.Forms.ToolStripMenuItem
	Public Property Modello() As Pelromex.Utils.PanelModel
		Get
			Return m_Modello
		End Get
		Set(value As Pelromex.Utils.PanelModel)
			m_Modello = value
		End Set
	End Property
	''' <summary>
	''' Worked out from m_Modello on every read, so it follows any later change to Modello.
	''' </summary>
	Public ReadOnly Property FamigliaCentrale() As Pelromex.Utils.PanelFamily
		Get
			Return Pelromex.Utils.GetFamigliaCentrale(m_Modello)
		End Get
	End Property
	Public WithEvents LclCE64DRv As CE64TDrv

	Public Property standAloneMode() As Boolean
		Get
			Return mStandAloneMode
		End Get
		Set(ByVal Value As Boolean)
			mStandAloneMode = Value
		End Set
	End Property

	'diminuisco visibilità ambito per tener conto della dichiarazione tra le proprietà
	'lista dei child del Report Studio, senza tener conto delle istanze, una per centrale
	Public Property RptChildren() As Dictionary(Of String, System.Windows.Forms.Form)
		Get
			Return Me._rptChildren
		End Get
		Set(ByVal Value As Dictionary(Of String, System.Windows.Forms.Form))
			Me._rptChildren = Value
		End Set
	End Property
	''' <summary>
	''' Modifica nome proprietà da IpAddress in IpKey
	''' 11_04_2018
	''' </summary>
	Public ReadOnly Property IpKey() As String
		Get
			' Gives the host address only when the endpoint has both a non-zero port and a host;
			' otherwise it gives an empty string. For example, port 0 with host set still gives an
			' empty key.
			Dim lclValue As String
			lclValue = String.Empty
			With mIpEndPoint
				If .Port <> 0& _
						And Not String.IsNullOrEmpty(.HostAddress) Then
					lclValue = .HostAddress
				End If
			End With
			Return lclValue
		End Get
	End Property

	Private Sub chkModem_CheckStateChanged(eventSender As System.Object, eventArgs As System.EventArgs) Handles chkModem.CheckStateChanged
		' mLineaModem always follows the box, but the driver is updated only when no background
		' activity is running, so the two can differ until the box changes again.
		mLineaModem = chkModem.Checked
		If Not BkgrndActivity Then
			LclCE64DRv.CE64TDrvConnessioneModem = chkModem.Checked
		End If
		If Not bNoSavePar Then SalvaParametriCom()
	End Sub

	Private Sub cmbBps_SelectedIndexChanged(eventSender As System.Object, eventArgs As System.EventArgs) Handles cmbBps.SelectedIndexChanged
		'Aggiunta opzione scelta di BaudeRate
		'la sub è utilizzata anche per leggere i parametri da file quindi prima agg. ComboBox
		mBaudeRate = cmbBps.SelectedIndex

		' The driver takes the rate from the visible text, so CInt needs that text to be a number;
		' the field keeps only the index.
		LclCE64DRv.CE64TDrvBaudeRate = CInt(cmbBps.Text)

		' Timeouts are chosen by list position, not by the text, so the list order must match
		' these cases. Index 2 gives an interval of 75 / 1.25 = 60, multiplier 3 and constant
		' 2000. While First is set, or for an index with no case, the current values are kept and
		' still sent below.
		If Not First Then
			Select Case mBaudeRate
				Case 0
					' 300
					mReadIntervalTimeout = 300 / 1.25
					mReadTotalTimeoutMultiplier = 5
					mReadTotalTimeoutConstant = 2000
				Case 1
					' 600
					mReadIntervalTimeout = 150 / 1.25
					mReadTotalTimeoutMultiplier = 4
					mReadTotalTimeoutConstant = 2000

				Case 2
					' 1200
					mReadIntervalTimeout = 75 / 1.25
					mReadTotalTimeoutMultiplier = 3
					mReadTotalTimeoutConstant = 2000
				Case 3, 4
					' 2400, 4800
					mReadIntervalTimeout = 30
					mReadTotalTimeoutMultiplier = 1
					mReadTotalTimeoutConstant = 1000
				Case 5
					' 9600
					mReadIntervalTimeout = 45
					mReadTotalTimeoutMultiplier = 2
					mReadTotalTimeoutConstant = 2000
				Case 6
					'19200
					mReadIntervalTimeout = 45
					mReadTotalTimeoutMultiplier = 2
					mReadTotalTimeoutConstant = 2000
			End Select
		End If

		LclCE64DRv.CE64TDrvReadIntervalTimeout = mReadIntervalTimeout
		LclCE64DRv.CE64TDrvReadTotalTimeoutMultiplier = mReadTotalTimeoutMultiplier
		LclCE64DRv.CE64TDrvReadTotalTimeoutConstant = mReadTotalTimeoutConstant
		If Not bNoSavePar Then SalvaParametriCom()
	End Sub

	Private Sub cmbPort_EnabledChanged(sender As Object, e As EventArgs) Handles cmbPort.EnabledChanged
		'viene invocato quando l'utente annulla connessioni e apre connessione a nuova centrale
		'es. da Generico ad Evolutivo: disattiva il comando IP, la porta Com va disattivata
		'e viene invocata molteplici volte: per diminuire il carico di applicazione attivo in richiesta
		If mAutoExitOnDisconnected And cmbPort.Enabled = True Then
			setSemTmr(2)
			setSemAgg(2)
			Dim myTimer As New System.Windows.Forms.Timer()
			myTimer.Interval = 500 'utile per attendere riapertura connessione
			' Adds your event handler to the Timer object's Tick event.
			AddHandler myTimer.Tick, New EventHandler(AddressOf AutoClose)
			myTimer.Enabled = True
		End If
	End Sub
	Public Sub AutoClose(ByVal sender As System.Object, ByVal e As System.EventArgs)
		Dim myTimer As System.Windows.Forms.Timer
		' sender must be the Timer created in cmbPort_EnabledChanged. Disabling it first makes the
		' tick run only once while the form closes.
		myTimer = CType(sender, System.Windows.Forms.Timer)
		myTimer.Enabled = False
		Me.Close() 'chiude programmer in assenza di stato verde
	End Sub

	Private Sub cmbPort_SelectedIndexChanged(eventSender As System.Object, eventArgs As System.EventArgs) Handles cmbPort.SelectedIndexChanged
		mPortaDiComunicazione = cmbPort.SelectedIndex
		' The index is kept for saving, and the port name is what the driver uses.
		LclCE64DRv.CE64TDrvPortaDiComunicazione = cmbPort.Text

		'autocheck
		EnableDisableControls()

		If Not bNoSavePar Then SalvaParametriCom()
	End Sub

	Private Sub cmdChSessione_Click(
			eventSender As Object, _
			eventArgs As EventArgs) Handles cmdChSessione.Click
		Dim frm As frmDocument
		If Not BkgrndActivity Then
			' The value picks which session window closes: 0 is the document form of the current
			' panel, looked up by its number as a string, 1 is the keyboard, and 2 is the monitor.
			' If the document form is still shown after Close, the change is dropped.
			Select Case LclCE64DRv.CE64TDrvTipoInterfacciaSessione
				Case 0
					If CentraleCorrente IsNot Nothing Then
						frm = DirectCast(frmChildren(CStr(CentraleCorrente.Numero)), frmDocument)
						frm.Close() '!! solo se non riproducibile
						If frm.Visualizzata Then Exit Sub
					End If
				Case 1
					frmTastiera.CloseSession()
				Case 2
					frmMonitor.CloseSession()
			End Select
			ResetComunicazione()
			' Cleared so the next status event does not call ReallyDisconnect while the login form
			' reconnects.
			Disconnect_needed = False 'chiudere la finestra della sessione non chiude il collegamento
			frmLogin.Riconnessione = True
			VB6.ShowForm(frmLogin, 1, Me)

			CambiaSessione()
		End If
	End Sub
	Public Sub ResetComunicazione()
		If DAINVIO Then DAINVIO = False
		' Zeroes the pending upload and download request counters so no old request is carried
		' into the next session.
		fmainform.ReqDaEvadereUp = 0
		fmainform.ReqDaEvadereDn = 0
		AzioneSelezionata = 0 ' finemsg in attesa
	End Sub

	'clic sul comando di disconnessione/connessione dalla centrale
	Private Sub Disconnetti()
		' Only asks for a disconnect: Connetti(False) and Disconnect_needed = True.
		' ReallyDisconnect then runs from the status handler on an event that reports session 0.
		If Not BkgrndActivity Then
			AzioneSelezionata = 0 ' finemsg in attesa
			If LclCE64DRv.CE64TDrvConnessioneAbilitata Then
				Connetti(False)
				SetAllMenu(True)
				If frmTastiera.Visualizzata Then
					frmTastiera.CloseSession()
					fmainform.AbilitaMenu()
					TastieraVirtuale = False
				End If
				If frmMonitor.Visualizzata Then
					frmMonitor.CloseSession()
					fmainform.AbilitaMenu()
				End If
			End If

			If DAINVIO Then DAINVIO = False
			CodiceOperatoreAttivo = False

			Disconnect_needed = True 'flag per attivazione disconnessione con ritorno a bkgrndtmr

		End If

	End Sub

	Private Sub ReallyDisconnect()
		' A result of zero or less from the driver shows message 1960. The cleanup below runs
		' either way.
		If LclCE64DRv.CE64TDrvChiudiConnessione() <= 0 Then
			MsgBox(GetLocaleString(IDLingua, "str" & 1960), MsgBoxStyle.OkOnly, Text)
		End If
		If frmTastiera.Visualizzata Then frmTastiera.CloseSession()
		strServer = ""
		EndSendingConfigurationToDevice()
		SM_Scarico.StopScaricoSM()
		SM_invio.StopInvioSM()
		EndReadingConfigurationFromDevice()
		BloccaChildForm(True)
		AzioneSelezionata = 0 ' finemsg in attesa
		CodiceOperatoreAttivo = False
		CodiceUtenteSessione = ""
		' Reset last so the status handler does not run this teardown again on the next event.
		Disconnect_needed = False
	End Sub

	Private Sub Login()
		If Not BkgrndActivity Then
			cmdChSessione.Enabled = False
			cmdMainConnect.Enabled = False 'forza LCRImage aggiornamento
			' The login dialog is shown only when no operator code is active yet. Abort sets
			' Disconnect_needed, so the link closes on a later status event.
			If Not CodiceOperatoreAttivo Then
				frmLogin.Riconnessione = False
				If frmLogin.ShowDialog() = DialogResult.Abort Then
					Me.Cursor = System.Windows.Forms.Cursors.Default
					Disconnect_needed = True
					Exit Sub
				End If
			End If
			If CodiceOperatoreAttivo Then
				AttivaSessione(True)
			End If
			If DAINVIO Then DAINVIO = False
			fmainform.IndirizzoModulo = 30
			If RichiestaDiVerifica Then RichiestaDiVerifica = False
			fmainform.InfoDaCentrale = 0
		End If
	End Sub
	Private Sub cmdOption_Click(eventSender As System.Object, eventArgs As System.EventArgs) Handles cmdOption.Click
		If Not BkgrndActivity Then
			VB6.ShowForm(frmModemOption, 1, Me)
		End If
	End Sub

	Private Sub fraAree_MouseDown(eventSender As System.Object, eventArgs As System.Windows.Forms.MouseEventArgs)
		' The MouseButtons value is divided down to a small code: Right (&H200000) gives 2 and
		' Left (&H100000) gives 1.
		Dim Button As Short = eventArgs.Button \ &H100000
		Dim Shift As Short = Control.ModifierKeys \ &H10000
		Dim X As Single = VB6.PixelsToTwipsX(eventArgs.X)
		Dim Y As Single = VB6.PixelsToTwipsY(eventArgs.Y)

		If CentraleCorrente IsNot Nothing Then
			' The toolbar menu opens only while there is no background activity and the current
			' panel is not connected.
			If Not (BkgrndActivity Or CentraleCorrente.Connessa) Then
				If Button = 2 Then
					PopupMenu(mnuVisToolBar)
				End If
			End If

		End If
	End Sub

	Private Sub tlbConnessione_MouseDown(eventSender As System.Object, eventArgs As System.Windows.Forms.MouseEventArgs) Handles tlbConnessione.MouseDown
		Dim Button As Short = eventArgs.Button \ &H100000
		Dim Shift As Short = Control.ModifierKeys \ &H10000
		Dim X As Single = VB6.PixelsToTwipsX(eventArgs.X)
		Dim Y As Single = VB6.PixelsToTwipsY(eventArgs.Y)
		If CentraleCorrente IsNot Nothing Then
			If Not (BkgrndActivity Or CentraleCorrente.Connessa) Then
				If Button = 2 Then
					PopupMenu(mnuVisToolBar)
				End If
			End If
		End If
	End Sub
	Public Function setSemAgg(ByVal v As Short) As Boolean

		' SemAgg serialises access to the flag. 0 only reads it, 1 sets it, 2 clears it, and any
		' other value only reads it. The result is the flag after the change.
		If SemAgg IsNot Nothing Then SemAgg.WaitOne() ' Wait until it is safe to enter.
		Select Case v
			Case 0
				'niente da fare
			Case 1
				SemaforoAggStato = True ' può rispondere al dispositivo
			Case 2
				SemaforoAggStato = False
			Case Else
				'non fa niente
		End Select
		setSemAgg = SemaforoAggStato
		If SemAgg IsNot Nothing Then SemAgg.Release() ' Leave semaphore.
	End Function

	Private Sub LclCe64Drv_evCE64TDrvAggiornaStato(ConnessioneAbilitata As Boolean, Sessione As Short, RisultatoConnessione As Short, RisultatoAutenticazione As Short, UtenteCorrente As Short, TipoSess As Short, Porta As String) Handles LclCE64DRv.evCE64TDrvAggiornaStato
		' If the flag is already cleared, this whole event is skipped. Setting it back at the end
		' re-enables handling.
		If setSemAgg(0) Then
			setSemAgg(2)

			StatoSessioneCorrente = Sessione

			Dim primavolta As Boolean = (Not ElencoCentrali.Connesse)
			Select Case TipoSess
				Case 0
					lastSession = 0
				Case 1
					' Keyboard handling runs when its form is visible or when the session type has
					' just changed to 1.
					If frmTastiera.Visible Or Not (lastSession = 1) Then
						frmTastiera.GestioneTastiera()
					End If
					lastSession = 1
				Case 2
					lastSession = 2
					'intervento per aggiornamento visualizzazione della monitor attiva anche se form non richiamata da bkgrndtmr
					If frmMonitor.Visualizzata Then
						frmMonitor.AggiornaStatoCentralecorrente()
						If ConnessioneAbilitata Then
							frmMonitor.sspComunic.Text = GetLocaleString(IDLingua, "str" & 1025) & " = ON (RC=" & RisultatoConnessione & ")" & vbNewLine
						Else
							frmMonitor.sspComunic.Text = GetLocaleString(IDLingua, "str" & 1025) & " = OFF (RC=" & RisultatoConnessione & ")" & vbNewLine
						End If

						If Sessione < 0 Then
							frmMonitor.sspComunic.AppendText(GetLocaleString(IDLingua, "str" & 1166) & " : " & GetLocaleString(IDLingua, "str" & 1843) & " (" & CStr(Sessione) & ")")
						Else
							' Addition comes before string joining here, so session 3 uses text id
							' 1702 + 3 = 1705.
							frmMonitor.sspComunic.AppendText(GetLocaleString(IDLingua, "str" & 1166) & " : " & GetLocaleString(IDLingua, "str" & 1702 + Sessione) & " (SR: " & CStr(StatoRichiesta) & ")")
						End If
					End If

			End Select

			'intervento per risparmio grafico --> camaleontico
			PctFlagOn = Not (PctFlagOn)
			StatoRichiesta = LclCE64DRv.CE64TDrvRisultatoRichiesta 'richiesto


			' LastTh marks the end of a login task: the connection is on, the authentication
			' result is 0 and the request result is 3. A pending disconnect is done only once the
			' driver reports session 0.
			Dim TipoConnessione As Boolean = ConnessioneAbilitata
			Dim TipoAutenticaz As Boolean = (RisultatoAutenticazione <> 0)
			Dim LastTh As Boolean = (TipoConnessione And ((TipoAutenticaz = False) _
					And (StatoRichiesta = 3)))
			'inibisce evento at cmdConnessione.Click (PRESSIONE LOGOUT) dopo fine procedura
			If Disconnect_needed And Sessione = 0 Then ReallyDisconnect()
			If Sessione <> oldsess Then oldsess = Sessione
			If LastTh Then 'termine task login
				' Without AutoConnect the user gets a message. With it, exit code 128 is set and
				' the form closes, and the teardown below still runs.
				If Not LclOptions.AutoConnect Then
					MsgBox(GetLocaleString(IDLingua, "str" & 1906), MsgBoxStyle.OkOnly, Nothing)
				Else
					LclOptions.ExitCode = 128
					Me.Close() 'chiude programmer
				End If
				ResetRisultatoRichiesta()
				ReallyDisconnect()
			End If

			' A connection result above 1 schedules a disconnect, which is done on a later event
			' that reports session 0.
			If ConnessioneAbilitata And RisultatoConnessione > 1 Then
				Disconnect_needed = True
			End If

			If Not IsNothing(LclCE64DRv) Then
				' The expected length is the driver's result length plus 3, and it is updated only
				' while upload requests are pending.
				If ReqDaEvadereUp <> 0 Then LenFileAttesa = CShort(LclCE64DRv.CE64TDrvLenRisultato + 3)
				VisualizzaStatoConnessione(ConnessioneAbilitata, RisultatoConnessione, Me)
				AggiornaStatusBar(ConnessioneAbilitata, Sessione, RisultatoAutenticazione, UtenteCorrente, TipoSess)
				AggiornaPulsantiEMenu(ConnessioneAbilitata, Sessione, RisultatoAutenticazione)
			End If
			setSemAgg(1)
		End If
	End Sub
End Class
