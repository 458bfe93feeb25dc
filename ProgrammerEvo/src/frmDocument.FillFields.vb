' Fills the editing controls of frmDocument from the object model held in CentraleCorrente,
' picking what to show from the first character of the node key and, for several kinds, from the
' second character of NodoCorrente.Name. The thread culture is first switched to match IDLingua,
' so the formatting, date conversion and localized strings that follow use that language. Simple
' kinds are filled inline, while the rest go to dedicated RiempiCampi routines that read the same
' form state: CentraleCorrente, NodoCorrente, fmainform.FamigliaCentrale and IDLingua. Fields not
' declared here, such as LclArea, LclPartizione, LclTastiera, LclAzione and LclConnessione, are
' overwritten along the way and keep their values after the call. The First flag is raised for the
' whole fill, and OrderTabs runs last before it is cleared.
Option Strict Off
Option Explicit On
Imports System.Globalization
Imports System.Threading
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility
Imports Pelromex.Utils
Partial Friend Class frmDocument
	Inherits System.Windows.Forms.Form
	
	
	
	''' <summary>
	''' NodeKey selects the kind of node, and only its value is compared; the finer choice comes
	''' from NodoCorrente.Name. CIndice is the DipSwitch slot that some branches write their Numero
	''' into, and it is passed on to the IN and OUT module routines. Neither argument is reassigned,
	''' even though both are ByRef.
	''' </summary>
	Sub RiempiCampi(ByRef NodeKey As String, ByRef CIndice As Byte)
		
        Dim j As Short
        Dim I As Short
        Dim R As Short
        Dim LclNodo As System.Windows.Forms.TreeNode
        Dim LclAreaSel As CArea
        Dim LclUscita As CUscita
        Dim LclDescrizione As String = ""
        ' Stays Nothing unless the "R" branch finds a module whose IsCombinatore returns True. The
        ' later test on it relies on that.
        Dim LclCT As CDialler
		
		' Both CurrentCulture and CurrentUICulture are set to the same specific culture, so number
		' and date formatting and resource lookup agree. An IDLingua value with no Case here
		' leaves the thread culture as it was.
		Select Case IDLingua
			Case 10000
				Thread.CurrentThread.CurrentCulture = CultureInfo.CreateSpecificCulture("fr")
				Thread.CurrentThread.CurrentUICulture = Thread.CurrentThread.CurrentCulture
			Case 1000
				Thread.CurrentThread.CurrentCulture = CultureInfo.CreateSpecificCulture("en")
				Thread.CurrentThread.CurrentUICulture = Thread.CurrentThread.CurrentCulture
			Case 0
				Thread.CurrentThread.CurrentCulture = CultureInfo.CreateSpecificCulture("it")
				Thread.CurrentThread.CurrentUICulture = Thread.CurrentThread.CurrentCulture
			Case 30000
				Thread.CurrentThread.CurrentCulture = CultureInfo.CreateSpecificCulture("el")
				Thread.CurrentThread.CurrentUICulture = Thread.CurrentThread.CurrentCulture
            Case 21000
                Thread.CurrentThread.CurrentCulture = CultureInfo.CreateSpecificCulture("pt")
                Thread.CurrentThread.CurrentUICulture = Thread.CurrentThread.CurrentCulture
            Case 20000
				Thread.CurrentThread.CurrentCulture = CultureInfo.CreateSpecificCulture("es")
				Thread.CurrentThread.CurrentUICulture = Thread.CurrentThread.CurrentCulture
			Case 11000
				Thread.CurrentThread.CurrentCulture = CultureInfo.CreateSpecificCulture("de")
				Thread.CurrentThread.CurrentUICulture = Thread.CurrentThread.CurrentCulture
		End Select
		
		' With no current object nothing is filled, First is not touched and OrderTabs is not run.
		If CentraleCorrente Is Nothing Then Exit Sub
		
		' Stays True while the controls are loaded. It is reset only at the end of the method, so
		' an exception raised during the fill skips the reset.
		First = True
		
		
		
		Select Case NodeKey
			Case "Y"
				txtcliente(0).Text = CentraleCorrente.Nome
				txtcliente(1).Text = CentraleCorrente.Indirizzo
				txtcliente(2).Text = CentraleCorrente.Città
                txtcliente(3).Text = CentraleCorrente.TelCliente
                txtcliente(4).Text = CentraleCorrente.Descrizione
                txtcliente(5).Text = CentraleCorrente.TelCentrale
                _lblInfo_4.Text = CentraleCorrente.FirmWare
                ' Values below 15 index the lookup array directly and let Has_Modlan_Onboard
                ' decide whether _lblInfo_8 shows. Any value from 15 up falls back to entry 5, and
                ' _lblInfo_8 is hidden.
                If CentraleCorrente.ModelloCentrale < 15 Then
                    _lblInfo_3.Text = ModelliDefender(CentraleCorrente.ModelloCentrale)
                    _lblInfo_8.Visible = Has_Modlan_Onboard(CentraleCorrente.ModelloCentrale)
                Else
                    _lblInfo_3.Text = ModelliDefender(5)
                    _lblInfo_8.Visible = False
                End If

                ' The IsDate guard keeps CDate from throwing on text it cannot parse under the
                ' culture set above. When the guard fails, txtcliente(7) keeps whatever it held
                ' before.
                If IsDate(CentraleCorrente.DataModifica) Then txtcliente(7).Text = CDate(CentraleCorrente.DataModifica)

			Case "A"
				RiempiCampiArea()
				
				
			Case "P"
				' The second character of the node name picks the view. "A" lists the partitions
				' under an area node; any other character fills a single partition.
				Select Case VB.Mid(NodoCorrente.Name, 2, 1)
					Case "A"
						' The area is looked up by the last three characters of the node name.
						LclArea = CentraleCorrente.Aree(VB.Right(NodoCorrente.Name, 3))
						If Not LclArea Is Nothing Then
							Select Case fmainform.FamigliaCentrale
								Case PanelFamily.DEFENDER
									lblPartArea(0).Visible = False
									' Only that one family changes these two labels; for other
									' families they keep their current state.
									lblPartArea(1).Text = GetLocaleString(IDLingua, "str1971")
							End Select
							lstPartArea.Items.Clear()
							LclNodo = NodoCorrente.FirstNode
							' Walks the child nodes in tree order and keeps only those whose Name
							' resolves in Partizioni. Each kept partition gets its 1-based list
							' position in Ordine, so the third item added gets Ordine 3.
							Do While Not LclNodo Is Nothing
								LclPartizione = CentraleCorrente.Partizioni(LclNodo.Name)
								If Not LclPartizione Is Nothing Then
									lstPartArea.Items.Add("P" & VB6.Format(LclPartizione.Numero, "00") & ": " & LclPartizione.Nome)
									LclPartizione.Ordine = CShort(lstPartArea.Items.Count)
								End If
								LclNodo = LclNodo.NextNode
							Loop 
							If lstPartArea.Items.Count > 0 Then
								' The up-down runs against the list: index = Maximum - Value. With
								' 4 items, Maximum is 3 and Value 0 selects index 3. WinForms
								' clamps Value when Maximum drops below it, which keeps the index
								' from going negative.
								UpDownPartArea.Maximum = lstPartArea.Items.Count - 1
								lstPartArea.SelectedIndex = UpDownPartArea.Maximum - UpDownPartArea.Value
							End If
						End If
					Case Else
						LclPartizione = CentraleCorrente.Partizioni(NodoCorrente.Name)
						If Not LclPartizione Is Nothing Then
                            ' Only assigned partitions are shown. For an unassigned one the
                            ' partition controls keep the values from the previous fill.
                            If LclPartizione.Assegnata Then
                                txtPartizione(0).Text = LclPartizione.Numero
                                txtPartizione(1).Text = LclPartizione.Nome
                                txtPartizione(2).Text = LclPartizione.Descrizione
                                cmbPartArea.Visible = False
                                lblPartizione(2).Visible = False
                                lblLineeAssociate(1).Text = GetLocaleString(IDLingua, "str1972")
                                frmParOpz.Visible = True
                                For I = 0 To 2
                                    ' Bits 0 to 2 of OptPart map to chkParOpz(0) to (2). For
                                    ' example, OptPart = 5 checks boxes 0 and 2 and leaves box 1
                                    ' unchecked.
                                    chkParOpz(I).CheckState = VB.IIf((LclPartizione.OptPart And (2 ^ I)) = 0, System.Windows.Forms.CheckState.Unchecked, System.Windows.Forms.CheckState.Checked)
                                Next
                                ' Boxes 0 and 1 are kept mutually exclusive. With neither checked,
                                ' both stay enabled. With one checked, the other is disabled. If
                                ' both are checked, the first branch wins, so box 0 stays enabled
                                ' and box 1 is disabled.
                                If chkParOpz(0).CheckState = System.Windows.Forms.CheckState.Unchecked And chkParOpz(1).CheckState = System.Windows.Forms.CheckState.Unchecked Then
                                    chkParOpz(0).Enabled = True
                                    chkParOpz(1).Enabled = True
                                Else
                                    If chkParOpz(0).CheckState = System.Windows.Forms.CheckState.Checked Then
                                        chkParOpz(0).Enabled = True
                                        chkParOpz(1).Enabled = False
                                    ElseIf chkParOpz(1).CheckState = System.Windows.Forms.CheckState.Checked Then
                                        chkParOpz(0).Enabled = False
                                        chkParOpz(1).Enabled = True
                                    End If
                                End If

                                ' Searches the combo's ItemData for the partition's Area number.
                                ' When no item matches, SelectedIndex is left as it was.
                                R = cmbPartArea.Items.Count
                                I = 0
                                Do While I < R
                                    If VB6.GetItemData(cmbPartArea, I) = LclPartizione.Area Then
                                        cmbPartArea.SelectedIndex = I
                                        Exit Do
                                    End If
                                    I = I + 1
                                Loop

                                ' Tipo is used directly as the combo index, so it must lie within
                                ' the number of combo items or WinForms throws.
                                cmbPartTipo.SelectedIndex = LclPartizione.Tipo
                                InitLineeAssociate()

                            End If

                        End If
				End Select
				
			Case "L"
				RiempiCampiLinea()
				
				
			Case "I"
				RiempiCampiModuloIN(CIndice)
				
			Case "O"
				RiempiCampiModuloOUT(CIndice)

            Case "U"

            ' Output nodes are filled only for the family tested here; for any other family the
            ' controls are left untouched.
            Select Case fmainform.FamigliaCentrale
                Case PanelFamily.DEFENDER
                    RiempiCampiUscitaDEFENDER()
            End Select


			Case "T"
				
				Select Case VB.Mid(NodoCorrente.Name, 2, 1)
					Case "Y"
                    ' The sound options come from the area keyed "A01", whatever the selected node
                    ' is. Bits 0 to 9 of Suoni drive chkTastieraSuoni(0) to (9), so Suoni = 6
                    ' checks boxes 1 and 2.
                    LclAreaSel = CentraleCorrente.Aree("A" & VB6.Format(1, "00"))
                    For I = 0 To 9
							chkTastieraSuoni(I).CheckState = VB.IIf((LclAreaSel.Suoni And (2 ^ I)) = (2 ^ I), System.Windows.Forms.CheckState.Checked, System.Windows.Forms.CheckState.Unchecked)
                    Next

                Case Else
						' NumeroLed = 0 fills the unit itself. Any other value fills the LED
						' output that belongs to it, in the Else branch below.
						If NumeroLed = 0 Then
							LclTastiera = CentraleCorrente.Tastiere(NodoCorrente.Name)
							If Not LclTastiera Is Nothing Then
								txtTastiera(0).Text = VB6.Format(LclTastiera.Numero, "00")
								txtTastiera(1).Text = LclTastiera.Nome
								txtTastiera(2).Text = LclTastiera.Descrizione
                                ' Contrast is written again after Minimum and Maximum are set to 1
                                ' and 15. A value outside the up-down's current range makes
                                ' WinForms throw.
                                UpDownTastiera.Value = LclTastiera.Contrasto

                                Console.WriteLine("Inside Label 18, Modello Tastiera: " & LclTastiera.ModelloTastiera.ToString)

                                
                                Select Case LclTastiera.ModelloTastiera
                                    Case 0
                                        Label18.Text = "Model T8N"
                                    Case 1
                                        Label18.Text = "Model T8Touch"
                                    Case Else
                                        Label18.Text = "Modello sconosciuto."
                                End Select

                                UpDownTastiera.Minimum = 1
                                UpDownTastiera.Maximum = 15

                                ' Unit 0 on a model where Has_Keyboard_Onboard is true cannot be
                                ' excluded, so its chkEscluso(6) box is hidden. All other units
                                ' show it.
                                If Has_Keyboard_Onboard(fmainform.Modello) And LclTastiera.Numero = 0 Then
                                    chkEscluso(6).Visible = False
                                Else
                                    chkEscluso(6).Visible = True
                                End If

								If Not fraTastiLed.Visible Then fraTastiLed.Visible = True
								If cmdAzzeraEv.Visible Then cmdAzzeraEv.Visible = False
								' The Tag holds a numeric string id. A Tag of "1500", for example,
								' becomes the key "str1500" through CDbl and CStr.
								cmdled(4).Text = GetLocaleString(IDLingua, "str" & CStr(CDbl(cmdled(4).Tag)))
								
								If Not fraTastiFunzione.Visible Then fraTastiFunzione.Visible = True
								For I = 0 To 4
									If Not fraOpzioniTastiera(I).Visible Then fraOpzioniTastiera(I).Visible = True
								Next I
								ListUte.Visible = True
								If FraEventiLed.Visible Then FraEventiLed.Visible = False
								If fraUscita(5).Visible Then fraUscita(5).Visible = False
								If fraUscita(6).Visible Then fraUscita(6).Visible = False
								If fraUscita(7).Visible Then fraUscita(7).Visible = False
								If fraUscita(8).Visible Then fraUscita(8).Visible = False
								If Not lblContrastoTastiera.Visible Then lblContrastoTastiera.Visible = True
								If Not UpDownTastiera.Visible Then UpDownTastiera.Visible = True
								lblTastiera(2).Visible = False
								' All eight area boxes are hidden and disabled. Only box 0 is left
								' checked, so the saved state always shows the first area.
								For I = 0 To 7
									chkAreeTastiera(I).Visible = False
									chkAreeTastiera(I).Enabled = False
									If I = 0 Then
										chkAreeTastiera(I).CheckState = System.Windows.Forms.CheckState.Checked
									Else
										chkAreeTastiera(I).CheckState = System.Windows.Forms.CheckState.Unchecked
									End If
								Next I
								lblAzioneSuperTasto(0).Text = GetLocaleString(IDLingua, "str" & CStr(CDbl(lblAzioneSuperTasto(0).Tag))) & " 1"
								If Not lblAzioneSuperTasto(2).Visible Then lblAzioneSuperTasto(2).Visible = True
								lblAzioneSuperTasto(2).Text = GetLocaleString(IDLingua, "str" & CStr(CDbl(lblAzioneSuperTasto(0).Tag))) & " 2"
								If Not cmbAzioneSuperTasto(1).Visible Then cmbAzioneSuperTasto(1).Visible = True
								If Not lblAzioneSuperTasto(3).Visible Then lblAzioneSuperTasto(3).Visible = True
								If Not cmbCmdSuperTasto(1).Visible Then cmbCmdSuperTasto(1).Visible = True
								If Not lblAzioneSuperTasto(4).Visible Then lblAzioneSuperTasto(4).Visible = True
								lblAzioneSuperTasto(4).Text = GetLocaleString(IDLingua, "str" & 1288)
								cmdled(4).Enabled = False
								lstSupertasto.Items.Clear()
                                ' Model 0 shows the lighting options, indexed directly by the
                                ' stored values, and a 4-item list: three keys from Tag, Tag+1 and
                                ' Tag+2, plus str1442. Any other model hides contrast and options
                                ' 0 to 3 and adds eight more keys after those four, for 12 items.
                                If LclTastiera.ModelloTastiera < 1 Then
                                    optRLTastiera(LclTastiera.IlluminazioneTasti).Checked = True
                                    optRLLCD(LclTastiera.IlluminazioneLCD).Checked = True
                                    optRLLED(LclTastiera.LED).Checked = True
                                    optRLTime(LclTastiera.TempoIlluminazione).Checked = True
                                    chkBZTastiera(0).Visible = True
                                    For I = 0 To 2
                                        lstSupertasto.Items.Add(GetLocaleString(IDLingua, "str" & CStr(CDbl(lstSupertasto.Tag) + I)))
                                    Next I
                                    lstSupertasto.Items.Add(GetLocaleString(IDLingua, "str" & 1442))
                                    fraTastiLed.Visible = True
                                Else
                                    lblContrastoTastiera.Visible = False
                                    UpDownTastiera.Visible = False
                                    For I = 0 To 3
                                        fraOpzioniTastiera(I).Visible = False
                                    Next I
                                    chkBZTastiera(0).Visible = False
                                    For I = 0 To 2
                                        lstSupertasto.Items.Add(GetLocaleString(IDLingua, "str" & CStr(CDbl(lstSupertasto.Tag) + I)))
                                    Next I
                                    lstSupertasto.Items.Add(GetLocaleString(IDLingua, "str" & 1442))
                                    For I = 0 To 7
                                        ' Addition binds tighter than &, so I = 3 yields the key
                                        ' "str9263", not "str92603".
                                        lstSupertasto.Items.Add(GetLocaleString(IDLingua, "str" & 9260 + I))
                                    Next I
                                    fraTastiLed.Visible = False
                                End If
                                For I = 0 To 4
                                    ' Bits 0 to 4 of Buzzer drive chkBZTastiera(0) to (4). Box 0
                                    ' is hidden for models other than 0 but is still set here.
                                    chkBZTastiera(I).CheckState = VB.IIf((LclTastiera.Buzzer And (2 ^ I)) = (2 ^ I), System.Windows.Forms.CheckState.Checked, System.Windows.Forms.CheckState.Unchecked)
                                Next

                                chkEscluso(6).CheckState = VB.IIf(LclTastiera.Escluso, System.Windows.Forms.CheckState.Checked, System.Windows.Forms.CheckState.Unchecked)
                                UpDownTastiera.Value = LclTastiera.Contrasto

                                ' Copies the unit number into the DipSwitch slot chosen by
                                ' CIndice.
                                DipSwitch(CIndice).Indirizzo = LclTastiera.Numero
								' Going through -1 first makes SelectedIndexChanged fire even when
								' index 0 was already selected, so the dependent controls reload
								' for this unit.
								lstSupertasto.SelectedIndex = -1
								lstSupertasto.SelectedIndex = 0
							End If
						Else
							LclTastiera = CentraleCorrente.Tastiere(NodoCorrente.Name)
							If Not LclTastiera Is Nothing Then
								txtTastiera(0).Text = VB6.Format(LclTastiera.Numero, "00")
								txtTastiera(1).Text = LclTastiera.Nome
								txtTastiera(2).Text = LclTastiera.Descrizione
								chkEscluso(6).CheckState = VB.IIf(LclTastiera.Escluso, System.Windows.Forms.CheckState.Checked, System.Windows.Forms.CheckState.Unchecked)
                                DipSwitch(CIndice).Indirizzo = LclTastiera.Numero
                                ' Each unit owns four output slots after the first NMAX_USCITE.
                                ' Unit 2 with NumeroLed 3 looks up offset 2*4+3 = 11 past
                                ' NMAX_USCITE, zero-padded to at least two digits.
                                LclUscita = CentraleCorrente.Uscite("U" & VB6.Format(NMAX_USCITE + (LclTastiera.Numero * 4) + NumeroLed, "00"))
                                If Not cmdAzzeraEv.Visible Then cmdAzzeraEv.Visible = True
                                cmdAzzeraEv.Text = GetLocaleString(IDLingua, "str" & CStr(CDbl(cmdAzzeraEv.Tag)))
                                If Not FraEventiLed.Visible Then FraEventiLed.Visible = True
                                cmdled(4).Text = GetLocaleString(IDLingua, "str" & CStr(CDbl(cmdled(4).Tag)))
                                trvwEvLed.ImageList = trvwEvUscita(0).ImageList

                                FraEventiLed.Text = GetLocaleString(IDLingua, "str" & 1472)
                                If fraTastiFunzione.Visible Then fraTastiFunzione.Visible = False
                                For I = 0 To 4
                                    If fraOpzioniTastiera(I).Visible Then fraOpzioniTastiera(I).Visible = False
                                Next I
                                If lblContrastoTastiera.Visible Then lblContrastoTastiera.Visible = False
                                If UpDownTastiera.Visible Then UpDownTastiera.Visible = False

                                ' When no output matches the computed key, the LED state and
                                ' timing controls keep their previous values, but the event tree
                                ' is still rebuilt below.
                                If LclUscita IsNot Nothing Then

                                    ' A true Stato selects optStatoLed(0) and hides frames 7 and
                                    ' 8. A false Stato selects optStatoLed(1) and shows them.
                                    If LclUscita.Stato Then
                                        optStatoLed(0).Checked = True
                                        If fraUscita(7).Visible Then fraUscita(7).Visible = False
                                        If fraUscita(8).Visible Then fraUscita(8).Visible = False
                                    Else
                                        optStatoLed(1).Checked = True
                                        If Not fraUscita(7).Visible Then fraUscita(7).Visible = True
                                        If Not fraUscita(8).Visible Then fraUscita(8).Visible = True
                                    End If
                                    UpDownUscita(2).Value = LclUscita.RitardoAttivazione
                                    ' The unit fields index cmbHms directly, so they must fall
                                    ' within its item count.
                                    cmbHms(2).SelectedIndex = LclUscita.UMRitardoAttivazione

                                    UpDownUscita(3).Value = LclUscita.Durata
                                    cmbHms(3).SelectedIndex = LclUscita.UMDurata
                                    ' Only the value 1 selects optSicurezzaLed(0); every other
                                    ' value selects optSicurezzaLed(1).
                                    If LclUscita.Sicurezza = 1 Then
                                        optSicurezzaLed(0).Checked = True
                                    Else
                                        optSicurezzaLed(1).Checked = True
                                    End If
                                End If

                                ' Both calls run after the output fields are loaded and in this
                                ' order, and they run even when LclUscita is Nothing.
                                InitTreeEventiLed()
                                ImpostaEventiLed()
                            End If
						End If
				End Select
				
			Case "C"
				
				LclInseritore = CentraleCorrente.Inseritori(NodoCorrente.Name)
				If Not LclInseritore Is Nothing Then
					txtInseritore(0).Text = VB6.Format(LclInseritore.Numero, "00")
					txtInseritore(1).Text = LclInseritore.Nome
					txtInseritore(2).Text = LclInseritore.Descrizione
					lblInseritore(2).Visible = False
					' Mirrors the area-box reset used for the other unit kind: all boxes hidden
					' and disabled, with only box 0 checked.
					For I = 0 To 7
						If I = 0 Then
							chkAreeInseritore(I).Visible = False
							chkAreeInseritore(I).Enabled = False
							chkAreeInseritore(I).CheckState = System.Windows.Forms.CheckState.Checked
						Else
							chkAreeInseritore(I).Visible = False
							chkAreeInseritore(I).Enabled = False
							chkAreeInseritore(I).CheckState = System.Windows.Forms.CheckState.Unchecked
						End If
					Next
					chkEscluso(7).CheckState = VB.IIf(LclInseritore.Escluso, System.Windows.Forms.CheckState.Checked, System.Windows.Forms.CheckState.Unchecked)
				End If
				
			Case "H"
				LclModuloAudio = CentraleCorrente.ModuliAudio(NodoCorrente.Name)
				If Not LclModuloAudio Is Nothing Then
					txtModAscolto(0).Text = VB6.Format(LclModuloAudio.Numero, "00")
					txtModAscolto(1).Text = LclModuloAudio.Nome
					txtModAscolto(2).Text = LclModuloAudio.Descrizione
					' Area is used directly as an index into optAreeModAudio, so it must name an
					' existing option button.
					optAreeModAudio(LclModuloAudio.Area).Checked = True
					DipSwitch(CIndice).Indirizzo = LclModuloAudio.Numero
				End If
                
			Case "X"
				RiempiCampiUtenti()
				
			Case "l"
				RiempiCampiModuloLAN()
				
			Case "w"
				RiempiCampiModuloWireless()
				
			Case "s"
				' This test and the three like it below route on the second character of the node
				' name. "A" calls the summary routine; any other character fills the single item.
				If VB.Mid(NodoCorrente.Name, 2, 1) = "A" Then
					RiempiCampiRiepilogoSensoriWireless()
				Else
					RiempiCampiSensoreWireless()
				End If
				
			Case "u"
				If VB.Mid(NodoCorrente.Name, 2, 1) = "A" Then
					RiempiCampiRiepilogoUsciteWireless()
				Else
					RiempiCampiUscitaWireless()
				End If
				
			Case "t"
				If VB.Mid(NodoCorrente.Name, 2, 1) = "A" Then
					RiempiCampiRiepilogoTelecomandiWireless()
				Else
					RiempiCampiTelecomandoWireless()
				End If
				
			Case "k"
				If VB.Mid(NodoCorrente.Name, 2, 1) = "A" Then
					RiempiCampiRiepilogoTastiereWireless()
				Else
					RiempiCampiTastieraWireless()
				End If
				
				
			Case "G"
				
				If VB.Mid(NodoCorrente.Name, 2, 1) = "Y" Then
					
					' Only the "GY" node fills the table below, and only when ProgrammatoreOrario
					' is set. Otherwise the grid keeps its previous contents.
					LclProgOr = CentraleCorrente.ProgrammatoreOrario
					If Not LclProgOr Is Nothing Then
                        Select Case fmainform.FamigliaCentrale
                            Case PanelFamily.DEFENDER
                                ' For this family the three controls are moved onto TabPage26
                                ' before the grid is filled.
                                fraProgOr.Parent = TabPage26
                                lblProgOr(0).Parent = TabPage26
                                dtpProgOr(0).Parent = TabPage26
                        End Select

                        ' The grid is hidden and unbound while it is rebuilt, then shown again at
                        ' the end.
                        grdFeste.Visible = False
                        grdFeste.DataSource = Nothing
                        grdFeste.Rows.Clear()
                        grdFeste.ColumnCount = 3
                        Call DataGridView_NotSortable(grdFeste)
                        grdFeste.Columns(0).HeaderCell.Value = GetLocaleString(IDLingua, "str" & 1354)
                        grdFeste.Columns(1).HeaderCell.Value = GetLocaleString(IDLingua, "str" & 1355)
                        grdFeste.Columns(2).HeaderCell.Value = GetLocaleString(IDLingua, "str" & 1356)
                        grdFeste.ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        grdFeste.RowHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

                        ' Rows are added only while fewer than NMAX_FESTE exist, so later calls
                        ' reuse the rows already there. Every cell is blanked and centered, and
                        ' each row header gets a two-digit number such as "07".
                        For I = 1 To NMAX_FESTE
                            If I > grdFeste.RowCount Then
                                Call grdFeste.Rows.Add("", "", "")
                            End If
                            grdFeste.Rows(I - 1).HeaderCell.Value = VB6.Format(I, "00")
                            For j = 1 To 3
                                grdFeste.Rows(I - 1).Cells(j - 1).Value = ""
                                grdFeste.Rows(I - 1).Cells(j - 1).Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                            Next j
                        Next I
                        For Each LclFesta In CentraleCorrente.Feste
                            If Not LclFesta Is Nothing Then
                                ' An entry is written only when Presente is non-zero and Numero is
                                ' positive. All other entries leave their blanked row empty.
                                If LclFesta.Presente <> 0 And LclFesta.Numero > 0 Then
                                    Call AggiornaRigaTabellaFesta(LclFesta)
                                End If
                            End If
                        Next 
                        grdFeste.Visible = True
                    End If
					
				ElseIf VB.Mid(NodoCorrente.Name, 2, 1) = "A" Then 
					grdAzioni.Visible = False
					' Assumes the grid already has at least NMAX_AZIONI rows. Numero is taken as a
					' 1-based row index, so Numero 1 lands in row 0.
					For I = 1 To NMAX_AZIONI
						grdAzioni.Rows.Item(I - 1).Cells(0).Value = ""
						grdAzioni.Rows.Item(I - 1).Cells(1).Value = ""
					Next 
					grdAzioni.Columns.Item(0).HeaderCell.Value = ""
					' Column 0 is collapsed to its minimum width, and its width is handed to column 1.
					grdAzioni.Columns.Item(1).Width = grdAzioni.Columns.Item(1).Width + grdAzioni.Columns.Item(0).Width
					grdAzioni.Columns.Item(0).Width = grdAzioni.Columns.Item(0).MinimumWidth
					grdAzioni.Columns.Item(0).Resizable = System.Windows.Forms.DataGridViewTriState.[False]
					For Each LclAzione In CentraleCorrente.Azioni
                        ' The area is the last character of the node name read as a number, so a
                        ' name ending in "3" lists only actions whose Area is 3.
                        If LclAzione.Area = CShort(VB.Right(NodoCorrente.Name, 1)) Then
                            If LclAzione.Definita Then
                                grdAzioni.Rows.Item(LclAzione.Numero - 1).Cells(0).Value = VB6.Format(LclAzione.Area, "0")
                                Select Case LclAzione.Tipo
                                    Case 0
                                        LclDescrizione = GetLocaleString(IDLingua, "str" & 1249)

                                    Case 1
                                        LclDescrizione = GetLocaleString(IDLingua, "str" & 1254)
                                        LclDescrizione = LclDescrizione & " : " & GetLocaleString(IDLingua, "str" & 1289) & " "
                                        Select Case fmainform.FamigliaCentrale
                                            Case PanelFamily.DEFENDER
                                                Select Case LclAzione.ParAzione
                                                    ' ParAzione from 0 to NMAX_UTENTI is printed as two
                                                    ' digits. NMAX_UTENTI_PROTOCOLLO+1 and +2 get fixed
                                                    ' labels. Any other value leaves only the text
                                                    ' ending in str1289 and a space.
                                                    Case 0 To NMAX_UTENTI
                                                        LclDescrizione = LclDescrizione & VB6.Format(LclAzione.ParAzione, "00")
                                                    Case NMAX_UTENTI_PROTOCOLLO + 1
                                                        LclDescrizione = LclDescrizione & " Master"
                                                    Case NMAX_UTENTI_PROTOCOLLO + 2
                                                        LclDescrizione = LclDescrizione & " " & GetLocaleString(IDLingua, "str" & 1306)
                                                End Select
                                        End Select
                                    Case 2
                                        LclDescrizione = GetLocaleString(IDLingua, "str" & 1255)
                                        LclDescrizione = LclDescrizione & " : " & GetLocaleString(IDLingua, "str" & 1289) & " "
                                        Select Case fmainform.FamigliaCentrale
                                            Case PanelFamily.DEFENDER
                                                Select Case LclAzione.ParAzione
                                                    Case 0 To NMAX_UTENTI
                                                        LclDescrizione = LclDescrizione & VB6.Format(LclAzione.ParAzione, "00")
                                                    Case NMAX_UTENTI_PROTOCOLLO + 1
                                                        LclDescrizione = LclDescrizione & " " & GetLocaleString(IDLingua, "str" & 1307)
                                                    Case NMAX_UTENTI_PROTOCOLLO + 2
                                                        LclDescrizione = LclDescrizione & " " & GetLocaleString(IDLingua, "str" & 1306)
                                                End Select
                                        End Select
                                    Case 3
                                        LclDescrizione = GetLocaleString(IDLingua, "str" & 1250)
                                        ' Types 3 and 4 append str1160 and ParAzione as two
                                        ' digits, so 7 becomes "07".
                                        LclDescrizione = LclDescrizione & " : " & GetLocaleString(IDLingua, "str" & 1160) & " " & VB6.Format(LclAzione.ParAzione, "00")
                                    Case 4
                                        LclDescrizione = GetLocaleString(IDLingua, "str" & 1251)
                                        LclDescrizione = LclDescrizione & " : " & GetLocaleString(IDLingua, "str" & 1160) & " " & VB6.Format(LclAzione.ParAzione, "00")
                                End Select
                                ' An action whose Tipo is not 0 to 4 gets the text left over from
                                ' the previous action written into this row, because
                                ' LclDescrizione is not reset inside the loop.
                                grdAzioni.Rows.Item(LclAzione.Numero - 1).Cells(1).Value = LclDescrizione
                            End If
                        End If
                    Next
					grdAzioni.Visible = True
				End If
				
			Case "Z"
				
				LclAzione = CentraleCorrente.Azioni(NodoCorrente.Name)
				If Not LclAzione Is Nothing Then
					' The area key is "A" plus the two-digit Area, so Area 2 looks up "A02". The
					' fields are filled only when that area exists, its Numero matches and the
					' action is Definita.
					LclAreaSel = CentraleCorrente.Aree("A" & VB6.Format(LclAzione.Area, "00"))
                    If Not LclAreaSel Is Nothing Then
                                If LclAzione.Area = LclAreaSel.Numero And LclAzione.Definita Then
                                    lblAzione(0).Text = VB6.Format(LclAzione.Numero, "00")
                                    lblAzione(1).Text = GetLocaleString(IDLingua, "str" & 1357)
                                    txtAzione(1).Text = LclAzione.Nome
                                    txtAzione(1).Enabled = True
                                    optAzioni(0).Visible = False
                                    optAzioni(1).Visible = False
                                    ' Calls the handler directly with optAzioni(0) as the sender,
                                    ' so its dependent controls update even though both option
                                    ' buttons are hidden.
                                    optAzioni_CheckedChanged(optAzioni(0), New System.EventArgs())

                                    lblAzioneTipo(0).Visible = True
                                    lblAzioneTipo(1).Visible = True

                                    For I = 0 To 7
                                        ' Bits 0 to 7 of Settimana drive chkAzioneWeek(0) to (7).
                                        chkAzioneWeek(I).CheckState = VB.IIf((LclAzione.Settimana And (2 ^ I)) = (2 ^ I), System.Windows.Forms.CheckState.Checked, System.Windows.Forms.CheckState.Unchecked)
                                    Next
                                    Select Case GetFamigliaCentrale(CentraleCorrente.ModelloCentrale)
                                        Case PanelFamily.DEFENDER
                                            ' The family is taken from ModelloCentrale here, not
                                            ' from fmainform. The date range is set before the
                                            ' values so that stored dates inside it are accepted.
                                            ' A value outside the pickers' range makes WinForms
                                            ' throw.
                                            dtpDataAzione(0).MinDate = DateSerial(2008, 1, 1)
                                            dtpDataAzione(0).MaxDate = DateSerial(2062, 12, 31)
                                            dtpDataAzione(1).MinDate = DateSerial(2008, 1, 1)
                                            dtpDataAzione(1).MaxDate = DateSerial(2062, 12, 31)
                                            dtpDataAzione(2).MinDate = DateSerial(2008, 1, 1)
                                            dtpDataAzione(2).MaxDate = DateSerial(2062, 12, 31)
                                    End Select
                                    dtpDataAzione(0).Value = LclAzione.DataInizio
                                    dtpDataAzione(1).Value = LclAzione.DataFine
                                    ' Only the hour and minute matter. They are placed on the
                                    ' fixed lower-bound date, so OraAzione must be 0 to 23 and
                                    ' MinAzione 0 to 59, or the Date constructor throws.
                                    dtpDataAzione(2).Value = New Date(2008, 1, 1, LclAzione.OraAzione, LclAzione.MinAzione, 0)
                                    optTipoAzione(LclAzione.Tipo).Checked = True
                                    ' Types 1 and 2 load user settings and types 3 and 4 load
                                    ' output settings. Type 0 loads neither.
                                    If LclAzione.Tipo = 1 Or LclAzione.Tipo = 2 Then
                                        ImpostaUtenteAzione()
                                    ElseIf LclAzione.Tipo = 3 Or LclAzione.Tipo = 4 Then
                                        ImpostaUscitaAzione()
                                    End If

                                    ' Cleared first so that a ParAzione with no matching ItemData
                                    ' leaves nothing selected.
                                    cmbAzioneCMD.SelectedIndex = -1
                                    For I = 0 To cmbAzioneCMD.Items.Count - 1
                                        If VB6.GetItemData(cmbAzioneCMD, I) = LclAzione.ParAzione Then
                                            cmbAzioneCMD.SelectedIndex = I
                                            Exit For
                                        End If
                                    Next
                                End If
                    End If
				End If
				
			Case "D"
				Select Case fmainform.FamigliaCentrale
					Case PanelFamily.DEFENDER
						RiempiCampiDialler()
				End Select
				
			Case "N"
				Select Case fmainform.FamigliaCentrale
					Case PanelFamily.DEFENDER
						RiempiCampiCanale()
				End Select
				
				
			Case "R"
				Select Case fmainform.FamigliaCentrale
					Case PanelFamily.DEFENDER
						LclConnessione = Nothing
						LclCT = Nothing
						If Not CentraleCorrente Is Nothing Then
							' The module index is the last character of the node name, and the
							' connection is keyed by the first three characters inside that
							' module's Connessioni collection.
							Dim LclModuloEsterno As CModuloEsterno = CentraleCorrente.GetMPE(CInt(VB.Right(NodoCorrente.Name, 1)))
							If Not LclModuloEsterno Is Nothing Then
								If LclModuloEsterno.IsCombinatore() Then
									LclCT = CType(LclModuloEsterno, CCTBUS).Dialler
									LclConnessione = CentraleCorrente.Connessioni(LclCT.Numero)(VB.Left(NodoCorrente.Name, 3))
								End If
							End If
						End If
						If Not LclConnessione Is Nothing And Not LclCT Is Nothing Then
							lblConnessione(0).Text = VB6.Format(LclConnessione.Numero, "00")
							txtConnessione(1).Text = LclConnessione.Nome
							cmbAreaConnessione.Visible = False
							lblConnessione(2).Visible = False
							fraCanaliConn(0).Text = GetLocaleString(IDLingua, "str" & 1973)
							txtConnessione(3).Text = LclConnessione.NumeroTelefonico
							' Connections are packed eight per byte. Numero 10 reads byte (9\8)+1
							' = 2, bit 9 Mod 8 = 1, mask 2. A set bit shows the box Unchecked and
							' a clear bit shows it Checked.
							chkEscluso(16).CheckState = VB.IIf((LclCT.Connessioni(((LclConnessione.Numero - 1) \ 8) + 1) And (2 ^ ((LclConnessione.Numero - 1) Mod 8))) = (2 ^ ((LclConnessione.Numero - 1) Mod 8)), System.Windows.Forms.CheckState.Unchecked, System.Windows.Forms.CheckState.Checked)
							' An &HFF first character leaves chkRubrica enabled and unchecked.
							' Otherwise that character code plus one is compared with the
							' connection number, so code 4 matches connection 5. Only the matching
							' connection gets an enabled, checked box; all others get a disabled,
							' unchecked one.
							If Asc(LclCT.NumeroSicurezza) = &HFF Then
								chkRubrica.Enabled = True
								chkRubrica.CheckState = System.Windows.Forms.CheckState.Unchecked
							Else
								If (Asc(LclCT.NumeroSicurezza) + 1) = LclConnessione.Numero Then
									chkRubrica.Enabled = True
									chkRubrica.CheckState = System.Windows.Forms.CheckState.Checked
								Else
									chkRubrica.Enabled = False
									chkRubrica.CheckState = System.Windows.Forms.CheckState.Unchecked
								End If
							End If
							' Receives the same last character of the node name that selected the
							' module above.
							InitCanaliConnessioni(VB.Right(NodoCorrente.Name, 1))
						End If
				End Select
            Case "W"
                RiempiCampiModuloAusiliario()

		End Select
		
		' Runs for every node kind, including kinds with no matching Case, before First is
		' cleared.
		OrderTabs()
		
		First = False
		
	End Sub
End Class
