Partial Friend Class frmDocument
	Inherits System.Windows.Forms.Form
	
#Region "Codice generato da Progettazione Windows Form "
#End Region

	''' <summary>
	''' Shows the buttons of a remote control of type Device.Tipo and the action of the button at
	''' pos, where 0 to 6 stand for buttons 1 to 7. The button being shown is the one left disabled.
	''' </summary>
	Private Sub ShowIFR_TC_Actions(ByRef Device As CWLDevice, ByVal pos As Byte)
		Dim rcs As CModuloWL = Nothing
		With Device
			'UPGRADE_WARNING: Oggetto CentraleCorrente ha un valore predefinito che non ha evento di proprietà utente Impostazione predefinita. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			If Not CentraleCorrente Is Nothing Then
				rcs = CentraleCorrente.GetMPE(Device.Modulo)
			End If
			
			.DumpTelecomando(pos)
			
			' Every button is re-enabled first so that, after an earlier call, only the button for
			' pos ends up disabled.
			IFR_TC_Tasto1.Enabled = True
			IFR_TC_Tasto2.Enabled = True
			IFR_TC_Tasto3.Enabled = True
			IFR_TC_Tasto4.Enabled = True
			IFR_TC_Tasto5.Enabled = True
			IFR_TC_Tasto6.Enabled = True
			IFR_TC_Tasto7.Enabled = True
			IFR_TC_Tasto1.Visible = True
			
			' Type 7 shows only button 1, type 4 shows buttons 1 to 4, type 5 shows 1 to 5 and
			' type 6 shows all seven. Any other type keeps the visibility left by the previous
			' call, apart from button 1.
			Select Case .Tipo
				Case 7 'TC_SoloI 
					IFR_TC_Tasto2.Visible = False
					IFR_TC_Tasto3.Visible = False
					IFR_TC_Tasto4.Visible = False
					IFR_TC_Tasto5.Visible = False
					IFR_TC_Tasto6.Visible = False
					IFR_TC_Tasto7.Visible = False
				Case 4 '2_Pulsanti
					IFR_TC_Tasto2.Visible = True
					IFR_TC_Tasto3.Visible = True
					IFR_TC_Tasto4.Visible = True
					IFR_TC_Tasto5.Visible = False
					IFR_TC_Tasto6.Visible = False
					IFR_TC_Tasto7.Visible = False
				Case 5 '3_Pulsanti
					IFR_TC_Tasto2.Visible = True
					IFR_TC_Tasto3.Visible = True
					IFR_TC_Tasto4.Visible = True
					IFR_TC_Tasto5.Visible = True
					IFR_TC_Tasto6.Visible = False
					IFR_TC_Tasto7.Visible = False
				Case 6 'Custom:
					IFR_TC_Tasto2.Visible = True
					IFR_TC_Tasto3.Visible = True
					IFR_TC_Tasto4.Visible = True
					IFR_TC_Tasto5.Visible = True
					IFR_TC_Tasto6.Visible = True
					IFR_TC_Tasto7.Visible = True
			End Select
			
			Dim index As Integer = pos
			Select Case index
				Case 0
					IFR_TC_Tasto1.Enabled = False
				Case 1
					IFR_TC_Tasto2.Enabled = False
				Case 2
					IFR_TC_Tasto3.Enabled = False
				Case 3
					IFR_TC_Tasto4.Enabled = False
				Case 4
					IFR_TC_Tasto5.Enabled = False
				Case 5
					IFR_TC_Tasto6.Enabled = False
				Case 6
					IFR_TC_Tasto7.Enabled = False
				' A pos of 7 or more disables no button, yet it is still stored and used as the
				' index below.
				Case 7
			End Select
			
			.TastoCorrente = pos
			Dim lclLocalTasto As CTastoTelecomando = .Item(index)
			'UPGRADE_WARNING: La proprietà Value del controllo IFR_TC_Azione ha un valore predefinito che crea una nuova matrice. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
			'UPGRADE_WARNING: La proprietà ListIndex è stata aggiornata per cercare l'elemento con la chiave "Value". Il risultato potrebbe non corrispondere al previsto. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="7DE585F0-E289-429D-944F-AA64AB3B2446"'
			IFR_TC_Azione.SelectedValue = lclLocalTasto.Action.ToString
			' Action codes fall into three groups: no parameter, a user parameter, and an output
			' parameter. Codes outside these lists leave the option controls as the previous call
			' set them.
			Select Case lclLocalTasto.Action
				Case 0, 3, 4, 5, 6, 7, 8, 12
					'non ha bisogno di parametri, nasconde gli elementi che riguardano parametri
					IFR_TC_Option_Label.Visible = False
					IFR_TC_Option.Visible = False
				Case 1, 2
					'richiedono parametri di TIPO USER
					IFR_TC_Option_Label.Visible = True
					IFR_TC_Option_Label.Text = GetLocaleString(IDLingua, "str1289")
					IFR_TC_Option.Visible = True
					' The items are filled before SelectedValue is set, because the value is
					' looked up among the current items. When CentraleCorrente is Nothing, rcs is
					' Nothing and the previous items stay.
					If Not rcs Is Nothing Then
						rcs.SetRCUserParamItems(IFR_TC_Option)
					End If
					'UPGRADE_WARNING: La proprietà Value del controllo IFR_TC_Option ha un valore predefinito che crea una nuova matrice. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
					'UPGRADE_WARNING: La proprietà ListIndex è stata aggiornata per cercare l'elemento con la chiave "Value". Il risultato potrebbe non corrispondere al previsto. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="7DE585F0-E289-429D-944F-AA64AB3B2446"'
					IFR_TC_Option.SelectedValue = lclLocalTasto.Param.ToString
					
				Case 9, 10, 11 'OnOffSwitch
					'richiedono parametri di TIPO scelta USCITA
					IFR_TC_Option_Label.Visible = True
					IFR_TC_Option_Label.Text = GetLocaleString(IDLingua, "str1160")
					IFR_TC_Option.Visible = True
					If Not rcs Is Nothing Then
						rcs.SetRCOutputParamItems(IFR_TC_Option)
					End If
					'UPGRADE_WARNING: La proprietà Value del controllo IFR_TC_Option ha un valore predefinito che crea una nuova matrice. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
					'UPGRADE_WARNING: La proprietà ListIndex è stata aggiornata per cercare l'elemento con la chiave "Value". Il risultato potrebbe non corrispondere al previsto. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="7DE585F0-E289-429D-944F-AA64AB3B2446"'
					IFR_TC_Option.SelectedValue = lclLocalTasto.Param.ToString
			End Select
		End With
	End Sub
	
	Private Sub RiempiCampiTastieraWireless()
	End Sub
	
	''' <summary>
	''' Fills the wireless output fields for the node in NodoCorrente. NodoCorrente and
	''' CentraleCorrente must both be set, since neither is checked here.
	''' </summary>
	Private Sub RiempiCampiUscitaWireless()
		' The last character of the node name is the module key; for example, a name ending in "3"
		' looks up GetMPE("3").
		Dim device As CModuloEsterno = CentraleCorrente.GetMPE(Strings.Right(NodoCorrente.Name, 1))
		If IsNothing(device) Then
			Exit Sub
		End If
		' Only a wireless module is shown. For any other type the fields keep their previous
		' content.
		If device.Tipo = clsTipoModulo.CON_WIRELESS Then
			Dim rcs As CModuloWL = CType(device, CModuloWL)
			
			Dim uscirc As CWLDevice = GetWLDeviceFromNodoCorrente(NodoCorrente.Name)
			If IsNothing(uscirc) Then Exit Sub
			With uscirc
				IFR_Usc_nome.Text = .Nome
				
				rcs.SetTipoUscitaItems(IFR_Usc_tipo)
				'UPGRADE_WARNING: La proprietà Value del controllo IFR_Usc_tipo ha un valore predefinito che crea una nuova matrice. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
				'UPGRADE_WARNING: La proprietà ListIndex è stata aggiornata per cercare l'elemento con la chiave "Value". Il risultato potrebbe non corrispondere al previsto. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="7DE585F0-E289-429D-944F-AA64AB3B2446"'
				IFR_Usc_tipo.SelectedValue = uscirc.Tipo.ToString
				'UPGRADE_ISSUE: Oggetto Modello sconosciuto non è stato aggiornato. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="AC4A79A1-D0E4-4789-B6CA-769D0E6D2410"'
				If Not .HasBeenRead And .Modello = 0 Then
					IFR_Usc_tipo.Enabled = True
				Else
					IFR_Usc_tipo.Enabled = False
				End If
				IFR_Usc_tipo.ForeColor = System.Drawing.Color.White
				
				'UPGRADE_WARNING: Non è possibile analizzare lo stato Enabled dell'oggetto IFR_Usc_UscitaAssociata in uno stato attivo o inattivo. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="CF8E97B2-C513-474E-B425-D7606F587481"'
				IFR_Usc_UscitaAssociata.Enabled = False
				rcs.SetUsciteItems(IFR_Usc_UscitaAssociata, uscirc)
				If Not .UscitaAssociata Is Nothing Then
					'UPGRADE_WARNING: La proprietà Value del controllo IFR_Usc_UscitaAssociata ha un valore predefinito che crea una nuova matrice. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
					'UPGRADE_WARNING: La proprietà ListIndex è stata aggiornata per cercare l'elemento con la chiave "Value". Il risultato potrebbe non corrispondere al previsto. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="7DE585F0-E289-429D-944F-AA64AB3B2446"'
					IFR_Usc_UscitaAssociata.SelectedValue = .UscitaAssociata.Numero.ToString
				Else
					' With no associated output, the combo shows empty text.
					IFR_Usc_UscitaAssociata.Text = ""
				End If
				
				IFR_Usc_HA.Text = .HouseAddressString
				'UPGRADE_WARNING: La proprietà Locked del controllo IFR_Usc_HA è stato aggiornato con la proprietà ReadOnly di un comando. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="2EED02CB-5C0E-4DC1-AE94-4FAA3A30F51A"'
				IFR_Usc_HA.ReadOnly = .HasBeenRead
				'UPGRADE_WARNING: La proprietà Locked del controllo IFR_Usc_nome è stato aggiornato con la proprietà ReadOnly di un comando. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="2EED02CB-5C0E-4DC1-AE94-4FAA3A30F51A"'
				IFR_Usc_nome.ReadOnly = True
				'eventi associati all'uscita radio
				rcs.InitTreeEventiUscita(IFR_Usc_Eventi, uscirc)
				
			End With
		End If
	End Sub
	
	Private Sub trvwHardWare_DragDrop(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles trvwHardWare.DragDrop
		
		' There are two kinds of drop. A tree node dragged inside the tree (lclSource set) is
		' moved; otherwise the list item in ItemCorr is added as a new module.
		Dim ThisTreeView As TreeView = CType(sender, TreeView)
		
		'se sono in inizializzazione non faccio niente
		If Not mInitialized Then
			Exit Sub
		End If
		
		'Se non sono definite le centrali non ha senso pensare di metter qualcosa nell'impianto
		'UPGRADE_WARNING: Oggetto CentraleCorrente ha un valore predefinito che non ha evento di proprietà utente Impostazione predefinita. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
		If CentraleCorrente Is Nothing Then
			Exit Sub
		End If
		
		' The checks below read lclTarget, lclSource and ItemCorr as this call leaves them.
		ExtractDragDropDataToLocalObjects(e)
		
		'se target = rien ce n'est pas la peine de continuer
		If lclTarget Is Nothing Then
			Exit Sub
		End If
		
		'tengo in d.conto lo spostamento con drag and drop
		
		If Not lclSource Is Nothing Then
			' Nodes.Add builds a new node from only the key, text and image key of the dragged
			' node, so its children, Tag and other properties do not reach the new parent.
			If SpostaElemento(ThisTreeView, lclSource.Name, lclTarget.Name) Then
				lclSource.Remove()
				lclTarget.Nodes.Add(lclSource.Name, lclSource.Text, lclSource.ImageKey)
				' A completed move leaves here and skips InitListaSottoNodi. A move that
				' SpostaElemento refuses falls through, leaves the tree as it was and refreshes
				' the list.
				Exit Sub
			End If
		Else
			'AGGIUNGO UN DISPOSITIVO
			If Not ItemCorr Is Nothing Then
				
				' The target's first letter picks which module is added, and the second letter "Y"
				' is the same accepting mark that DragOver checks.
				Select Case Strings.Left(lclTarget.Name, 1)
					Case "I" 'aggiungo un modulo con con un certo numero di ingressi
						
						'UPGRADE_WARNING: Il risultato del confronto della stringa è diverso rispetto al suo equivalente in VB6 in base ai valori delle impostazioni locali. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="C1B67D8A-F4F3-4D32-B88E-E9055FB7BEA0"'
						If Mid(lclTarget.Name, 2, 1) = "Y" Then
							Call Aggiungi_MOD_IN(LclModulo, lclTarget, trvwHardWare, 8)
						End If
						
					Case "O" 'aggiungo un modulo con un certo numero di uscite
						
						'UPGRADE_WARNING: Il risultato del confronto della stringa è diverso rispetto al suo equivalente in VB6 in base ai valori delle impostazioni locali. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="C1B67D8A-F4F3-4D32-B88E-E9055FB7BEA0"'
						If Mid(lclTarget.Name, 2, 1) = "Y" Then
							Call Aggiungi_MOD_OUT(LclModulo, lclTarget, trvwHardWare, 8)
						End If
						
					Case "T"
						'UPGRADE_WARNING: Il risultato del confronto della stringa è diverso rispetto al suo equivalente in VB6 in base ai valori delle impostazioni locali. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="C1B67D8A-F4F3-4D32-B88E-E9055FB7BEA0"'
						If Mid(lclTarget.Name, 2, 1) = "Y" Then
							With LclTastiera
								' These flags are set before AggiungiNodo, which therefore runs
								' with the module already marked present and not excluded.
								.Presente = True
								.Escluso = False
								.NLinee = 2
								.AggiungiNodo(trvwHardWare, lclTarget)
							End With
						End If
						
					Case "C"
						
						'UPGRADE_WARNING: Il risultato del confronto della stringa è diverso rispetto al suo equivalente in VB6 in base ai valori delle impostazioni locali. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="C1B67D8A-F4F3-4D32-B88E-E9055FB7BEA0"'
						If Mid(lclTarget.Name, 2, 1) = "Y" Then
							With LclInseritore
								.Presente = True
								.Escluso = False
								.AggiungiNodo(trvwHardWare, lclTarget)
							End With
						End If
						
					Case "H"
						'UPGRADE_WARNING: Il risultato del confronto della stringa è diverso rispetto al suo equivalente in VB6 in base ai valori delle impostazioni locali. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="C1B67D8A-F4F3-4D32-B88E-E9055FB7BEA0"'
						If Mid(lclTarget.Name, 2, 1) = "Y" Then
							With LclModuloAudio
								.Presente = True
								.Escluso = False
								.AggiungiNodo(trvwHardWare, lclTarget)
							End With
						End If
					Case "W"
						'UPGRADE_WARNING: Il risultato del confronto della stringa è diverso rispetto al suo equivalente in VB6 in base ai valori delle impostazioni locali. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="C1B67D8A-F4F3-4D32-B88E-E9055FB7BEA0"'
						If Mid(lclTarget.Name, 2, 1) = "Y" Then
							With LclModuloEsterno
								.Presente = True
								.Escluso = False
								.AggiungiNodo(trvwHardWare, lclTarget)
							End With
						End If
				End Select
				NodoCorrente = lclTarget
				'UPGRADE_WARNING: Impossibile risolvere la proprietà predefinita dell'oggetto lclTarget. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				'UPGRADE_WARNING: Impossibile risolvere la proprietà predefinita dell'oggetto lclTarget.TreeView. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				NodoCorrente.TreeView.SelectedNode = NodoCorrente
			End If
		End If
		' This is reached after an addition, after a refused move, or after a drop with nothing to
		' add.
		InitListaSottoNodi()
	End Sub
	
	Private Sub trvwHardWare_DragOver(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles trvwHardWare.DragOver
		Dim lclStickyName As String
		
		If Not mInitialized Then
			Exit Sub
		End If
		
		ExtractDragDropDataToLocalObjects(e)
		
		If lclSource Is Nothing Then
			'UPGRADE_WARNING: Impossibile risolvere la proprietà predefinita dell'oggetto ItemCorr. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			If ItemCorr Is Nothing Then
				Exit Sub
			End If
			lclStickyName = ItemCorr.Name
		Else
			lclStickyName = lclSource.Name
		End If
		
		' e.X and e.Y are screen coordinates, and GetNodeAt needs coordinates relative to the
		' tree.
		Dim pt As Point = CType(sender, System.Windows.Forms.TreeView).PointToClient(New Point(e.X, e.Y))
		Dim targetX As Int32 = pt.X
		Dim targetY As Int32 = pt.Y
		Dim lclAllow As Boolean = False
		
		' The node found here is kept in the field because DragDrop uses it.
		lclTarget = trvwHardWare.GetNodeAt(targetX, targetY)
		
		If Not lclTarget Is Nothing Then
			' Expanding on hover exposes the children of the node under the cursor as further drop
			' targets.
			lclTarget.Expand()
			'UPGRADE_WARNING: Il risultato del confronto della stringa è diverso rispetto al suo equivalente in VB6 in base ai valori delle impostazioni locali. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="C1B67D8A-F4F3-4D32-B88E-E9055FB7BEA0"'
			If Strings.Left(lclStickyName, 1) = "I" Then
				'UPGRADE_WARNING: Il risultato del confronto della stringa è diverso rispetto al suo equivalente in VB6 in base ai valori delle impostazioni locali. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="C1B67D8A-F4F3-4D32-B88E-E9055FB7BEA0"'
				If Strings.Left(lclTarget.Name, 2) = "IY" Then
					lclAllow = True
				End If
				'UPGRADE_WARNING: Il risultato del confronto della stringa è diverso rispetto al suo equivalente in VB6 in base ai valori delle impostazioni locali. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="C1B67D8A-F4F3-4D32-B88E-E9055FB7BEA0"'
			ElseIf Strings.Left(lclStickyName, 1) = "O" Then 
				'UPGRADE_WARNING: Il risultato del confronto della stringa è diverso rispetto al suo equivalente in VB6 in base ai valori delle impostazioni locali. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="C1B67D8A-F4F3-4D32-B88E-E9055FB7BEA0"'
				If Strings.Left(lclTarget.Name, 2) = "OY" Then
					lclAllow = True
				End If
				
				'UPGRADE_WARNING: Il risultato del confronto della stringa è diverso rispetto al suo equivalente in VB6 in base ai valori delle impostazioni locali. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="C1B67D8A-F4F3-4D32-B88E-E9055FB7BEA0"'
			ElseIf Strings.Left(lclStickyName, 1) = "T" Then 
				'UPGRADE_WARNING: Il risultato del confronto della stringa è diverso rispetto al suo equivalente in VB6 in base ai valori delle impostazioni locali. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="C1B67D8A-F4F3-4D32-B88E-E9055FB7BEA0"'
				If Strings.Left(lclTarget.Name, 2) = "TY" Then
					lclAllow = True
				End If
				
				'UPGRADE_WARNING: Il risultato del confronto della stringa è diverso rispetto al suo equivalente in VB6 in base ai valori delle impostazioni locali. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="C1B67D8A-F4F3-4D32-B88E-E9055FB7BEA0"'
			ElseIf Strings.Left(lclStickyName, 1) = "C" Then 
				'UPGRADE_WARNING: Il risultato del confronto della stringa è diverso rispetto al suo equivalente in VB6 in base ai valori delle impostazioni locali. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="C1B67D8A-F4F3-4D32-B88E-E9055FB7BEA0"'
				If Strings.Left(lclTarget.Name, 2) = "CY" Then
					lclAllow = True
				End If
				
				'UPGRADE_WARNING: Il risultato del confronto della stringa è diverso rispetto al suo equivalente in VB6 in base ai valori delle impostazioni locali. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="C1B67D8A-F4F3-4D32-B88E-E9055FB7BEA0"'
			ElseIf Strings.Left(lclStickyName, 1) = "H" Then 
				'UPGRADE_WARNING: Il risultato del confronto della stringa è diverso rispetto al suo equivalente in VB6 in base ai valori delle impostazioni locali. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="C1B67D8A-F4F3-4D32-B88E-E9055FB7BEA0"'
				If Strings.Left(lclTarget.Name, 2) = "HY" Then
					lclAllow = True
				End If
				
			ElseIf Strings.Left(lclStickyName, 1) = "W" Then 
				'UPGRADE_WARNING: Il risultato del confronto della stringa è diverso rispetto al suo equivalente in VB6 in base ai valori delle impostazioni locali. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="C1B67D8A-F4F3-4D32-B88E-E9055FB7BEA0"'
				If Strings.Left(lclTarget.Name, 2) = "WY" Then
					lclAllow = True
				End If
			End If
			If lclAllow = True Then
				e.Effect = DragDropEffects.Move
			Else
				e.Effect = DragDropEffects.None
			End If
		End If
		
	End Sub

	Private Sub trvwHardWare_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles trvwHardWare.AfterSelect
		'è necessario implementare l'evento durante la selezione con la tastiera


		Dim lclNodoPrecedente As TreeNode

		' The previous node must be captured before SetCurrentTreeNode replaces NodoCorrente.
		lclNodoPrecedente = NodoCorrente
		Call SetCurrentTreeNode(e.Node)

		'se uno dei due è rothing non faccio 
		If NodoCorrente Is Nothing Then
			Exit Sub
		End If
		' The first selection, which has no previous node, stops here.
		If lclNodoPrecedente Is Nothing Then
			Exit Sub
		End If

		'tutto questo per prendere il proprio component tree

		'UPGRADE_WARNING: Impossibile risolvere la proprietà predefinita dell'oggetto NodoCorrente.TreeView. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
		'UPGRADE_WARNING: Impossibile risolvere la proprietà predefinita dell'oggetto lclNodoPrecedente.TreeView. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
		If Not (lclNodoPrecedente.TreeView Is sender) Then
			Exit Sub
		End If


	End Sub

	
	Private Sub trvwHardWare_ItemDrag(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ItemDragEventArgs) Handles trvwHardWare.ItemDrag
		lclSource = CType(e.Item, TreeNode)
		'UPGRADE_WARNING: Il comando Esegui drag di finestra ha un'azione predefinita che ne può modificare le proprietà. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="8B66AFD4-0F04-48B8-A7FA-5BB4F942BC09"'
		trvwHardWare.DoDragDrop(lclSource, DragDropEffects.Move)
	End Sub
	
	Private Sub trvwHardWare_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles trvwHardWare.KeyDown
		
		Dim KeyCode As Short = eventArgs.KeyCode
		' Modifier keys sit above bit 16 of KeyData, so integer division by &H10000 moves them
		' down as in VB6. For example, Shift+Insert is &H1002D and gives 1, Ctrl alone gives 2 and
		' Alt alone gives 4.
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		Dim aggiungi As Boolean = False
		Dim conferma As Boolean = False
		Dim TipoElemAggiunto As Short
		
		' aggiungi, conferma and TipoElemAggiunto start at False, False and 0, and after this call
		' they decide whether Insert and Delete act on the selected node.
		ImpostaAddDelete(trvwHardWare, aggiungi, conferma, TipoElemAggiunto)
		
		Select Case KeyCode
			Case System.Windows.Forms.Keys.Insert
				If aggiungi Then
					AggiungiElemento(trvwHardWare, TipoElemAggiunto)
				End If
				' Each branch clears the other action's flag, so the check below refreshes the
				' sub-node list only when the pressed key's own action was permitted. For example,
				' Delete with only aggiungi True refreshes nothing.
				conferma = False
			Case System.Windows.Forms.Keys.Delete
				If conferma Then
					EliminaElemento()
				End If
				aggiungi = False
			Case Else
				aggiungi = False
				conferma = False
		End Select
		
		If aggiungi Or conferma Then
			InitListaSottoNodi()
		End If
		
	End Sub

	Private Sub trvwHardWare_NodeClick(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles trvwHardWare.NodeMouseClick

		' Records, on every node click, whether the right button was used.
		RtTvwMClick = (eventArgs.Button = MouseButtons.Right)

		If RtTvwMClick Then
			' A right click does not move the TreeView selection by itself, so the clicked node is
			' selected before the menu is built for it.
			CType(eventSender, System.Windows.Forms.TreeView).SelectedNode = eventArgs.Node
			ImpostaPopUpMenu(eventArgs.Node, trvwHardWare, True)
		End If

	End Sub

End Class
