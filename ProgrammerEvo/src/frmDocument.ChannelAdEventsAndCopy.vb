' Builds and annotates the event/channel tree, resets action defaults, enables input controls from
' option checkboxes, and copies the selected tree element into a per-type copy field.
' InitTreeEvCanAD must run before ImpostaEvCanAD, because the annotation step finds nodes by the
' "EvNNN" keys the builder creates. Several routines run only for DEFENDER panels and return at
' once otherwise. CopiaElemento reads the shared NodoCorrente and CentraleCorrente, chooses a
' collection from the first character of the node name, and writes the result to the matching
' CopiaDi field for a later paste.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility
Imports Microsoft.VisualBasic.Compatibility.VB6
Imports CUC
Imports Pelromex
Partial Friend Class frmDocument
	Inherits System.Windows.Forms.Form
	''' <summary>
	''' Validity date pickers indexed 0 to 3; ImpostaOpzioniUtente toggles them in pairs, so all
	''' four must exist before it is called.
	''' </summary>
	Public dtpValidita() As DateTimePicker
	''' <summary>
	''' Selection index for the event/channel tree; InitTreeEvCanAD sets it back to 0 on every
	''' rebuild.
	''' </summary>
	Private EvCanaleSel As Short
	'--------------------------------------------------------------------------------
	' Istanza contenente il nodo attualmente selezionato
	' nel treeview
	'--------------------------------------------------------------------------------

	' InitTreeEvCanaleAD
	' Inizializza il treview degli eventi e canali
	Sub InitTreeEvCanAD()
		' Category count; root keys run from "EA1" to "EA7", with the category number in the key.
		Const NUM_CAT_EVENTI_CIA01 As Short = 7

		Dim i As Short
		Dim j As Short
		Dim Chiave As String
		Dim lcl_linea As CLinea = Nothing
		' Speed
		Dim nodo As System.Windows.Forms.TreeNode = Nothing

		' Ripristina il flag di aggiornamento al Treeview
		trvwEvCanaleAD.BeginUpdate()
		' Deseleziona l'elemento selezionato (del ListView compare la scritta di tutti gli elementi in memoria)
		EvCanaleSel = 0
		' Inserisce le voci nel menu albero a seconda dell'utente selezionato
		trvwEvCanaleAD.Nodes.Clear()

		' Fixed event keys run from Ev000 to Ev018, and their captions come from localized strings
		' 3600 to 3618 with the same offset, so Ev007 uses string 3607.
		For i = 1 To NUM_CAT_EVENTI_CIA01
			Select Case i
				Case 1
					' Evento allarme
					nodo = trvwEvCanaleAD.Nodes.Add("EA" & CStr(i), "EA" & CStr(i) & " - Allarmi")
					' Find searches the whole tree recursively and takes the first match, so each
					' "EA" root key must be unique for the children to land under the right root.
					trvwEvCanaleAD.Nodes.Find("EA" & CStr(i), True)(0).Nodes.Add("Ev000", modMain.GetLocaleString(modMain.IDLingua, "str" & CStr(3600)))
					trvwEvCanaleAD.Nodes.Find("EA" & CStr(i), True)(0).Nodes.Add("Ev001", modMain.GetLocaleString(modMain.IDLingua, "str" & CStr(3601)))
					trvwEvCanaleAD.Nodes.Find("EA" & CStr(i), True)(0).Nodes.Add("Ev002", modMain.GetLocaleString(modMain.IDLingua, "str" & CStr(3602)))
					trvwEvCanaleAD.Nodes.Find("EA" & CStr(i), True)(0).Nodes.Add("Ev003", modMain.GetLocaleString(modMain.IDLingua, "str" & CStr(3603)))
					trvwEvCanaleAD.Nodes.Find("EA" & CStr(i), True)(0).Nodes.Add("Ev004", modMain.GetLocaleString(modMain.IDLingua, "str" & CStr(3604)))
					trvwEvCanaleAD.Nodes.Find("EA" & CStr(i), True)(0).Nodes.Add("Ev005", modMain.GetLocaleString(modMain.IDLingua, "str" & CStr(3605)))
					trvwEvCanaleAD.Nodes.Find("EA" & CStr(i), True)(0).Nodes.Add("Ev006", modMain.GetLocaleString(modMain.IDLingua, "str" & CStr(3606)))

				Case 2
					nodo = trvwEvCanaleAD.Nodes.Add("EA" & CStr(i), "EA" & CStr(i) & " - Tempi")
					' Evento Finetemporizzazione_
					trvwEvCanaleAD.Nodes.Find("EA" & CStr(i), True)(0).Nodes.Add("Ev007", modMain.GetLocaleString(modMain.IDLingua, "str" & CStr(3607)))
				Case 3
					nodo = trvwEvCanaleAD.Nodes.Add("EA" & CStr(i), "EA" & CStr(i) & " - Anomalie")
					' Evento Anomalia_
					trvwEvCanaleAD.Nodes.Find("EA" & CStr(i), True)(0).Nodes.Add("Ev008", modMain.GetLocaleString(modMain.IDLingua, "str" & CStr(3608)))
					trvwEvCanaleAD.Nodes.Find("EA" & CStr(i), True)(0).Nodes.Add("Ev009", modMain.GetLocaleString(modMain.IDLingua, "str" & CStr(3609)))
					trvwEvCanaleAD.Nodes.Find("EA" & CStr(i), True)(0).Nodes.Add("Ev010", modMain.GetLocaleString(modMain.IDLingua, "str" & CStr(3610)))
					trvwEvCanaleAD.Nodes.Find("EA" & CStr(i), True)(0).Nodes.Add("Ev011", modMain.GetLocaleString(modMain.IDLingua, "str" & CStr(3611)))
					trvwEvCanaleAD.Nodes.Find("EA" & CStr(i), True)(0).Nodes.Add("Ev012", modMain.GetLocaleString(modMain.IDLingua, "str" & CStr(3612)))
					trvwEvCanaleAD.Nodes.Find("EA" & CStr(i), True)(0).Nodes.Add("Ev013", modMain.GetLocaleString(modMain.IDLingua, "str" & CStr(3613)))
				Case 4
					nodo = trvwEvCanaleAD.Nodes.Add("EA" & CStr(i), "EA" & CStr(i) & " - Eventi")
					' Evento Chiave_
					trvwEvCanaleAD.Nodes.Find("EA" & CStr(i), True)(0).Nodes.Add("Ev014", modMain.GetLocaleString(modMain.IDLingua, "str" & CStr(3614)))
					trvwEvCanaleAD.Nodes.Find("EA" & CStr(i), True)(0).Nodes.Add("Ev015", modMain.GetLocaleString(modMain.IDLingua, "str" & CStr(3615)))
					trvwEvCanaleAD.Nodes.Find("EA" & CStr(i), True)(0).Nodes.Add("Ev016", modMain.GetLocaleString(modMain.IDLingua, "str" & CStr(3616)))
					trvwEvCanaleAD.Nodes.Find("EA" & CStr(i), True)(0).Nodes.Add("Ev017", modMain.GetLocaleString(modMain.IDLingua, "str" & CStr(3617)))
				Case 5
					' Evento Chiave_
					nodo = trvwEvCanaleAD.Nodes.Add("EA" & CStr(i), "EA" & CStr(i) & " - Codici")
					trvwEvCanaleAD.Nodes.Find("EA" & CStr(i), True)(0).Nodes.Add("Ev018", modMain.GetLocaleString(modMain.IDLingua, "str" & CStr(3618)))
				Case 6
					' Mette i valori alle linee disponibili in memoria
					nodo = trvwEvCanaleAD.Nodes.Add("EA" & CStr(i), "EA" & CStr(i) & " - Linee In Allarme")
					' Line nodes are keyed Ev020 upward; Ev019 is never created. Each line is
					' looked up as "L" plus a two-digit number, and a missing line adds no node.
					For j = 1 To Costanti.NMAX_LINEE Step 1
						If Not modCE64.CentraleCorrente Is Nothing Then lcl_linea = CentraleCorrente.Linee.Item("L" & VB6.Format(j, "00"))
						' The key is 19+j in three digits, so j=1 gives "Ev020" and j=12 gives
						' "Ev031". A caption reads the trimmed name, " : ", the IDChar and a
						' two-digit number.
						Chiave = "Ev" & VB6.Format(19 + j, "000")
						If Not lcl_linea Is Nothing Then
							trvwEvCanaleAD.Nodes.Find("EA" & CStr(i), True)(0).Nodes.Add("Ev" & VB6.Format(19 + j, "000"), VB.Trim(lcl_linea.Nome) & " : " & lcl_linea.IDChar & VB6.Format(lcl_linea.Numero, "00"))
						End If
					Next j
				' Category 7 adds no root, so nodo still refers to the category 6 root when
				' Collapse runs below.
				Case 7
				Case Else
			End Select
			' Only the root just added is collapsed, leaving each category closed after a rebuild.
			nodo.Collapse()
		Next i

		' Abilita l'aggiornamento del Treeview
		trvwEvCanaleAD.EndUpdate()
	End Sub
	' ImpostaEvCanAD
	' Inserisce i testi nel treeview evento canale per renderli
	' compatibili con i testi della CIA04
	Private Sub ImpostaEvCanAD()
		Dim aElNodi As Short
		Dim Nodo As TreeNode = Nothing

		' Non-DEFENDER panels keep the plain captions.
		If fmainform.FamigliaCentrale <> Pelromex.Utils.PanelFamily.DEFENDER Then Exit Sub

		' For keys Ev000 to Ev019 a three-digit channel from LclCanale(index+1) is appended, so
		' Ev007 shows LclCanale(8). Text is appended rather than replaced, so each call adds
		' another suffix unless the tree was rebuilt first.
		For aElNodi = 0 To 19
			Nodo = FindNode(trvwEvCanaleAD.Nodes, "Ev" & VB6.Format(aElNodi, "000"), True)
			If Not Nodo Is Nothing Then
				Nodo.Text = Nodo.Text & " - (" & VB6.Format(LclCanale(aElNodi + 1), "000") & ")"
			End If
			Nodo = Nothing
		Next aElNodi

		' Altri
		For aElNodi = 20 To (20 + Costanti.NMAX_LINEE - 1) Step 1
			' FindNode returning Nothing skips keys with no node, such as absent lines or Ev019.
			Nodo = FindNode(trvwEvCanaleAD.Nodes, "Ev" & VB6.Format(aElNodi, "000"), True)
			If Not Nodo Is Nothing Then
				' The last line key, 20+NMAX_LINEE-1, always gets "(000)". The others read
				' LclCanale(key+1), so Ev020 uses LclCanale(21).
				If aElNodi = (20 + Costanti.NMAX_LINEE - 1) Then
					Nodo.Text = Nodo.Text & " - (000)"
				Else
					Nodo.Text = Nodo.Text & " - (" & VB6.Format(LclCanale(aElNodi + 1), "000") & ")"
				End If
			End If
			Nodo = Nothing
		Next aElNodi
	End Sub

	Private Sub AggiornaAzione(ByVal azione As CAzione)
		' Resets the given action to fixed defaults for DEFENDER panels only: undefined, type 0,
		' week mask 255, years 2008 to 2060, days 1 to 31, months 1 to 12, 08:00. Its parameter is
		' set one past NMAX_UTENTI_PROTOCOLLO.
		If fmainform.FamigliaCentrale <> Pelromex.Utils.PanelFamily.DEFENDER Then Exit Sub
		' Evento
		azione.Definita = False
		azione.Tipo = 0
		' Settimana
		azione.Settimana = 255
		' Tipo
		azione.TipoProg = 0
		' Anno inizio
		azione.AnnoInizio = 2008
		' Anno fine
		azione.AnnoFine = 2060
		' Giorno inizio
		azione.GiornoInizio = 1
		' Giorno fine
		azione.GiornoFine = 31
		' Mese fine
		azione.MeseFine = 12
		' Mese inizio
		azione.MeseInizio = 1
		' Ora
		azione.OraAzione = 8
		' Minuti
		azione.MinAzione = 0
		' Parametro
		azione.ParAzione = Costanti.NMAX_UTENTI_PROTOCOLLO + 1
	End Sub

	Private Sub ImpostaOpzioniArea()
		If Not CentraleCorrente Is Nothing Then
			' Checkbox 7 drives label 9 and text box 7. Checkbox 11 drives labels 10, 11 and 14
			' and up-downs 4 and 5. Checkbox 12 drives labels 12, 13 and 15 and up-downs 6 and 7.
			' Nothing changes when no panel is loaded.
			lblArea.Item(9).Enabled = IIf(chkOptArea.Item(7).CheckState = System.Windows.Forms.CheckState.Checked, True, False)
			txtArea.Item(7).Enabled = IIf(chkOptArea.Item(7).CheckState = System.Windows.Forms.CheckState.Checked, True, False)
			lblArea.Item(10).Enabled = IIf(chkOptArea.Item(11).CheckState = System.Windows.Forms.CheckState.Checked, True, False)
			UpDownArea.Item(4).Enabled = IIf(chkOptArea.Item(11).CheckState = System.Windows.Forms.CheckState.Checked, True, False)
			lblArea.Item(11).Enabled = IIf(chkOptArea.Item(11).CheckState = System.Windows.Forms.CheckState.Checked, True, False)
			UpDownArea.Item(5).Enabled = IIf(chkOptArea.Item(11).CheckState = System.Windows.Forms.CheckState.Checked, True, False)
			lblArea.Item(14).Enabled = IIf(chkOptArea.Item(11).CheckState = System.Windows.Forms.CheckState.Checked, True, False)
			lblArea.Item(12).Enabled = IIf(chkOptArea.Item(12).CheckState = System.Windows.Forms.CheckState.Checked, True, False)
			UpDownArea.Item(6).Enabled = IIf(chkOptArea.Item(12).CheckState = System.Windows.Forms.CheckState.Checked, True, False)
			lblArea.Item(13).Enabled = IIf(chkOptArea.Item(12).CheckState = System.Windows.Forms.CheckState.Checked, True, False)
			UpDownArea.Item(7).Enabled = IIf(chkOptArea.Item(12).CheckState = System.Windows.Forms.CheckState.Checked, True, False)
			lblArea.Item(15).Enabled = IIf(chkOptArea.Item(12).CheckState = System.Windows.Forms.CheckState.Checked, True, False)

		End If
	End Sub

	''' <summary>
	''' Only for DEFENDER panels. Checkbox 1 drives labels 7, 8 and pickers 0, 1. Checkbox 2 drives
	''' labels 9, 13 and pickers 2, 3.
	''' </summary>
	Private Sub ImpostaOpzioniUtente()
		If fmainform.FamigliaCentrale <> Pelromex.Utils.PanelFamily.DEFENDER Then Exit Sub
		If chkoptUtente.Item(1).CheckState = System.Windows.Forms.CheckState.Checked Then
			lblUtenti.Item(7).Enabled = True
			lblUtenti.Item(8).Enabled = True
			dtpValidita(0).Enabled = True
			dtpValidita(1).Enabled = True
		Else
			lblUtenti.Item(7).Enabled = False
			lblUtenti.Item(8).Enabled = False
			dtpValidita(0).Enabled = False
			dtpValidita(1).Enabled = False
		End If
		If chkoptUtente.Item(2).CheckState = System.Windows.Forms.CheckState.Checked Then
			lblUtenti.Item(9).Enabled = True
			dtpValidita(2).Enabled = True
			lblUtenti.Item(13).Enabled = True
			dtpValidita(3).Enabled = True
		Else
			lblUtenti.Item(13).Enabled = False
			dtpValidita(3).Enabled = False
			lblUtenti.Item(9).Enabled = False
			dtpValidita(2).Enabled = False
		End If
	End Sub
	''' <summary>
	''' Copies the panel object behind NodoCorrente into the CopiaDi field for its type, leaving the
	''' other copy fields untouched. Nothing happens without a loaded panel, and unrecognized
	''' prefixes copy nothing.
	''' </summary>
	Public Sub CopiaElemento()
		Dim ItemCorrente As String ' Item del listview

		ItemCorrente = "" ' Inizializza
		If Not CentraleCorrente Is Nothing Then
			' The first character of the node name chooses the collection; the "t" and "k" case is
			' case-sensitive.
			Select Case VB.Left(NodoCorrente.Name, 1)
				Case "A"
					' An "A" node is copied as an area only when its parent name starts with "Y".
					If VB.Left(NodoCorrente.Parent.Name, 1) = "Y" Then
						' Area
						ItemCorrente = NodoCorrente.Name ' Numero dell'area
						CopiaDiArea = CentraleCorrente.Aree.Item(ItemCorrente)
					End If
				' Under an "L" parent the node name is the key; elsewhere the key ends the node text.
				Case "L"
					' Se la linea è di tipo PIR o se è di espansione o se è di tipo integrato ha il suo nome proprio
					If VB.Left(NodoCorrente.Parent.Name, 1) = "L" Then
						' Linea interna o di espansione
						ItemCorrente = NodoCorrente.Name
					Else
						' Linea di integrazione o sotto la partizione
						ItemCorrente = VB.Right(NodoCorrente.Text, 3)
					End If
					CopiaDiLinea = CentraleCorrente.Linee.Item(ItemCorrente)
				Case "T"
					' Tastiera
					ItemCorrente = NodoCorrente.Name
					CopiaDiTastiera = CentraleCorrente.Tastiere.Item(ItemCorrente)
				Case "U"
					' Uscita
					ItemCorrente = "U" & VB.Right(NodoCorrente.Text, 2)
					' The output key is rebuilt as "U" plus the last two characters of the node
					' text, not taken from the node name.
					CopiaDiUscita = CentraleCorrente.Uscite.Item(ItemCorrente)
				Case "X"
					' Utente
					ItemCorrente = NodoCorrente.Name
					CopiaDiUtente = CentraleCorrente.Utenti.Item(ItemCorrente)
				Case "Z"
					' Azione
					ItemCorrente = NodoCorrente.Name
					CopiaDiAzione = CentraleCorrente.Azioni.Item(ItemCorrente)
				Case "N"
					ItemCorrente = NodoCorrente.Name
					Select Case Pelromex.Utils.GetFamigliaCentrale(CentraleCorrente.ModelloCentrale)

						Case Pelromex.Utils.PanelFamily.DEFENDER
							' The last character of the name selects a group of the panel's
							' default collection, and the first three characters give the key
							' inside it, so "N013" reads group "3", key "N01". Other panel
							' families copy nothing.
							CopiaDiCanale = CentraleCorrente(VB.Right(ItemCorrente, 1))(VB.Left(ItemCorrente, 3))
					End Select

				Case "R"
					ItemCorrente = NodoCorrente.Name
					Select Case Pelromex.Utils.GetFamigliaCentrale(CentraleCorrente.ModelloCentrale)
						Case Pelromex.Utils.PanelFamily.DEFENDER
							' Connections are split in the same way, with the last character as
							' group and the first three characters as key.
							CopiaDiConnessione = CentraleCorrente.Connessioni(VB.Right(ItemCorrente, 1))(VB.Left(ItemCorrente, 3))
					End Select

				Case "t", "k"
					ItemCorrente = NodoCorrente.Name
					' With Option Strict Off the last character converts implicitly to Byte, so a
					' non-numeric last character throws here.
					Dim numeroMPE As Byte = VB.Right(NodoCorrente.Name, 1)

					Dim MPE As CModuloEsterno = CentraleCorrente.GetMPE(numeroMPE)
					If MPE IsNot Nothing Then
						' Only wireless modules are searched for a device, using the first three
						' characters of the node name; other module types, or a missing module,
						' copy nothing.
						If MPE.Tipo = TipoModuloEsterno.MODULO_WL Then

							' N.B. il Canale sarà dello stesso tipo di centrale

							CopiaDiWLDevice = CType(MPE, CModuloWL).GetDevice(VB.Left(NodoCorrente.Name, 3))

						End If
					End If
				' Nodes with any other prefix leave every copy field unchanged.
				Case Else
			End Select
		End If

	End Sub
End Class
