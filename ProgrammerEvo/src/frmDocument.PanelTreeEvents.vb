' Handles the drag-and-drop, keyboard, mouse and selection events of the form's panel tree view,
' and closes the panel the form shows. Node names carry the meaning: the first character gives the
' element kind, the second character "A" or "Y" marks a container node, and trailing digits often
' give an area number. ItemDrag stores the dragged tree node in lclSource. DragOver stores the
' node under the pointer in lclTarget and allows or refuses the move, and DragDrop then acts on
' lclTarget. Selection keeps NodoCorrente and the status bar in step, and most changes end by
' calling InitListaSottoNodi.
Imports Pelromex.Utils

Partial Friend Class frmDocument
	Inherits System.Windows.Forms.Form
	''' <summary>
	''' Set on every node mouse click and holds True only when the right button was used.
	''' </summary>
	Private RtTvwMClick As Boolean
	''' <summary>
	''' DragOver sets this to the node under the pointer, and DragDrop applies the drop to it.
	''' </summary>
	Private lclTarget As System.Windows.Forms.TreeNode

	''' <summary>
	''' A tree node dragged inside the tree (lclSource) is moved with SpostaElemento. Otherwise the
	''' external ItemCorr is assigned according to the first letter of the target node. The Exit Sub
	''' paths skip the final InitListaSottoNodi refresh.
	''' </summary>
	Private Sub trvwCentrale_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles trvwCentrale.DragDrop
		If Not mInitialized Then Exit Sub
		Dim nome As String
		Dim DescArea As STRDescArea
		Dim Area As Short
		Dim NumIn As Short
		Dim NumPart As Long
		Dim Item As System.Windows.Forms.ToolStripItem
		Dim MPE As CModuloEsterno

		Dim DropNode As System.Windows.Forms.TreeView
        Dim MV As CModuloVirtuale = Nothing

        DropNode = CType(sender, System.Windows.Forms.TreeView)

		ExtractDragDropDataToLocalObjects(e)
		If lclTarget Is Nothing Then Exit Sub
		If lclSource IsNot Nothing Then
			' A True result ends the handler without the refresh, and a False result falls through
			' to InitListaSottoNodi.
			If SpostaElemento(DropNode, (lclSource.Name), (lclTarget.Name)) Then Exit Sub
		ElseIf Not ItemCorr Is Nothing Then
			Select Case Strings.Left(lclTarget.Name, 1)
				Case "Y" 'drop x aree
					If CentraleCorrente IsNot Nothing Then LclArea = CentraleCorrente.Aree(ItemCorr.Name)
					If LclArea IsNot Nothing Then
						LclArea.Definita = True
						' Defining an area also activates the user whose key is "XM" plus the area
						' number, so area 3 activates "XM3".
						LclUtente = CentraleCorrente.Utenti("XM" & Format(LclArea.Numero, "0"))
						LclUtente.Attivo = True
                        LclArea.AggiungiNodo(trvwCentrale, lclTarget, OperatoreCorrente.Livello, OperatoreCorrente.Opzioni)
                    End If
				Case "P" 'doppio clik su partizioni
					If Mid(lclTarget.Name, 2, 1) = "A" Then
						' The last two characters of the container name give the area, so a name
						' ending "05" sets area 5.
						LclPartizione.Area = CShort(Strings.Right(lclTarget.Name, 2))
						LclPartizione.Assegnata = True
                        LclPartizione.AggiungiNodo(trvwCentrale, lclTarget, CPartizione.Relationship.Child)
                    Else
						If Not (Mid(lclTarget.Name, 2, 1) = "A") Then
							' The input number comes from the last two characters of the node
							' text, not from its name.
							NumIn = Strings.Right(lclTarget.Text, 2)
							' Only applies when the line already belongs to the area in the parent
							' node's last two characters.
							If LclLinea.Area = CShort(Strings.Right(lclTarget.Parent.Name, 2)) Then
								' Each input maps to one bit: input 3 gives 2^2 = 4.
								NumPart = 2 ^ (NumIn - 1)
								If Strings.Left(ItemCorr.Name, 1) = "A" Then
									Area = Mid(ItemCorr.Name, 2, 4)
                                    LclArea.PartAreaCom = (LclArea.PartAreaCom Or NumPart)
                                    ' The child key is "A", a two-digit input and a four-digit
                                    ' area, so input 3 and area 12 give "A030012".
                                    nome = "A" & Format(NumIn, "00") & Format(Area, "0000")
                                    lclTarget.Nodes.Add(nome, ItemCorr.Text, 26)
                                End If
                                ' The bit test keeps a second drop of the same input from adding
                                ' the partition bit and the node again.
                                If (LclLinea.Partizione And NumPart) = 0 Then
                                    LclLinea.Partizione = LclLinea.Partizione Or NumPart
                                    LclLinea.Assegnata = True
                                    LclLinea.AggiungiNodo(trvwCentrale, lclTarget)
                                End If
                            End If
                        End If
                    End If

                Case "L" 'doppio clik su linee
                    If Mid(lclTarget.Name, 2, 1) = "A" Then
                        LclLinea.Assegnata = True
                        LclLinea.Area = Strings.Right(lclTarget.Name, 2)
                        LclLinea.AggiungiNodo(trvwCentrale, lclTarget)
                    End If
                Case "O" 'drop su uscite
                    If Mid(lclTarget.Name, 2, 1) = "A" Then
                        LclUscita.Area = CShort(Strings.Right(lclTarget.Name, 2))
                        LclUscita.Assegnata = True
                        LclUscita.AggiungiNodo(trvwCentrale, lclTarget)
                    End If
                Case "U" 'drop su x uscite
                    If Mid(lclTarget.Name, 2, 1) = "Y" Then
						' A "UY" container target gets area 255 instead of a number parsed from
						' the node name.
						LclUscita.Area = 255
                        LclUscita.Assegnata = True
                        LclUscita.AggiungiNodo(trvwCentrale, lclTarget)
                    End If

                Case "X" 'drop su utenti
                    If Mid(lclTarget.Name, 2, 1) = "A" Then
                        LclUtente.Area = CShort(Strings.Right(lclTarget.Name, 2))
                        ' The user code is the area digits, the two-digit user number and "0000",
                        ' so area 2 and user 7 give "2070000".
                        LclUtente.Codice = StringToBytesArray(LclUtente.Area & Format(LclUtente.Numero, "00") & "0000")
                        LclUtente.Attivo = True
                        LclUtente.AggiungiNodo(trvwCentrale, lclTarget)
                    Else
                        If Mid(lclTarget.Name, 2, 1) = "Y" Then
                            ' Only the "XTA" item is accepted on a "Y" user container, matching
                            ' the DragOver rule.
                            If ItemCorr.Name = "XTA" Then
                                LclUtente.Area = 255
                                LclUtente.Codice = StringToBytesArray("9999999")
                                LclUtente.Attivo = True
                                LclUtente.AggiungiNodo(trvwCentrale, lclTarget)
                            End If
                        End If
                    End If
                Case "G" 'doppio clik su gruppo
                    If Mid(lclTarget.Name, 2, 1) = "A" Then
                        LclAzione.Area = Strings.Right(lclTarget.Name, 2)
                        LclAzione.Definita = True
                        LclAzione.Tipo = 2
                        LclAzione.AggiungiNodo(trvwCentrale, lclTarget)
                    End If
                Case "N" 'inserimento canale audio
                    ' Audio channels exist only on DEFENDER panels. Exit Select still reaches the
                    ' refresh.
                    If fmainform.FamigliaCentrale <> PanelFamily.DEFENDER Then Exit Select
					If Mid(lclTarget.Name, 2, 1) = "A" Then
						' The area here comes from characters 3-4 of the name, not from the last
						' two.
						LclCanale.Area = CShort(Mid(lclTarget.Name, 3, 2))
						LclCanale.Presente = True
                        LclCanale.AggiungiNodo(trvwCentrale, lclTarget)
                    End If
                Case "R" 'doppio clik su connessioni
                    If fmainform.FamigliaCentrale <> PanelFamily.DEFENDER Then Exit Select
                    If Mid(lclTarget.Name, 2, 1) = "A" Then
                        ' The connection is accepted only when its ModuloEsterno equals the last
                        ' character of the target name. Otherwise the handler exits without adding
                        ' a node or refreshing.
                        If LclConnessione.ModuloEsterno = Strings.Right(lclTarget.Name, 1) Then
                            LclConnessione.Area = Mid(lclTarget.Name, 3, 2)
                        Else
                            Exit Sub
                        End If
                    Else
                        ' lo tolgo dall'area dove per sbaglio lo avevo messo
                        LclConnessione.Area = 0
                        Exit Sub
                    End If
                    LclConnessione.AggiungiNodo(trvwCentrale, lclTarget)
                Case "s", "u", "t", "k" 'drop dispositivi WL
                    If Mid(lclTarget.Name, 2, 1) = "A" Then
                        ' No module means exit without refresh. A module whose Tipo is not 2
                        ' leaves the Select and still refreshes, so the DirectCast runs only for
                        ' Tipo 2.
                        MPE = CentraleCorrente.GetMPE(lclWLDevice.Modulo)
                        If IsNothing(MPE) Then Exit Sub
                        If MPE.Tipo <> 2 Then Exit Select
                        DirectCast(MPE, CModuloWL).AddDevice(lclWLDevice)
                        If lclWLDevice.Definito Then
                            lclWLDevice.SetDefault() 'default per default
                            lclWLDevice.AggiungiNodo(trvwCentrale, lclTarget)
                            ' Family 0 devices refresh their associated line node, and family 1
                            ' devices refresh their associated output node.
                            Select Case lclWLDevice.Famiglia
                                Case 0
                                    AggiornaNodoLinea(lclWLDevice.LineaAssociata)
                                Case 1
                                    AggiornaNodoUscita(lclWLDevice.UscitaAssociata)
                            End Select
                        End If
                    End If
            End Select
        End If
        InitListaSottoNodi()
    End Sub

	''' <summary>
	''' Picks the name of what is dragged (a tree node or ItemCorr) and finds the node under the
	''' pointer. It then sets Move or None from the name-prefix pairs below. When no node is under
	''' the pointer, e.Effect is left as it was.
	''' </summary>
	Private Sub trvwCentrale_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles trvwCentrale.DragOver

		Dim point As System.Drawing.Point
		Dim X, Y As Integer
		Dim CanDrop As Boolean
		Dim str As String
		If Not mInitialized Then Exit Sub
		ExtractDragDropDataToLocalObjects(e)
		If lclSource Is Nothing Then
			If ItemCorr Is Nothing Then
				Exit Sub
			End If
			str = ItemCorr.Name
		Else
			str = lclSource.Name
		End If

		' DragEventArgs gives screen coordinates, and GetNodeAt needs client coordinates of the
		' tree.
		point = CType(sender, System.Windows.Forms.TreeView).PointToClient(New System.Drawing.Point(e.X, e.Y))

		X = point.X
		Y = point.Y
		CanDrop = False
		lclTarget = trvwCentrale.GetNodeAt(X, Y)
		If lclTarget IsNot Nothing Then
			' Expanding the hovered node exposes its children as drop targets while the drag
			' continues.
			lclTarget.Expand()
			Select Case Strings.Left(str, 1)
				Case "A" 'area
					If Strings.Left(lclTarget.Name, 1) = "Y" Then
                        CanDrop = True
                    ElseIf (Strings.Left(lclTarget.Name, 1) = "P" And Mid(lclTarget.Name, 2, 1) <> "A") Then
						' An area item may go onto a partition only when its characters 2-3 equal
						' characters 3-4 of the partition's parent, for example "A05…" under a
						' parent "xx05…".
						If Mid(str, 2, 2) = Mid(lclTarget.Parent.Name, 3, 2) Then
							CanDrop = True
						End If
					End If
				Case "L" 'Linea
					If Strings.Left(lclTarget.Name, 2) = "LA" Then CanDrop = True
					If Strings.Left(lclTarget.Name, 1) = "P" Then
						If Not (Mid(lclTarget.Name, 2, 1) = "A") Then CanDrop = True
					End If
				Case "P" 'Partizioni
					If Strings.Left(lclTarget.Name, 2) = "PA" Then CanDrop = True
				Case "U" 'Uscite
					If Strings.Left(lclTarget.Name, 2) = "OA" Then CanDrop = True
					If Strings.Left(lclTarget.Name, 2) = "UY" Then CanDrop = True
				Case "X" 'Utenti
					If Strings.Left(lclTarget.Name, 2) = "XA" Then
						' Users "XTA" and "XTI" and every "XM" user are refused by area
						' containers, and only "XTA" is allowed on the "XY" container.
						If str <> "XTA" And str <> "XTI" And Strings.Left(str, 2) <> "XM" Then CanDrop = True
					Else
						If Strings.Left(lclTarget.Name, 2) = "XY" Then
							If str = "XTA" Then CanDrop = True
						End If
					End If
				Case "Z" 'gruppi
					If Strings.Left(lclTarget.Name, 2) = "GA" Then
						' The group item's second character must equal the target's last
						' character, so "Z2…" may go onto a "GA…2" node.
						If Strings.Left(str, 2) = "Z" & Strings.Right(lclTarget.Name, 1) Then CanDrop = True
					End If
				Case "N" 'canali audio
					If Strings.Left(lclTarget.Name, 2) = "NA" Then CanDrop = True
				Case "R" 'connessioni
                    If Strings.Left(lclTarget.Name, 2) = "RA" Then
                        CanDrop = True
                    Else
                        If Strings.Left(lclTarget.Name, 2) = "RY" Then
                            CanDrop = True
                        Else
                            CanDrop = False
                        End If
                    End If
                Case "s", "u", "t", "k"
                    ' A wireless device needs a target named with its own letter plus "A" that
                    ' ends in the same two characters, so "s…07" fits "sA…07".
                    If Strings.Left(lclTarget.Name, 2) = Strings.Left(str, 1) & "A" And Strings.Right(lclTarget.Name, 2) = Strings.Right(str, 2) Then
                        CanDrop = True
                    Else
                    End If
                Case Else
            End Select
            If CanDrop Then
                e.Effect = System.Windows.Forms.DragDropEffects.Move
            Else
                e.Effect = System.Windows.Forms.DragDropEffects.None
            End If
        End If

	End Sub

	''' <summary>
	''' Starts a Move drag only for non-container partition, output, audio and connection nodes, for
	''' non-container line nodes except one, and for area nodes under an "LA" parent. lclSource is
	''' set before DoDragDrop, which blocks until the drop or cancel finishes.
	''' </summary>
	Private Sub trvwCentrale_ItemDrag(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemDragEventArgs) Handles trvwCentrale.ItemDrag
		Dim sourcenode As System.Windows.Forms.TreeNode
		sourcenode = e.Item
        If sourcenode IsNot Nothing Then
            Select Case Strings.Left(sourcenode.Name, 1)
                Case "P", "U", "N", "R" 'Partizioni-Uscite- canale
                    If Not (Mid(sourcenode.Name, 2, 1) = "A" Or Mid(sourcenode.Name, 2, 1) = "Y") Then
                        lclSource = sourcenode
                        Call trvwCentrale.DoDragDrop(sourcenode, System.Windows.Forms.DragDropEffects.Move)
                    End If
                Case "L" 'Linee
                    If Not (Mid(sourcenode.Name, 2, 1) = "A" Or Mid(sourcenode.Name, 2, 1) = "Y") Then
                        ' The two-character suffix is compared with NMAX_LINEE + 1 after VB
                        ' converts it to a number, so that one line node cannot be dragged.
                        If (Strings.Right(sourcenode.Name, 2) <> Costanti.NMAX_LINEE + 1) Then
                            lclSource = sourcenode
                            Call trvwCentrale.DoDragDrop(sourcenode, System.Windows.Forms.DragDropEffects.Move)
                        End If
                    End If
                Case Else
                    If Strings.Left(sourcenode.Name, 1) = "A" Then 'Aree
                        If Strings.Left(sourcenode.Parent.Name, 2) = "LA" Then
                            lclSource = sourcenode
                            Call trvwCentrale.DoDragDrop(sourcenode, System.Windows.Forms.DragDropEffects.Move)
                        End If
                    End If
            End Select
        End If
    End Sub

	''' <summary>
	''' ImpostaAddDelete reports whether adding and deleting are allowed and which child tag to add.
	''' Insert (45) adds and Delete (46) removes. The other flag is cleared so that the final
	''' refresh runs only when the pressed key's action was permitted.
	''' </summary>
	Private Sub trvwCentrale_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles trvwCentrale.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		Dim CanAdd As Boolean
		Dim CanDelete As Boolean
		Dim ChildTag As Short
		ImpostaAddDelete(trvwCentrale, CanAdd, CanDelete, ChildTag)
		Select Case KeyCode
			Case 45	 'Ins
				If CanAdd Then
					AggiungiElemento(trvwCentrale, ChildTag)
				End If
				CanDelete = False
			Case 46	 'Canc
				If CanDelete Then
					EliminaElemento()
				End If
				CanAdd = False
			Case Else
				CanAdd = False
				CanDelete = False
		End Select

		If CanAdd Or CanDelete Then
			InitListaSottoNodi()
		End If
	End Sub
	''' <summary>
	''' A right click selects the clicked node first, so the popup menu built by ImpostaPopUpMenu
	''' applies to that node and not to the previous selection.
	''' </summary>
	Private Sub trvwCentrale_NodeClick(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles trvwCentrale.NodeMouseClick
        RtTvwMClick = eventArgs.Button = System.Windows.Forms.MouseButtons.Right
        If RtTvwMClick Then
            CType(eventSender, System.Windows.Forms.TreeView).SelectedNode = eventArgs.Node
            ImpostaPopUpMenu(eventArgs.Node, trvwCentrale, True)
        End If
    End Sub
	Private Sub trvwCentrale_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles trvwCentrale.AfterSelect
		SetCurrentTreeNode(e.Node)
	End Sub
	''' <summary>
	''' Stores the node as NodoCorrente and copies its image into SelectedImageIndex so selection
	''' does not change the icon, then refreshes the sub-node list. It then reloads CentraleCorrente
	''' by frmKey and shows its description in the first status bar item.
	''' </summary>
	Private Sub SetCurrentTreeNode(ByVal node As System.Windows.Forms.TreeNode)
		NodoCorrente = node
		If NodoCorrente IsNot Nothing Then
			NodoCorrente.SelectedImageIndex = NodoCorrente.ImageIndex
			InitListaSottoNodi()
		End If
		CentraleCorrente = ElencoCentrali.GetCentrale(frmKey)
        With DirectCast(fmainform.sbStatusBar.Items(0), ToolStripStatusLabel)
            .Text = CentraleCorrente.Descrizione
            If CentraleCorrente IsNot Nothing Then
                If CentraleCorrente.Connessa Then
                    .Image = Nothing
                Else
                    .Image = Nothing
                End If
            End If
        End With
	End Sub
	''' <summary>
	''' Removes this form's panel from ElencoCentrali by its Numero and unregisters the form from
	''' frmChildren by frmKey. It then clears the status bar text and image, lets the main form
	''' reset its menus, and drops both panel references.
	''' </summary>
	Private Sub ChiudiImpianto()
		Dim i As Short
		Dim Centrale As CCentrale = ElencoCentrali.GetCentrale(frmKey)
		ElencoCentrali.Elimina(Centrale.Numero)
		fmainform.frmChildren.Remove(frmKey)
		fmainform.sbStatusBar.Items(0).Text = ""
		fmainform.sbStatusBar.Items(0).Image = Nothing
		fmainform.AbilitaMenu()
		Centrale = Nothing
		CentraleCorrente = Nothing
	End Sub


End Class
