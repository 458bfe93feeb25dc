' Builds and drives the tree from which events are chosen for a keypad LED output, and fills one
' of four grids with the numbers linked to a channel. InitTreeEventiLed creates the nodes. Each
' leaf is named with a letter plus Chr of an index byte, and that name is the event code.
' ImpostaEventiLed then marks the nodes for events already stored on the output. A mouse click, or
' Space through trvwEvLed_KeyDown, toggles a leaf through ImageIndex (-1 unchecked, 1 checked),
' writes the change to the output with LetEventiUscita and carries the mark up to the parent and
' grandparent. Both handlers look up the output from LclTastiera.Numero and NumeroLed, so these
' must be set before the tree is used.
Option Strict Off
Option Explicit On

Imports System.Xml.Serialization
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility
Imports Microsoft.VisualBasic.Compatibility.VB6

Partial Friend Class frmDocument
	Inherits System.Windows.Forms.Form

	' flag per gestione click nodo

	Public Sub InitTreeEventiLed()

		' popola tree view per selezione eventi (linee + partizioni) per uscite led
		Dim n As Integer
		Dim Linea As CLinea = Nothing
		Dim Partizione As CPartizione
		Dim Uscita As CUscita
		Dim Nodo0 As TreeNode
		Dim Nodo1 As TreeNode
		Dim Nodo2 As TreeNode
		Dim Nodo5 As TreeNode
		Dim Nodo3 As TreeNode
		Dim Nodo4 As TreeNode
		Dim PrimaPartizione As Boolean
		Dim MaskVal As Long
		Dim found As Boolean

		' BeginUpdate and EndUpdate suspend redrawing while the whole tree is rebuilt. Clear
		' discards every previous mark, so ImpostaEventiLed must run afterwards to restore them.
		trvwEvLed.BeginUpdate()
		trvwEvLed.Nodes.Clear()
		Nodo0 = trvwEvLed.Nodes.Add("EAU_CENTRALE", modMain.GetLocaleString(modMain.IDLingua, "str" & 1473)) ' centrale
		Nodo0.Collapse()
		' Each leaf's key becomes its Name, an event letter followed by Chr of a zero-based index.
		' NodeClick passes this Name to LetEventiUscita, so changing a letter changes the stored
		' event code.
		Nodo0.Nodes.Add("K" & Chr(0), modMain.GetLocaleString(modMain.IDLingua, "str" & 1453))
		Nodo0.Nodes.Add("L" & Chr(0), modMain.GetLocaleString(modMain.IDLingua, "str" & 1454))
		Nodo0.Nodes.Add("V" & Chr(0), modMain.GetLocaleString(modMain.IDLingua, "str" & 1610)) ' manomissione tastiere
		Nodo1 = Nodo0.Nodes.Add("EAU_PARTIZIONI_INSERITE_L", modMain.GetLocaleString(modMain.IDLingua, "str" & 1455)) ' partizioni inserite
		Nodo1.Collapse()
		If CentraleCorrente IsNot Nothing Then
			For Each Partizione In CentraleCorrente.Partizioni
				' PrimaPartizione makes each partition appear once, however many lines belong to
				' it.
				PrimaPartizione = False
				For Each Linea In CentraleCorrente.Linee
					If Linea.Definita Then
						' Linea.Partizione is a bit mask with bit Numero-1 for each partition. For
						' partition 3 the bit is 2^2 = 4, so a line with Partizione = 6 (bits 1
						' and 2) gives MaskVal 4 and the partition is listed.
						MaskVal = Linea.Partizione And CLng(2 ^ (Partizione.Numero - 1))
						' Not PrimaPartizione is -1 or 0, so this bitwise And with the Long mask
						' is non-zero only while the partition has not yet been added.
						If MaskVal And Not PrimaPartizione Then
							Nodo1.Nodes.Add("W" & Chr(Partizione.Numero - 1), Partizione.IDChar & VB6.Format(Partizione.Numero, "00") & " - " & Trim(Partizione.Nome))
							PrimaPartizione = True
						End If
					End If
				Next Linea
			Next Partizione
		End If
		' The all-partitions entry uses index NMAX_PARTIZIONI_PROTOCOLLO instead of a partition
		' number. It is added even when no partition is listed.
		Nodo1.Nodes.Add("W" & Chr(NMAX_PARTIZIONI_PROTOCOLLO), modMain.GetLocaleString(modMain.IDLingua, "str" & 1974)) ' tutte le partizioni

		Nodo0.Nodes.Add("J" & Chr(0), modMain.GetLocaleString(modMain.IDLingua, "str" & 3523)) ' inserita totale
		Nodo0.Nodes.Add("M" & Chr(0), modMain.GetLocaleString(modMain.IDLingua, "str" & 1456)) ' allarme in corso
		Nodo0.Nodes.Add("N" & Chr(0), modMain.GetLocaleString(modMain.IDLingua, "str" & 1053) & " 24h") ' allarme 24h con inserimento disattivato
		Nodo0.Nodes.Add("P" & Chr(0), modMain.GetLocaleString(modMain.IDLingua, "str" & 1565)) ' mancata connessione KCSC
		Nodo0.Nodes.Add("O" & Chr(0), modMain.GetLocaleString(modMain.IDLingua, "str" & 1457)) ' guasto generale
		Nodo0.Nodes.Add("Q" & Chr(0), modMain.GetLocaleString(modMain.IDLingua, "str" & 1567)) ' guasto batteria tampone ausiliaria
		Nodo0.Nodes.Add("R" & Chr(0), modMain.GetLocaleString(modMain.IDLingua, "str" & 1568)) ' guasto batteria tampone principale
		Nodo0.Nodes.Add("S" & Chr(0), modMain.GetLocaleString(modMain.IDLingua, "str" & 1458)) ' guasto preavviso
		Nodo0.Nodes.Add("T" & Chr(0), modMain.GetLocaleString(modMain.IDLingua, "str" & 1459)) ' guasto comunicazione
		' Only one system output can be checked. NodeClick accepts a check under this node only
		' while the node itself is unchecked.
		Nodo2 = Nodo0.Nodes.Add("EAU_CENTRALE_USCITA_L", modMain.GetLocaleString(modMain.IDLingua, "str" & 1160)) ' uscite di sistema
		Nodo2.Collapse()
		If CentraleCorrente IsNot Nothing Then
			For Each Uscita In CentraleCorrente.Uscite
				' Outputs numbered above NMAX_USCITE are left out. This is the range in which
				' NodeClick looks up the LED outputs.
				If Uscita.Definita And Uscita.Numero <= NMAX_USCITE Then
					Nodo2.Nodes.Add("j" & Chr(Uscita.Numero - 1), Uscita.IDChar & VB6.Format(Uscita.Numero, "00") & " - " & Trim(Uscita.Nome))
				End If
			Next
		End If
		Nodo3 = trvwEvLed.Nodes.Add("EAU_LINEE", modMain.GetLocaleString(modMain.IDLingua, "str" & 1847)) ' linee
		Nodo3.Collapse()
		Nodo4 = Nodo3.Nodes.Add("EAU_LINEE_APERTE_L", modMain.GetLocaleString(modMain.IDLingua, "str" & 1606)) ' linee aperte
		Nodo4.Collapse()
		Nodo4.Nodes.Add("Z" & Chr(0), modMain.GetLocaleString(modMain.IDLingua, "str" & 3516)) ' nessuna linea aperta
		' Lines are fetched by the keys L01, L02, and so on, so they appear in numeric order.
		' Undefined lines are skipped.
		For n = 1 To NMAX_LINEE
			If CentraleCorrente IsNot Nothing Then
				Linea = CType(CentraleCorrente.Linee(("L" & VB6.Format(n, "00"))), CLinea)
			End If
			If Linea IsNot Nothing Then
				If Linea.Definita Then
					Nodo4.Nodes.Add("X" & Chr(Linea.Numero - 1), Linea.IDChar & VB6.Format(Linea.Numero, "00") & " - " & Trim(Linea.Nome))
				End If
			End If
		Next n
		Nodo3.Nodes.Add("b" & Chr(0), modMain.GetLocaleString(modMain.IDLingua, "str" & 1460)) ' manomissione generale
		Nodo3.Nodes.Add("i" & Chr(0), modMain.GetLocaleString(modMain.IDLingua, "str" & 1461)) ' allarme di gruppo
		Nodo3.Nodes.Add("c" & Chr(0), modMain.GetLocaleString(modMain.IDLingua, "str" & 1462)) ' allarme incendio
		' Holds the same line list as above but under letter Y, so a line can be chosen separately
		' for this event and as an open line.
		Nodo5 = Nodo3.Nodes.Add("EAU_LINEE_MEM_ALLARME_L", modMain.GetLocaleString(modMain.IDLingua, "str" & 1453))
		Nodo5.Collapse()
		For n = 1 To NMAX_LINEE
			If CentraleCorrente IsNot Nothing Then
				Linea = CType(CentraleCorrente.Linee(("L" & VB6.Format(n, "00"))), CLinea)
			End If
			If Linea IsNot Nothing Then
				If Linea.Definita Then
					Nodo5.Nodes.Add("Y" & Chr(Linea.Numero - 1), Linea.IDChar & VB6.Format(Linea.Numero, "00") & " - " & Trim(Linea.Nome))
				End If
			End If
		Next n
		Nodo3.Nodes.Add("\" & Chr(0), modMain.GetLocaleString(modMain.IDLingua, "str" & 1463)) ' riparazione di linea
		Nodo3.Nodes.Add("d" & Chr(0), modMain.GetLocaleString(modMain.IDLingua, "str" & 1464)) ' condizionamento
		Nodo3.Nodes.Add("[" & Chr(0), modMain.GetLocaleString(modMain.IDLingua, "str" & 1465)) ' linea esclusa
		Nodo3.Nodes.Add("]" & Chr(0), modMain.GetLocaleString(modMain.IDLingua, "str" & 1564)) ' linea inibita
		Nodo3.Nodes.Add("^" & Chr(0), modMain.GetLocaleString(modMain.IDLingua, "str" & 1466)) ' allarme manomissione
		Nodo3.Nodes.Add("_" & Chr(0), modMain.GetLocaleString(modMain.IDLingua, "str" & 1496)) ' guasto linea
		Nodo3.Nodes.Add("`" & Chr(0), modMain.GetLocaleString(modMain.IDLingua, "str" & 1467)) ' linea in guasto
		Nodo3.Nodes.Add("a" & Chr(0), modMain.GetLocaleString(modMain.IDLingua, "str" & 1468)) ' doppio doppino
		Nodo3.Nodes.Add("g" & Chr(0), modMain.GetLocaleString(modMain.IDLingua, "str" & 1469)) ' antimascheramento
		Nodo3.Nodes.Add("h" & Chr(0), modMain.GetLocaleString(modMain.IDLingua, "str" & 1470)) ' tentativo manomissione
		Nodo3.Nodes.Add("f" & Chr(0), modMain.GetLocaleString(modMain.IDLingua, "str" & 1471)) ' taglio
		' The sensor events k and l appear only when at least one external module of Tipo 2, cast
		' to CModuloWL, reports HasSensor.
		found = False
		For Each Modulo As CModuloEsterno In CentraleCorrente.ModuliEsterni
			If Modulo.Tipo = 2 Then
				If CType(Modulo, CModuloWL).HasSensor Then
					found = True
					Exit For
				End If
			End If
		Next
		If found Then
			Nodo3.Nodes.Add("k" & Chr(0), modMain.GetLocaleString(modMain.IDLingua, "str" & 9155)) 'antimasking det
			Nodo3.Nodes.Add("l" & Chr(0), modMain.GetLocaleString(modMain.IDLingua, "str" & 9156)) 'tamper det
		End If

		' A second scan of the same Tipo 2 modules, this time on HasOutput, decides whether the
		' top-level branch with events o, m and n is built.
		found = False
		For Each Modulo As CModuloEsterno In CentraleCorrente.ModuliEsterni
			If Modulo.Tipo = 2 Then
				If CType(Modulo, CModuloWL).HasOutput Then
					found = True
					Exit For
				End If
			End If
		Next
		If found Then
			Dim Nodo6 As TreeNode = trvwEvLed.Nodes.Add("EAU_USCITE", modMain.GetLocaleString(modMain.IDLingua, "str" & 9157)) ' uscite
			Nodo6.Collapse()
			Nodo6.Nodes.Add("o" & Chr(0), modMain.GetLocaleString(modMain.IDLingua, "str" & 9160)) 'aux
			Nodo6.Nodes.Add("m" & Chr(0), modMain.GetLocaleString(modMain.IDLingua, "str" & 9182))
			Nodo6.Nodes.Add("n" & Chr(0), modMain.GetLocaleString(modMain.IDLingua, "str" & 9183))
		End If

		' Selecting the first root gives the control a SelectedNode, which the Space handler
		' passes to NodeClick.
		trvwEvLed.SelectedNode = trvwEvLed.Nodes(0)
		trvwEvLed.EndUpdate()

	End Sub

	''' <summary>
	''' Space clears NoNodeClick and calls the click handler on the selected node with a synthetic
	''' event, so the keyboard can toggle a leaf. Any other key sets NoNodeClick, which makes the
	''' click handler do nothing until KeyUp clears the flag.
	''' </summary>
	Private Sub trvwEvLed_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles trvwEvLed.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		Select Case KeyCode
			Case System.Windows.Forms.Keys.Space
				NoNodeClick = False
				trvwEvLed_NodeClick(trvwEvLed, New System.Windows.Forms.TreeNodeMouseClickEventArgs(trvwEvLed.SelectedNode, System.Windows.Forms.MouseButtons.None, 0, 0, 0))
			Case Else
				NoNodeClick = True
		End Select
	End Sub

	''' <summary>
	''' Releasing any key re-enables the click handling that KeyDown may have blocked.
	''' </summary>
	Private Sub trvwEvLed_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles trvwEvLed.KeyUp
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		NoNodeClick = False
	End Sub

	''' <summary>
	''' An unchecked leaf is checked and its event added to the LED output. A checked leaf is
	''' unchecked and its event removed, and its parent and grandparent are cleared only if no other
	''' stored event still sits below them. Root nodes are ignored through the Parent check.
	''' </summary>
	Private Sub trvwEvLed_NodeClick(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles trvwEvLed.NodeMouseClick

		' click su trvwEvLed

		Dim Nodo As TreeNode = eventArgs.Node
		Dim Nodo2 As TreeNode
		Dim Riparti As Boolean = False
		Dim Uscita As CUscita = Nothing
		Dim NodoPadreCondiviso As Boolean = False
		Dim NodoNonoPadreCondiviso As Boolean = False
		Dim m As Short

		If CentraleCorrente IsNot Nothing Then
			Try
				' The LED output number is NMAX_USCITE + keypad number * 4 + LED number, so each
				' keypad owns four consecutive outputs; keypad 2 with LED 1 gives NMAX_USCITE + 9,
				' formatted as two digits after U. If the lookup throws, Uscita stays Nothing and
				' the tree still toggles without storing anything.
				Uscita = CType(CentraleCorrente.Uscite("U" & VB6.Format(NMAX_USCITE + (LclTastiera.Numero * 4) + NumeroLed, "00")), CUscita)
			Catch ex As Exception
				Uscita = Nothing
			End Try
		End If
		If Not NoNodeClick Then
			If Nodo IsNot Nothing Then
				If Nodo.Parent IsNot Nothing Then
					If Nodo.ImageIndex = -1 Then
						' Group nodes are never toggled; only leaf event nodes carry an event
						' code.
						If StrComp(Nodo.Name, "EAU_CENTRALE", VB.CompareMethod.Binary) <> 0 And StrComp(Nodo.Name, "EAU_LINEA", VB.CompareMethod.Binary) <> 0 And StrComp(Nodo.Name, "EAU_PARTIZIONI_INSERITE_L", VB.CompareMethod.Binary) <> 0 And StrComp(Nodo.Name, "EAU_CENTRALE_USCITA_L", VB.CompareMethod.Binary) <> 0 And StrComp(Nodo.Name, "EAU_LINEE_APERTE_L", VB.CompareMethod.Binary) <> 0 And StrComp(Nodo.Name, "EAU_LINEE_MEM_ALLARME_L", VB.CompareMethod.Binary) <> 0 Then
							If Nodo.Parent IsNot Nothing Then
								If Nodo.Parent.Name = "EAU_CENTRALE_USCITA_L" Then
									' A checked parent means another system output is already
									' chosen, so the click is ignored and nothing is stored.
									If Nodo.Parent.ImageIndex = -1 Then
										Nodo.ImageIndex = 1
										Nodo.Parent.ImageIndex = 1
										If Nodo.Parent.Parent IsNot Nothing Then
											Nodo.Parent.Parent.ImageIndex = 1
										End If
										If Uscita IsNot Nothing Then
											Uscita.LetEventiUscita(Nodo.Name, True, 0)
										End If
									End If
								Else
									Nodo.ImageIndex = 1
									If Nodo.Parent IsNot Nothing Then
										Nodo.Parent.ImageIndex = 1
									End If
									If Nodo.Parent.Parent IsNot Nothing Then
										Nodo.Parent.Parent.ImageIndex = 1
									End If
									If Uscita IsNot Nothing Then
										Uscita.LetEventiUscita(Nodo.Name, True, 0)
									End If
								End If
							End If
						End If
					Else
						If StrComp(Nodo.Name, "EAU_CENTRALE", VB.CompareMethod.Binary) <> 0 And StrComp(Nodo.Name, "EAU_LINEA", VB.CompareMethod.Binary) <> 0 And StrComp(Nodo.Name, "EAU_PARTIZIONI_INSERITE_L", VB.CompareMethod.Binary) <> 0 And StrComp(Nodo.Name, "EAU_CENTRALE_USCITA_L", VB.CompareMethod.Binary) <> 0 And StrComp(Nodo.Name, "EAU_LINEE_APERTE_L", VB.CompareMethod.Binary) <> 0 And StrComp(Nodo.Name, "EAU_LINEE_MEM_ALLARME_L", VB.CompareMethod.Binary) <> 0 Then
							Nodo.ImageIndex = -1
							If Uscita IsNot Nothing Then
								Uscita.LetEventiUscita(Nodo.Name, False, 0)
								' Uscita(0) holds the number of events still stored after the
								' removal. Each one is found in the tree by its code to see
								' whether it shares the clicked leaf's parent or grandparent.
								If Uscita(0) > 0 Then
									For m = 0 To Uscita(0) - 1
										Nodo2 = FindNode(trvwEvLed.Nodes, Uscita.GetEventiUscita(m), True)
										If Nodo2 IsNot Nothing Then
											' Ancestors are compared by Text, so two group nodes
											' with the same caption count as one branch. The four
											' checks cover remaining events one or two levels
											' below those ancestors: a line still checked under
											' EAU_LINEE_APERTE_L keeps EAU_LINEE marked when a
											' leaf directly under EAU_LINEE is unchecked.
											If Nodo2.Parent.Text = Nodo.Parent.Text Then
												NodoPadreCondiviso = True
											End If
											If Nodo.Parent.Parent IsNot Nothing And Nodo2.Parent.Parent IsNot Nothing Then
												If Nodo.Parent.Parent.Text = Nodo2.Parent.Parent.Text Then
													NodoNonoPadreCondiviso = True
												End If
											End If
											If Nodo2.Parent.Parent IsNot Nothing Then
												If Nodo.Parent.Text = Nodo2.Parent.Parent.Text Then
													NodoPadreCondiviso = True
												End If
											End If
											If Nodo.Parent.Parent IsNot Nothing Then
												If Nodo.Parent.Parent.Text = Nodo2.Parent.Text Then
													NodoNonoPadreCondiviso = True
												End If
											End If
										End If
										Nodo2 = Nothing
									Next m
								End If
							End If
							' Ancestors still needed by another stored event keep their mark.
							If Not NodoPadreCondiviso And Nodo.Parent IsNot Nothing Then Nodo.Parent.ImageIndex = -1
							If Not NodoNonoPadreCondiviso And Nodo.Parent.Parent IsNot Nothing Then Nodo.Parent.Parent.ImageIndex = -1
						End If
					End If
					NodoClick = False
				End If
				' Copying ImageIndex to SelectedImageIndex keeps the check image from changing
				' when the node is selected.
				Nodo.SelectedImageIndex = Nodo.ImageIndex
				If Nodo.Parent IsNot Nothing Then
					Nodo.Parent.SelectedImageIndex = Nodo.Parent.ImageIndex
					If Nodo.Parent.Parent IsNot Nothing Then
						Nodo.Parent.Parent.SelectedImageIndex = Nodo.Parent.Parent.ImageIndex
					End If
				End If
			End If
		End If

	End Sub

	''' <summary>
	''' Restores the marks for events already stored on the current LED output once
	''' InitTreeEventiLed has rebuilt the tree. It sets marks but never clears them.
	''' </summary>
	Private Sub ImpostaEventiLed()
		' propaga check nodo iniziale verso i rami inferiori
		Dim k As Short
		Dim Uscita As CUscita = Nothing
		Dim Nodo As TreeNode

		If CentraleCorrente IsNot Nothing Then
			' Uses the same output key formula as trvwEvLed_NodeClick.
			Uscita = CType(CentraleCorrente.Uscite("U" & VB6.Format(NMAX_USCITE + (LclTastiera.Numero * 4) + NumeroLed, "00")), CUscita)
		End If
		If Uscita IsNot Nothing Then
			If Uscita(0) > 0 Then
				' Events are read by zero-based index up to the count held in Uscita(0). Codes
				' with no matching node are skipped.
				For k = 0 To Uscita(0) - 1
					Nodo = FindNode(trvwEvLed.Nodes, Uscita.GetEventiUscita(k), True)
					If Nodo IsNot Nothing Then
						Nodo.ImageIndex = 1
						' Parent is used without a check. Each code stored through NodeClick comes
						' from a node that has a parent.
						Nodo.Parent.ImageIndex = 1
						Nodo.Parent.SelectedImageIndex = 1
						If Not Nodo.Parent.Parent Is Nothing Then Nodo.Parent.Parent.ImageIndex = 1 : Nodo.Parent.Parent.SelectedImageIndex = 1
						Nodo = Nothing
					End If
				Next k
			End If
		End If

	End Sub

	''' <summary>
	''' Fills the grid chosen by Index (0 to 3, the bounds of MyGrid) with the names and numbers
	''' whose connection has the current channel LclCanale flagged.
	''' </summary>
	Private Sub ImpostaNumeriAssociati(ByVal Index As Byte)
		' setup griglia numeri associati 
		Dim i As Byte
		Dim c As Byte
		Dim Numero As Byte
		Dim bitmask As Byte
		Dim Connessione As CConnessione
		Dim MyGrid() As System.Windows.Forms.DataGridView = {_tabNumeri0, _TabNumeri1, _TabNumeri2, _TabNumeri3}
		Dim tabnumeri As System.Windows.Forms.DataGridView

		tabnumeri = MyGrid(Index)

		tabnumeri.Rows.Clear()
		' The grid is rebuilt from scratch on every call, with two columns and NMAX_CONN empty
		' rows headed 01, 02 and so on, so every slot exists before filling.
		tabnumeri.ColumnCount = 2
		DataGridView_NotSortable(tabnumeri)
		tabnumeri.Columns(0).HeaderCell.Value = modMain.GetLocaleString(modMain.IDLingua, "str" & 1778) ' nominativo
		tabnumeri.Columns(1).HeaderCell.Value = modMain.GetLocaleString(modMain.IDLingua, "str" & 1779) ' numero
		tabnumeri.RowHeadersWidth = TwipsToPixelsX(800)

		' Grid 0 gets narrower columns than grids 1 to 3. Widths are given in twips and converted
		' to pixels.
		Select Case Index
			Case 0
				tabnumeri.Columns(0).Width = TwipsToPixelsX(1370)
				tabnumeri.Columns(1).Width = TwipsToPixelsX(1370)
			Case Else
				tabnumeri.Columns(0).Width = TwipsToPixelsX(1600)
				tabnumeri.Columns(1).Width = TwipsToPixelsX(1600)
		End Select
		For i = 1 To NMAX_CONN
			tabnumeri.Rows.Add(New Object() {"", ""})
			tabnumeri.Rows.Item(i - 1).HeaderCell.Value = VB6.Format(i, "00")
		Next i

		' Numero is the next row to fill. Matching connections are therefore packed from the top
		' in collection order, not placed by their own position.
		Numero = 1
		If CentraleCorrente IsNot Nothing Then
			' Only the DEFENDER family fills the grid. For other families the rows stay empty.
			Select Case fmainform.FamigliaCentrale
				Case Pelromex.Utils.PanelFamily.DEFENDER
					For Each Connessione In CentraleCorrente.Connessioni(LclCanale.ModuloEsterno)
						If Connessione.Area = LclCanale.Area And Connessione.ModuloEsterno = LclCanale.ModuloEsterno Then
							' Each connection holds channel flags in bytes indexed from 1, eight
							' channels per byte. Channel 10 gives c = 9 \ 8 + 1 = 2 and bit 9 Mod
							' 8 = 1, so the test is whether the value 2 is set in Connessione(2).
							c = (LclCanale.Numero - 1) \ 8 + 1
							bitmask = (LclCanale.Numero - 1) Mod 8
							If (Connessione(c) And 2 ^ bitmask) = 2 ^ bitmask Then
								' Chr(0) padding in the phone number is turned into spaces and
								' then trimmed away.
								tabnumeri.Rows(Numero - 1).Cells(1).Value = Trim(Replace(Connessione.NumeroTelefonico, Chr(0), " "))
								tabnumeri.Rows(Numero - 1).Cells(0).Value = Trim(Connessione.Nome)
								Numero += 1
							End If
						End If
					Next Connessione
			End Select
		End If

	End Sub

End Class
