' These handlers react to the option-button groups on the document form and edit the objects the
' form is showing: the current line, output, keypad LED output, action, channel and user (the Lcl*
' objects and outputs in CentraleCorrente). Most CheckedChanged handlers return until mInitialized
' is set and ignore the button being unchecked. They turn the button's position in its control
' array into an enum value and store it on the object, then show, hide or enable related frames
' and controls, or redraw the image of NodoCorrente. The keypad LED handlers find their output
' from LclTastiera.Numero and NumeroLed, so both must be set before those buttons change. The
' channel-type handler can start a worker thread that runs a Question against this form.
Imports Pelromex.Utils.ProtocolloTelegestione
Imports Pelromex.Utils.ProtocolloTelegestione.Costanti
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6
Partial Friend Class frmDocument
	Inherits System.Windows.Forms.Form

	'------------------------------------------------------
	'Variabile led
	'------------------------------------------------------
	Private NumeroLed As Byte
	'-------------------------------------------------------------
	'Variabile LclLinea
	'------------------------------------------------------------
	'------------------------------------------------------------
	'Variabile LclUtente
	'-------------------------------------------------------------
	'------------------------------------------------------------
	'Variabile LclUscita
	'------------------------------------------------------------
	'------------------------------------------------------------
	'Variabile LclTastiera
	'-------------------------------------------------------------
	'------------------------------------------------------------
	'Variabile LclAzione
	'------------------------------------------------------------
	'------------------------------------------------------------
	'Variabile LclCanale
	'------------------------------------------------------------
	'-----------------------------------------------------------
	'Variabile Sensibilità
	'-----------------------------------------------------------
	Private lclOptSens As Byte


	''' <summary>
	''' Tree node taken from drag data by ExtractDragDropDataToLocalObjects; cleared at the start of
	''' each extraction.
	''' </summary>
	Private lclSource As System.Windows.Forms.TreeNode
	''' <summary>
	''' Parent of the action node removed when the action type becomes nulla, so that it can be
	''' selected again after the removal.
	''' </summary>
	Private Cnodo As System.Windows.Forms.TreeNode
	''' <summary>
	''' Worker thread started by optTipoCanale_CheckedChanged to run advanceQuestion.
	''' </summary>
	Public tr As System.Threading.Thread
	''' <summary>
	''' Set to changeStateMethod just before the question thread starts.
	''' </summary>
	Public methodDelegate As changeState
	''' <summary>
	''' Gate for the question thread: it starts only while this is True, and it is cleared whenever
	''' channel-type button 0 raises CheckedChanged.
	''' </summary>
	Public isClicked As Boolean

	Private Sub optSensibilità_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optSensibilità.CheckedChanged
		' Ignores events raised while the form is still filling its controls.
		If Not mInitialized Then Exit Sub
		' Both the button being cleared and the one being set raise CheckedChanged; only the newly
		' checked one goes on.
		If Not eventSender.Checked Then Exit Sub
		Dim Index As Short = optSensibilità.GetIndex(CType(eventSender, System.Windows.Forms.RadioButton))

        Dim Ind As Short
        Dim Modulo As CModuloInOut = Nothing

        ' Only the DEFENDER family reacts; for other families the choice is not stored at all.
        Select Case fmainform.FamigliaCentrale
            Case Pelromex.Utils.PanelFamily.DEFENDER
                'CE64_16
                If optSensibilità(Index).Checked = True Then lclOptSens = Index
                LclLinea.OptSens = lclOptSens

                Select Case Index

                    ' Low sensitivity hides the reset button, labels linea04 to linea07, and the
                    ' impulses (0), sensitivity (5) and integration-time (1) up-downs, as mapped
                    ' in ResetToDefaultLinee_Click.
                    Case eOptSens.SensBassa
                        Me.ResetToDefaultLinee.Visible = False
                        For Ind = eLineaIdx.linea04 To eLineaIdx.linea07
                            lblLinea(Ind).Visible = False
                        Next Ind
                        For Ind = 0 To 3
                            ' Line number NMAX_LINEE + 1 enables only balancing options 0 and 1 of
                            ' the four.
                            If LclLinea.Numero = NMAX_LINEE + 1 Then

                                optBilanciamento(Ind).Enabled = CBool(IIf(Ind > 1, False, True))
                            Else
                                'GRUPPO VUSCS01T
                                If Not CentraleCorrente Is Nothing Then
                                    ' Input module key is "I" plus the two-digit module number,
                                    ' e.g. ModuloIngressi 3 gives "I03".
                                    Modulo = CentraleCorrente.ModuliInput("I" & VB6.Format(LclLinea.ModuloIngressi, "00"))
                                End If
                                'FINE GRUPPO VUSCS01T
                                If Not Modulo Is Nothing Then
                                    ' A two-line module allows only balancing option 0, other
                                    ' modules allow all four, and a missing module disables all of
                                    ' them.
                                    If Modulo.NLinee = 2 Then
                                        optBilanciamento(Ind).Enabled = CBool(IIf(Ind = 0, True, False))
                                    Else
                                        optBilanciamento(Ind).Enabled = True
                                    End If
                                Else
                                    optBilanciamento(Ind).Enabled = False
                                End If
                            End If
                        Next Ind
                        UpDownLinea(0).Visible = False
                        UpDownLinea(5).Visible = False
                        UpDownLinea(1).Visible = False
                    ' High sensitivity shows all three up-downs and reloads the impulses value
                    ' from the line.
                    Case eOptSens.SensAlta
                        Me.ResetToDefaultLinee.Visible = True
                        lblLinea(eLineaIdx.linea04).Visible = True
                        UpDownLinea(5).Visible = True
                        lblLinea(eLineaIdx.linea05).Visible = True
                        UpDownLinea(0).Visible = True
                        UpDownLinea(0).Value = LclLinea.Impulsi
                        'GRUPPO VUSCS01T
                        lblLinea(eLineaIdx.linea06).Visible = True
                        lblLinea(eLineaIdx.linea07).Visible = True
                        UpDownLinea(1).Visible = True
                    ' Medium sensitivity matches high except that the sensitivity up-down (5) and
                    ' label linea04 stay hidden.
                    Case eOptSens.SensMedia
                        Me.ResetToDefaultLinee.Visible = True
                        lblLinea(eLineaIdx.linea04).Visible = False
                        'GRUPPO VUSCS01T
                        UpDownLinea(5).Visible = False
                        lblLinea(eLineaIdx.linea05).Visible = True
                        UpDownLinea(0).Visible = True
                        UpDownLinea(0).Value = LclLinea.Impulsi
                        lblLinea(eLineaIdx.linea06).Visible = True
                        lblLinea(eLineaIdx.linea07).Visible = True
                        UpDownLinea(1).Visible = True

                End Select

        End Select

	End Sub

	Private Sub optSicurezzaLed_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optSicurezzaLed.CheckedChanged
		If Not mInitialized Then Exit Sub
		If Not eventSender.Checked Then Exit Sub
		Dim Index As Short = optSicurezzaLed.GetIndex(CType(eventSender, System.Windows.Forms.RadioButton))
		Dim Uscita As CUscita = Nothing
		'GRUPPO VUSCS01T
		If Not CentraleCorrente Is Nothing Then
			' Keypad LED outputs follow the ordinary outputs: keypad 2 with LED 1 gives
			' NMAX_USCITE + 9, written as "U" plus two digits.
			Uscita = CType(CentraleCorrente.Uscite("U" & VB6.Format(NMAX_USCITE + (LclTastiera.Numero * 4) + NumeroLed, "00")), CUscita)
		End If
		'FINE GRUPPO VUSCS01T

		If optSicurezzaLed(Index).Checked And Not Uscita Is Nothing Then
			Uscita.Sicurezza = Index
		End If

	End Sub

	Private Sub optSicurezzaUscita_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optSicurezzaUscita.CheckedChanged
		If Not mInitialized Then Exit Sub
		If Not eventSender.Checked Then Exit Sub
		Dim Index As Short = optSicurezzaUscita.GetIndex(CType(eventSender, System.Windows.Forms.RadioButton))
		' Sicurezza is stored first because the image index below depends on it.
		If optSicurezzaUscita(Index).Checked Then LclUscita.Sicurezza = Index

		Dim Imaginbase As Short
		' Outputs on module number NMAX_MODULI_OUTPUT skip the module lookup and always use the
		' wired image formula.
		If LclUscita.ModuloUscite <> NMAX_MODULI_OUTPUT Then

			' Output module key is "O" plus the two-digit module number taken from the output's
			' parent panel.
			Dim mod_Renamed As CModuloInOut = CType(LclUscita.Parent.ModuliOutput("O" & (LclUscita.ModuloUscite).ToString("00")), CModuloInOut)
			If mod_Renamed.Wireless Then
				' Outputs on a wireless module always use image 8, whatever their type or
				' security.
				Imaginbase = 8
			Else
                If LclUscita.Tipo = eTipoUscite.STATO_FOTO Then
                    ' Images start at 9 with two per output type; STATO_FOTO ignores Sicurezza,
                    ' while other types add it, e.g. Tipo 2 with Sicurezza 1 gives 2*2+1+9 = 14.
                    Imaginbase = (2 * LclUscita.Tipo) + 9
                Else
                    Imaginbase = (2 * LclUscita.Tipo) + LclUscita.Sicurezza + 9
                End If

			End If
			'usciteconnesse
		Else
            If LclUscita.Tipo = eTipoUscite.STATO_FOTO Then
                Imaginbase = (2 * LclUscita.Tipo) + 9
            Else
                Imaginbase = (2 * LclUscita.Tipo) + LclUscita.Sicurezza + 9
            End If

		End If
		' Both indexes are set so the node looks the same whether selected or not.
		NodoCorrente.ImageIndex = Imaginbase
		NodoCorrente.SelectedImageIndex = Imaginbase

	End Sub

	Private Sub optStatoLed_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optStatoLed.CheckedChanged
		If Not mInitialized Then Exit Sub
		If Not eventSender.Checked Then Exit Sub
		Dim Index As Short = optStatoLed.GetIndex(CType(eventSender, System.Windows.Forms.RadioButton))
		Dim Uscita As CUscita

		Uscita = Nothing
		'GRUPPO VUSCS01T
		If Not CentraleCorrente Is Nothing Then
			' Same keypad LED output key as in optSicurezzaLed_CheckedChanged.
			Uscita = CType(CentraleCorrente.Uscite("U" & VB6.Format(NMAX_USCITE + (LclTastiera.Numero * 4) + NumeroLed, "00")), CUscita)
		End If
		'FINE GRUPPO VUSCS01T

		If Not Uscita Is Nothing Then


			Select Case Index
				'Opzione toggle
				Case 0
					' Toggle hides frames 7 and 8; memorize shows them again.
					If optStatoLed(Index).Checked Then

						Uscita.Stato = eStatoUsc.STATO_TOGGLE
						'modifica 26-11-04
						fraUscita(7).Visible = False
						fraUscita(8).Visible = False

					End If
				Case 1
					If optStatoLed(Index).Checked Then
						Uscita.Stato = eStatoUsc.STATO_MEMORIZZA
						'modifica 26-11-04
						fraUscita(7).Visible = True
						fraUscita(8).Visible = True

					End If
			End Select
		End If
	End Sub

	Private Sub optStatoUscita_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optStatoUscita.CheckedChanged
		If Not mInitialized Then Exit Sub
		If Not eventSender.Checked Then Exit Sub
		Dim Index As Short = optStatoUscita.GetIndex(CType(eventSender, System.Windows.Forms.RadioButton))

        Select Case fmainform.FamigliaCentrale
            Case Pelromex.Utils.PanelFamily.DEFENDER
                'Uscita ad 1 impulso
                If optStatoUscita(Index).Checked = True Then
                    'Aggiorna le proprietà dell'oggetto
                    LclUscita.Stato = Index
                    'paginadati
                    InitTreeEventiUscita()
                    ImpostaEventiUscita()
                    ' State 0 shows frames 9 and 10, state 1 shows only 9, and any other state
                    ' hides both; the tests skip assignments that would change nothing.
                    Select Case Index
                        Case 0
                            If fraUscita(9).Visible = False Then fraUscita(9).Visible = True
                            If fraUscita(10).Visible = False Then fraUscita(10).Visible = True
                        Case 1
                            If fraUscita(9).Visible = False Then fraUscita(9).Visible = True
                            If fraUscita(10).Visible = True Then fraUscita(10).Visible = False
                        Case Else
                            If fraUscita(9).Visible = True Then fraUscita(9).Visible = False
                            If fraUscita(10).Visible = True Then fraUscita(10).Visible = False
                    End Select
                End If

        End Select

	End Sub

	Private Sub opttipoAzione_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optTipoAzione.CheckedChanged
		If Not mInitialized Then Exit Sub
		If Not eventSender.Checked Then Exit Sub
		Dim Index As Short = optTipoAzione.GetIndex(CType(eventSender, System.Windows.Forms.RadioButton))

		'Parametro lblazione
		If optTipoAzione(Index).Checked Then LclAzione.Tipo = Index

        ' Label 5 is active for every type but nulla; the combo stays disabled unless it holds
        ' items after the branch below.
        lblAzione(5).Enabled = (optTipoAzione(eTipoAzione.nulla).Checked = False)
        cmbAzioneCMD.Enabled = False

        Select Case Index
            ' Nulla deletes the current action node, so its parent is saved first, then selected,
            ' and the combo handling is skipped.
            Case eTipoAzione.nulla
                Cnodo = NodoCorrente.Parent
                LclAzione.EliminaNodo(trvwCentrale, NodoCorrente)
                AggiornaAzione(LclAzione)
                trvwCentrale.SelectedNode = Cnodo
                Exit Sub

            Case eTipoAzione.Utente__Abilitazione, eTipoAzione.Utente__Disabilitazione
                ' User enable/disable uses locale string 1289 for the label and then calls
                ' ImpostaUtenteAzione.
                lblAzione(5).Text = GetLocaleString(IDLingua, "str" & CStr(1289))
                ImpostaUtenteAzione()

            Case eTipoAzione.Uscita__Abilitazione, eTipoAzione.Uscita__Disabilitazione
                ' Output enable/disable uses locale string 1160 and then calls
                ' ImpostaUscitaAzione.
                lblAzione(5).Text = GetLocaleString(IDLingua, "str" & CStr(1160))
                ImpostaUscitaAzione()

        End Select

        'GRUPPO VUSCS01T
        If cmbAzioneCMD.Items.Count > 0 Then
            cmbAzioneCMD.Enabled = (optTipoAzione(eTipoAzione.nulla).Checked = False)
            For Ind As Short = 0 To cmbAzioneCMD.Items.Count - 1
                If VB6.GetItemData(cmbAzioneCMD, Ind) = LclAzione.ParAzione Then
                    cmbAzioneCMD.SelectedIndex = Ind
                    Exit For
                End If
            Next
        End If


	End Sub

	Private Sub optTipoCanale_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optTipoCanale.CheckedChanged
		If Not mInitialized Then Exit Sub

		' Unlike the other groups, this handler has no early exit for the button being cleared, so
		' the index is computed for both events.
		Dim Index As Short = optTipoCanale.GetIndex(CType(eventSender, System.Windows.Forms.RadioButton))
		If eventSender.Checked And CentraleCorrente IsNot Nothing Then
			Select Case fmainform.FamigliaCentrale
				Case Pelromex.Utils.PanelFamily.DEFENDER

					' Fields are refilled only on a real type change, using the first character of
					' NodoCorrente.Name and the channel info kind.
					If Index <> LclCanale.Tipo Then
						LclCanale.Tipo = Index
						RiempiCampi(Microsoft.VisualBasic.Left(NodoCorrente.Name, 1), eInfoNodo.Canale)
					End If
			End Select
			' The channel tab follows the chosen type for every panel family, not only DEFENDER.
			TabControlChannelType.SelectedIndex = Index
		End If

		If CentraleCorrente IsNot Nothing And eventSender.Checked Then
			' The question runs on its own thread only when button 0 becomes checked after
			' isClicked was set; methodDelegate is assigned before Start so it is ready when the
			' thread runs.
			If Index = 0 And isClicked Then

				methodDelegate = AddressOf changeStateMethod
				tr = New Threading.Thread(AddressOf advanceQuestion)
				tr.Start()
			End If
		End If


		' Runs for the cleared event too, so any change to button 0 clears isClicked, and the next
		' question needs it set again.
		If Index = 0 Then

			isClicked = False

		End If
	End Sub

	Public Sub advanceQuestion()

		' Runs on the worker thread with a new Question bound to this form.
		Dim my As New Question(Me)
		my.launchQuestion()
	End Sub

	Public Sub azzeraEventi()
		' Reuses the form's Myquestion instance rather than creating a new one.
		Myquestion.launchQuestion()
	End Sub

	Private Sub optTipoComando_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optTipoComando.CheckedChanged
		If Not mInitialized Then Exit Sub
		If Not eventSender.Checked Then Exit Sub
		Dim Index As Short = optTipoComando.GetIndex(CType(eventSender, System.Windows.Forms.RadioButton))

		If optTipoComando(Index).Checked Then LclLinea.UtenteCMD = Index

	End Sub

	Private Sub optTipoUtente_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optTipoUtente.CheckedChanged
		If Not mInitialized Then Exit Sub
		If Not eventSender.Checked Then Exit Sub
		Dim Index As Short = optTipoUtente.GetIndex(CType(eventSender, System.Windows.Forms.RadioButton))
		'Potrebbe andare in errore perchè i radioButton non sono
		'caricati correttamente
		'Aggiorna le proprietà dell'oggetto
		If optTipoUtente(Index).Checked Then LclUtente.Tipo = Index
		' - pannello sinottico
		If Index = eTipoUtente.Operatore Then
			' Operators cannot be enabled here: the box is cleared and locked, while Cliente
			' restores it from LclUtente.Abilitato; other types leave it untouched.
			chkUtenteAbilitato.CheckState = System.Windows.Forms.CheckState.Unchecked
			chkUtenteAbilitato.Enabled = False
		ElseIf Index = eTipoUtente.Cliente Then
			chkUtenteAbilitato.CheckState = CType(LclUtente.Abilitato, System.Windows.Forms.CheckState)
			chkUtenteAbilitato.Enabled = True
		End If
	End Sub

	''' <summary>
	''' Only DEFENDER lines have defaults; other families leave the line unchanged.
	''' </summary>
	Private Sub ResetToDefaultLinee_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ResetToDefaultLinee.Click
        Select Case fmainform.FamigliaCentrale
            Case Pelromex.Utils.PanelFamily.DEFENDER

                ' These are the DEFENDER defaults: sensitivity 10, impulses 5, integration time
                ' 10. Each is written to the line first and then mirrored in its control.
                LclLinea.Sensibilità = 10
                UpDownLinea(5).Value = LclLinea.Sensibilità
                LclLinea.Impulsi = 5
                UpDownLinea(0).Value = LclLinea.Impulsi
                LclLinea.TempoIntegrazione = 10
                UpDownLinea(1).Value = LclLinea.TempoIntegrazione
        End Select
	End Sub

	Private Sub TabControlTrees_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabControlTrees.SelectedIndexChanged
		Dim nomenodorestart As String = ""

		' The selected node name is saved (empty if none) so the rebuilt tree can restore it;
		' switching to any other tab only refreshes the sub-node list.
		If (TabControlTrees.SelectedTab Is TabPageCentale) Then
			If trvwCentrale.SelectedNode IsNot Nothing Then
				nomenodorestart = trvwCentrale.SelectedNode.Name
			End If
			SetCurrentTreeNode(trvwCentrale.SelectedNode)
			InitTreeCentrale(nomenodorestart)
		ElseIf (TabControlTrees.SelectedTab Is TabPageHardware) Then
			If trvwHardWare.SelectedNode IsNot Nothing Then
				nomenodorestart = trvwHardWare.SelectedNode.Name
			End If
			SetCurrentTreeNode(trvwHardWare.SelectedNode)
			InitTreeHardWare(nomenodorestart)
		End If
		InitListaSottoNodi()

	End Sub

	''' <summary>
	''' Clears both targets, then fills at most one, with a dragged ListViewItem taking priority
	''' over a TreeNode; autoConvert is False, so only data stored under the exact type name is
	''' accepted.
	''' </summary>
	Private Sub ExtractDragDropDataToLocalObjects(ByVal e As System.Windows.Forms.DragEventArgs)
		ItemCorr = Nothing
		lclSource = Nothing

		If e.Data.GetDataPresent(GetType(System.Windows.Forms.ListViewItem).ToString, False) Then
			ItemCorr = CType(e.Data.GetData(GetType(System.Windows.Forms.ListViewItem)), ListViewItem)
		ElseIf e.Data.GetDataPresent(GetType(System.Windows.Forms.TreeNode).ToString, False) Then
			lclSource = CType(e.Data.GetData(GetType(System.Windows.Forms.TreeNode)), TreeNode)
		End If
	End Sub

End Class
