' Rebuilds the hardware tree for the current panel and handles clicks and keys on the two
' channel-event trees. InitTreeHardWare replaces every node in trvwHardWare. It then tries to
' restore the old expansion and the old selection, and keeps mMainTreeInitInProgress True while it
' works. On DEFENDER panels, trvwEvCanale_NodeClick switches events on or off in LclCanale. It
' uses ImageIndex 1 for "on" and -1 for "off", and keeps the group and "all" nodes in step with
' their members. The key handlers share NoNodeClick with the click handler, so Space works as a
' click and other keys hold clicks back. trvwEvCanaleAD_NodeClick highlights the chosen node and
' copies its channel number into txtCanale(9).
Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic.Compatibility
Imports CE64Repository
Imports CE64TDriver
Imports Pelromex.Utils
Partial Friend Class frmDocument
	Inherits System.Windows.Forms.Form
	
	Dim NodoClick As Boolean
	''' <summary>
	''' While True, trvwEvCanale_NodeClick skips all toggling for DEFENDER panels. KeyDown sets it
	''' for any key except Space, and KeyUp always clears it.
	''' </summary>
	Dim NoNodeClick As Boolean
	''' <summary>
	''' Set by the AD tree click to the last three digits of the node's Name plus one. For example,
	''' a name ending "007" gives 8.
	''' </summary>
	Dim EvCanaleCorr As Short
	
	''' <summary>
	''' Fills trvwHardWare from CentraleCorrente only when OperatoreCorrente.Livello is 0; any other
	''' level leaves the tree empty. object_to_select is a node key that FindNode searches for
	''' through the whole tree.
	''' </summary>
	Public Sub InitTreeHardWare(Optional ByVal object_to_select As String = "")

        If OperatoreCorrente.Livello = 0 Then

            mMainTreeInitInProgress = True
            Dim nd As TreeNode
            Dim sKEY As String = ""
            ' Saves the key of the selected node so the same node can be selected again after the
            ' tree is rebuilt.
            nd = trvwHardWare.SelectedNode
            If Not nd Is Nothing Then
                sKEY = nd.Name
            End If

            Dim holdoldnodes As TreeNodeCollection
            ' Keeps the children of the old root before the tree is cleared. The old root node
            ' still holds its children after Clear, so RicostruisciAlbero can read them later. If
            ' the tree is empty, Nodes(0) throws, holdoldnodes stays Nothing and nothing is
            ' restored.
            Try
                holdoldnodes = trvwHardWare.Nodes(0).Nodes
            Catch ex As Exception
                holdoldnodes = Nothing
            End Try
            ' Stops repainting while the tree is cleared and refilled. It must be paired with the
            ' EndUpdate below.
            trvwHardWare.BeginUpdate()
            trvwHardWare.Nodes.Clear()

            SetupImages(lsvwDocument.View)

            ' AggiungiNodoHW must add at least one root node. The next line reads Nodes.Item(0)
            ' outside any Try, so an empty tree would throw there.
            CentraleCorrente.AggiungiNodoHW(frmKey, trvwHardWare)

            trvwHardWare.SelectedNode = trvwHardWare.Nodes.Item(0)

            ' Runs while the new root is the SelectedNode.
            Call InitListaSottoNodi()
            trvwHardWare.SelectedNode.Expand()

            ' The requested object is selected here. If a node was selected before the rebuild,
            ' the restore of sKEY further down replaces this selection.
            If object_to_select <> "" Then
                trvwHardWare.SelectedNode.Expand()
                Dim nd2 As TreeNode
                nd2 = FindNode(trvwHardWare.Nodes, object_to_select, True)
                If Not nd2 Is Nothing Then
                    trvwHardWare.SelectedNode = nd2
                End If
            End If

            trvwHardWare.EndUpdate()

            ' The restore runs after EndUpdate. It expands the new root, passes the old and new
            ' collections to RicostruisciAlbero, and then selects the old key again. Any exception
            ' is swallowed, so a failed restore still leaves the new tree in place.
            Try
                If Not holdoldnodes Is Nothing Then
                    trvwHardWare.Nodes(0).Expand()
                    RicostruisciAlbero(holdoldnodes, trvwHardWare.Nodes)
                End If
                ' If FindNode finds no node with the old key, SelectedNode becomes Nothing.
                If sKEY <> "" Then
                    trvwHardWare.SelectedNode = FindNode(trvwHardWare.Nodes, sKEY, True)
                End If
            Catch ex As Exception

            End Try

            holdoldnodes = Nothing

            mMainTreeInitInProgress = False

        Else

            ' At any other operator level, the tree is only emptied, with the same flag set around
            ' the work.
            mMainTreeInitInProgress = True

            trvwHardWare.BeginUpdate()
            trvwHardWare.Nodes.Clear()

            trvwHardWare.EndUpdate()

            mMainTreeInitInProgress = False
        End If


    End Sub
	
	
	''' <summary>
	''' Space passes the selected node to the click handler directly, with no mouse button and zero
	''' coordinates, so the keyboard toggles events the same way a click does. Any other key sets
	''' NoNodeClick until KeyUp.
	''' </summary>
	Private Sub trvwEvCanale_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles trvwEvCanale.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		Select Case KeyCode
			Case System.Windows.Forms.Keys.Space
				NoNodeClick = False
				If trvwEvCanale.SelectedNode IsNot Nothing Then trvwEvCanale_NodeClick(trvwEvCanale, New System.Windows.Forms.TreeNodeMouseClickEventArgs(trvwEvCanale.SelectedNode, Windows.Forms.MouseButtons.None, 0, 0, 0))
			Case Else
				NoNodeClick = True
		End Select
	End Sub
	
	''' <summary>
	''' Clears NoNodeClick on every key release, whatever the key.
	''' </summary>
	Private Sub trvwEvCanale_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles trvwEvCanale.KeyUp
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		NoNodeClick = False
	End Sub
	
	''' <summary>
	''' Only DEFENDER panels toggle anything, and only for nodes that have a parent; root nodes are
	''' ignored. ImageIndex -1 means the event is off and 1 means it is on. Whatever happens,
	''' SelectedImageIndex is synced at the end.
	''' </summary>
	Private Sub trvwEvCanale_NodeClick(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles trvwEvCanale.NodeMouseClick
		Dim Node As System.Windows.Forms.TreeNode = eventArgs.Node
		Dim I As Short
		Dim EvCorr As Short
		Dim LclLinea As CLinea = Nothing
		Dim LclPartizione As CPartizione = Nothing
		Dim nd As System.Windows.Forms.TreeNode
		Dim OK As Boolean
		
		
		Select Case fmainform.FamigliaCentrale
			Case PanelFamily.DEFENDER
				If NoNodeClick = False Then
					If Not (Node.Parent Is Nothing) Then

						' An off node is switched on in this branch; the Else branch switches an
						' on node off.
						If Node.ImageIndex = -1 Then

							' Any name not in this list of group and "all" names is an ordinary
							' event. It is switched on, its parent is marked, and it is stored in
							' the channel with LetEventiCanale(name, True, 0). Names in the list
							' are handled by the blocks below or not at all.
							If StrComp(Node.Name, "EV_ALLARME_LINEE_OFF") <> 0 And StrComp(Node.Name, "EV_ALLARME_LINEE_ON") <> 0 And StrComp(Node.Name, "EV_ALLARME_LINEE_ALL_OFF") <> 0 And StrComp(Node.Name, "EV_ALLARME_LINEE_ALL_ON") <> 0 And StrComp(Node.Name, "EV_TAMPER_SISTEMA_OFF") <> 0 And StrComp(Node.Name, "EV_TAMPER_SISTEMA_ON") <> 0 And StrComp(Node.Name, "EV_GUASTO_SISTEMA_OFF") <> 0 And StrComp(Node.Name, "EV_GUASTO_SISTEMA_ON") <> 0 And StrComp(Node.Name, "EV_WIRELESS_OFF") <> 0 And StrComp(Node.Name, "EV_WIRELESS_ON") <> 0 And StrComp(Node.Name, "EV_TAMPER_AREA_OFF") <> 0 And StrComp(Node.Name, "EV_TAMPER_AREA_ON") <> 0 And StrComp(Node.Name, "EV_ANOMALIE_COMBINATORE") <> 0 And StrComp(Node.Name, "EV_TIPO_ALLARME_ON") <> 0 And StrComp(Node.Name, "EV_TIPO_ALLARME_OFF") <> 0 And StrComp(Node.Name, "EV_INSERIMENTO_PARTIZIONI") <> 0 And StrComp(Node.Name, "EV_DISINSERIMENTO_PARTIZIONI") <> 0 And StrComp(Node.Name, "EV_INSERIMENTO_PARTIZIONI_ALL") <> 0 And StrComp(Node.Name, "EV_DISINSERIMENTO_PARTIZIONI_ALL") <> 0 Then

								Node.ImageIndex = 1
								If Not (Node.Parent Is Nothing) Then
									Node.Parent.ImageIndex = 1
								End If
								LclCanale.LetEventiCanale(Node.Name, True, 0)

							End If

							' The "all" node for this partition event switches on the node of
							' every assigned partition in the same Area as LclCanale. Partition
							' keys look like "P01", and their nodes are named Chr(252) &
							' Chr(index-1). For example, partition P03 maps to Chr(252) & Chr(2).
							' Only nodes that are still off are stored, so no event is added
							' twice.
							If StrComp(Node.Name, "EV_INSERIMENTO_PARTIZIONI_ALL") = 0 Then
								Node.ImageIndex = 1 ' attiva partizioni
								If Not (Node.Parent Is Nothing) Then
									Node.Parent.ImageIndex = 1
								End If

								For I = 1 To Costanti.NMAX_PARTIZIONI
									If CentraleCorrente IsNot Nothing Then LclPartizione = DirectCast(CentraleCorrente.Partizioni("P" & VB6.Format(I, "00")), CPartizione)
									If LclPartizione IsNot Nothing Then
										If LclPartizione.Assegnata Then
											If LclPartizione.Area = LclCanale.Area Then

												nd = FindNode(trvwEvCanale.Nodes, Chr(252) & Chr(I - 1), True)
												If nd.ImageIndex = -1 Then
													nd.ImageIndex = 1
													LclCanale.LetEventiCanale(nd.Name, True, 0)
												End If
											End If
										End If
									End If
								Next
							End If

							' Same as above for the other partition event, whose nodes use the
							' prefix Chr(251).
							If StrComp(Node.Name, "EV_DISINSERIMENTO_PARTIZIONI_ALL") = 0 Then
								Node.ImageIndex = 1 ' attiva partizioni
								If Not (Node.Parent Is Nothing) Then
									Node.Parent.ImageIndex = 1
								End If

								For I = 1 To Costanti.NMAX_PARTIZIONI
									If CentraleCorrente IsNot Nothing Then LclPartizione = DirectCast(CentraleCorrente.Partizioni("P" & VB6.Format(I, "00")), CPartizione)
									If LclPartizione IsNot Nothing Then
										If LclPartizione.Assegnata Then
											If LclPartizione.Area = LclCanale.Area Then

												nd = FindNode(trvwEvCanale.Nodes, Chr(251) & Chr(I - 1), True)
												If nd.ImageIndex = -1 Then
													nd.ImageIndex = 1
													LclCanale.LetEventiCanale(nd.Name, True, 0)
												End If
											End If
										End If
									End If
								Next
							End If

							' Same pattern for lines. Line keys look like "L01", and their nodes
							' are named Chr(2) & Chr(index-1). For example, L05 maps to Chr(2) &
							' Chr(4).
							If StrComp(Node.Name, "EV_ALLARME_LINEE_ALL_OFF") = 0 Then
								Node.ImageIndex = 1
								If Not (Node.Parent Is Nothing) Then
									Node.Parent.ImageIndex = 1
								End If

								For I = 1 To Costanti.NMAX_LINEE
									If CentraleCorrente IsNot Nothing Then LclLinea = DirectCast(CentraleCorrente.Linee("L" & VB6.Format(I, "00")), CLinea)
									If LclLinea IsNot Nothing Then
										If LclLinea.Assegnata Then
											If LclLinea.Area = LclCanale.Area Then

												nd = FindNode(trvwEvCanale.Nodes, Chr(2) & Chr(I - 1), True)
												If nd.ImageIndex = -1 Then
													nd.ImageIndex = 1
													LclCanale.LetEventiCanale(nd.Name, True, 0)
												End If
											End If
										End If
									End If
								Next
							End If

							' Same as the block above, but with the prefix Chr(3).
							If StrComp(Node.Name, "EV_ALLARME_LINEE_ALL_ON") = 0 Then
								Node.ImageIndex = 1
								If Not (Node.Parent Is Nothing) Then
									Node.Parent.ImageIndex = 1
								End If

								For I = 1 To Costanti.NMAX_LINEE
									If CentraleCorrente IsNot Nothing Then LclLinea = DirectCast(CentraleCorrente.Linee("L" & VB6.Format(I, "00")), CLinea)
									If LclLinea IsNot Nothing Then
										If LclLinea.Assegnata Then
											If LclLinea.Area = LclCanale.Area Then

												nd = FindNode(trvwEvCanale.Nodes, Chr(3) & Chr(I - 1), True)
												If nd.ImageIndex = -1 Then
													nd.ImageIndex = 1
													LclCanale.LetEventiCanale(nd.Name, True, 0)
												End If
											End If
										End If
									End If
								Next
							End If

							If Asc(Node.Name) = 2 Then
								OK = True

								For I = 1 To Costanti.NMAX_LINEE
									If CentraleCorrente IsNot Nothing Then LclLinea = DirectCast(CentraleCorrente.Linee("L" & VB6.Format(I, "00")), CLinea)
									If LclLinea IsNot Nothing Then
										If LclLinea.Assegnata Then
											If LclLinea.Area = LclCanale.Area Then

												nd = FindNode(trvwEvCanale.Nodes, Chr(2) & Chr(I - 1), True)
												If nd.ImageIndex = -1 Then
													OK = False
													Exit For

												End If
											End If
										End If
									End If
								Next

								If OK Then
									nd = FindNode(trvwEvCanale.Nodes, "EV_ALLARME_LINEE_ALL_OFF", True)
									nd.ImageIndex = 1
								End If

							ElseIf Asc(Node.Name) = 252 Then
								' Partition check for the Chr(252) group, which marks
								' EV_INSERIMENTO_PARTIZIONI_ALL.
								OK = True

								For I = 1 To Costanti.NMAX_PARTIZIONI

									If CentraleCorrente IsNot Nothing Then LclPartizione = DirectCast(CentraleCorrente.Partizioni("P" & VB6.Format(I, "00")), CPartizione)
									If LclPartizione IsNot Nothing Then
										If LclPartizione.Assegnata Then
											If LclPartizione.Area = LclCanale.Area Then

												nd = FindNode(trvwEvCanale.Nodes, Chr(252) & Chr(I - 1), True)
												If nd.ImageIndex = -1 Then
													OK = False
													Exit For

												End If
											End If
										End If
									End If
								Next

								If OK Then
									nd = FindNode(trvwEvCanale.Nodes, "EV_INSERIMENTO_PARTIZIONI_ALL", True)
									nd.ImageIndex = 1
								End If

							ElseIf Asc(Node.Name) = 3 Then
								' Line check for the Chr(3) group, which marks
								' EV_ALLARME_LINEE_ALL_ON.
								OK = True

								For I = 1 To Costanti.NMAX_LINEE
									If CentraleCorrente IsNot Nothing Then LclLinea = DirectCast(CentraleCorrente.Linee("L" & VB6.Format(I, "00")), CLinea)
									If LclLinea IsNot Nothing Then
										If LclLinea.Assegnata Then
											If LclLinea.Area = LclCanale.Area Then

												nd = FindNode(trvwEvCanale.Nodes, Chr(3) & Chr(I - 1), True)
												If nd.ImageIndex = -1 Then
													OK = False
													Exit For

												End If
											End If
										End If
									End If
								Next

								If OK Then
									nd = FindNode(trvwEvCanale.Nodes, "EV_ALLARME_LINEE_ALL_ON", True)
									nd.ImageIndex = 1
								End If

							ElseIf Asc(Node.Name) = 251 Then
								' Partition check for the Chr(251) group, which marks
								' EV_DISINSERIMENTO_PARTIZIONI_ALL.
								OK = True

								For I = 1 To Costanti.NMAX_PARTIZIONI

									If CentraleCorrente IsNot Nothing Then LclPartizione = DirectCast(CentraleCorrente.Partizioni("P" & VB6.Format(I, "00")), CPartizione)
									If LclPartizione IsNot Nothing Then
										If LclPartizione.Assegnata Then
											If LclPartizione.Area = LclCanale.Area Then

												nd = FindNode(trvwEvCanale.Nodes, Chr(251) & Chr(I - 1), True)
												If nd.ImageIndex = -1 Then
													OK = False
													Exit For

												End If
											End If
										End If
									End If
								Next

								If OK Then
									nd = FindNode(trvwEvCanale.Nodes, "EV_DISINSERIMENTO_PARTIZIONI_ALL", True)
									If nd IsNot Nothing Then nd.ImageIndex = 1
								End If
							End If

						Else

							' Switches off an ordinary event and removes it from the channel. It
							' then decides whether the parent group node stays marked.
							If StrComp(Node.Name, "EV_ALLARME_LINEE_OFF") <> 0 And StrComp(Node.Name, "EV_ALLARME_LINEE_ON") <> 0 And StrComp(Node.Name, "EV_ALLARME_LINEE_ALL_OFF") <> 0 And StrComp(Node.Name, "EV_ALLARME_LINEE_ALL_ON") <> 0 And StrComp(Node.Name, "EV_TAMPER_SISTEMA_OFF") <> 0 And StrComp(Node.Name, "EV_TAMPER_SISTEMA_ON") <> 0 And StrComp(Node.Name, "EV_GUASTO_SISTEMA_OFF") <> 0 And StrComp(Node.Name, "EV_GUASTO_SISTEMA_ON") <> 0 And StrComp(Node.Name, "EV_WIRELESS_OFF") <> 0 And StrComp(Node.Name, "EV_WIRELESS_ON") <> 0 And StrComp(Node.Name, "EV_TAMPER_AREA_OFF") <> 0 And StrComp(Node.Name, "EV_TAMPER_AREA_ON") <> 0 And StrComp(Node.Name, "EV_ANOMALIE_COMBINATORE") <> 0 And StrComp(Node.Name, "EV_TIPO_ALLARME_ON") <> 0 And StrComp(Node.Name, "EV_TIPO_ALLARME_OFF") <> 0 And StrComp(Node.Name, "EV_INSERIMENTO_PARTIZIONI") <> 0 And StrComp(Node.Name, "EV_DISINSERIMENTO_PARTIZIONI") <> 0 And StrComp(Node.Name, "EV_INSERIMENTO_PARTIZIONI_ALL") <> 0 And StrComp(Node.Name, "EV_DISINSERIMENTO_PARTIZIONI_ALL") <> 0 Then

								Node.ImageIndex = -1
								LclCanale.LetEventiCanale(Node.Name, False, 0)
								' LclCanale(0) is used here as the count of stored events, and
								' indexes 0 to count-1 are read with GetEventiCanale. If the count
								' is 0, OK stays False and the parent is cleared below.
								If LclCanale(0) > 0 Then
									EvCorr = LclCanale(0) - 1
									Try
										' If the parent's first child is an "all" node, that node
										' is cleared, because one of its members is now off. Any
										' exception here is ignored.
										Select Case Node.Parent.FirstNode.Name
											Case "EV_ALLARME_LINEE_ALL_OFF", "EV_ALLARME_LINEE_ALL_ON", "EV_INSERIMENTO_PARTIZIONI_ALL", "EV_DISINSERIMENTO_PARTIZIONI_ALL"
												Node.Parent.FirstNode.ImageIndex = -1
										End Select
									Catch
									End Try

									' The parent stays marked if any remaining stored event maps
									' to a node whose parent has the same Text as this node's
									' parent. The match is by Text, not by node identity.
									For I = 0 To EvCorr
										nd = FindNode(trvwEvCanale.Nodes, LclCanale.GetEventiCanale(I), True)
										If Not (nd Is Nothing) Then


											If nd.Parent.Text = Node.Parent.Text Then
												OK = True
											End If

										End If
									Next

								End If

								' OK starts False on each call and is set only by the loop above.
								' With no matching event left, the parent's mark is removed.
								If Not (OK) And Not (Node.Parent Is Nothing) Then Node.Parent.ImageIndex = -1

							End If

							' Switching off the "all" node clears the node itself and its parent.
							' It also switches off and removes every Chr(252) partition node that
							' is currently on for assigned partitions in the channel's Area.
							If StrComp(Node.Name, "EV_INSERIMENTO_PARTIZIONI_ALL") = 0 Then
								Node.ImageIndex = -1
								If Not (Node.Parent Is Nothing) Then
									Node.Parent.ImageIndex = -1
								End If

								For I = 1 To Costanti.NMAX_PARTIZIONI

									If CentraleCorrente IsNot Nothing Then LclPartizione = DirectCast(CentraleCorrente.Partizioni("P" & VB6.Format(I, "00")), CPartizione)
									If LclPartizione IsNot Nothing Then
										If LclPartizione.Assegnata Then
											If LclPartizione.Area = LclCanale.Area Then

												nd = FindNode(trvwEvCanale.Nodes, Chr(252) & Chr(I - 1), True)
												If nd.ImageIndex = 1 Then
													nd.ImageIndex = -1
													LclCanale.LetEventiCanale(nd.Name, False, 0)


												End If
											End If
										End If
									End If
								Next
							End If

							' Same as above for the Chr(251) partition nodes.
							If StrComp(Node.Name, "EV_DISINSERIMENTO_PARTIZIONI_ALL") = 0 Then
								Node.ImageIndex = -1
								If Not (Node.Parent Is Nothing) Then
									Node.Parent.ImageIndex = -1
								End If

								For I = 1 To Costanti.NMAX_PARTIZIONI

									If CentraleCorrente IsNot Nothing Then LclPartizione = DirectCast(CentraleCorrente.Partizioni("P" & VB6.Format(I, "00")), CPartizione)
									If LclPartizione IsNot Nothing Then
										If LclPartizione.Assegnata Then
											If LclPartizione.Area = LclCanale.Area Then

												nd = FindNode(trvwEvCanale.Nodes, Chr(251) & Chr(I - 1), True)
												If nd.ImageIndex = 1 Then
													nd.ImageIndex = -1
													LclCanale.LetEventiCanale(nd.Name, False, 0)


												End If
											End If
										End If
									End If
								Next
							End If

							' Same as above for the Chr(2) line nodes.
							If StrComp(Node.Name, "EV_ALLARME_LINEE_ALL_OFF") = 0 Then
								Node.ImageIndex = -1
								If Not (Node.Parent Is Nothing) Then
									Node.Parent.ImageIndex = -1
								End If

								For I = 1 To Costanti.NMAX_LINEE
									If CentraleCorrente IsNot Nothing Then LclLinea = DirectCast(CentraleCorrente.Linee("L" & VB6.Format(I, "00")), CLinea)
									If LclLinea IsNot Nothing Then
										If LclLinea.Assegnata Then
											If LclLinea.Area = LclCanale.Area Then

												nd = FindNode(trvwEvCanale.Nodes, Chr(2) & Chr(I - 1), True)
												If nd.ImageIndex = 1 Then
													nd.ImageIndex = -1
													LclCanale.LetEventiCanale(nd.Name, False, 0)
												End If
											End If
										End If
									End If
								Next
							End If

							' Same as above for the Chr(3) line nodes.
							If StrComp(Node.Name, "EV_ALLARME_LINEE_ALL_ON") = 0 Then
								Node.ImageIndex = -1
								If Not (Node.Parent Is Nothing) Then
									Node.Parent.ImageIndex = -1
								End If

								For I = 1 To Costanti.NMAX_LINEE
									If CentraleCorrente IsNot Nothing Then LclLinea = DirectCast(CentraleCorrente.Linee("L" & VB6.Format(I, "00")), CLinea)
									If LclLinea IsNot Nothing Then
										If LclLinea.Assegnata Then
											If LclLinea.Area = LclCanale.Area Then

												nd = FindNode(trvwEvCanale.Nodes, Chr(3) & Chr(I - 1), True)
												If nd.ImageIndex = 1 Then
													nd.ImageIndex = -1
													LclCanale.LetEventiCanale(nd.Name, False, 0)


												End If
											End If
										End If
									End If
								Next
							End If

						End If

						NodoClick = False
					End If
				End If
		
		End Select
		
		' Copies ImageIndex into SelectedImageIndex so a selected node shows its real on/off icon.
		' This also runs for other panel families and when NoNodeClick held the toggle back.
		Node.SelectedImageIndex = Node.ImageIndex
		If Not (Node.Parent Is Nothing) Then
			Node.Parent.SelectedImageIndex = Node.Parent.ImageIndex
		End If
		
	End Sub
	
	''' <summary>
	''' Clicking a child node highlights it in white on dark blue. The node stored in last is reset
	''' to black on a transparent background. Root nodes are ignored.
	''' </summary>
	Private Sub trvwEvCanaleAD_NodeClick(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles trvwEvCanaleAD.NodeMouseClick
		Dim Node As System.Windows.Forms.TreeNode = eventArgs.Node
		If Not (Node.Parent Is Nothing) Then
			
			If Not (last Is Nothing) Then
				last.BackColor = System.Drawing.Color.Transparent
				last.ForeColor = System.Drawing.Color.Black
			End If
			last = Node
			' Node.Name must end in three digits, or CShort throws. For example, a name ending
			' "012" sets EvCanaleCorr to 13.
			EvCanaleCorr = CShort(Microsoft.VisualBasic.Right(Node.Name, 3)) + 1
			Node.BackColor = System.Drawing.Color.DarkBlue
			Node.ForeColor = System.Drawing.Color.White
			
			' Takes the three characters before the last character of the text. For example, a
			' text ending "045)" gives Right 4 = "045)", then Left 3 = "045", which is 45.
			Dim NumCanale As Short = CShort(Microsoft.VisualBasic.Left(Microsoft.VisualBasic.Right(Node.Text, 4), 3))
			
			' A field with MaxLength 1 gets the number without padding. Otherwise the number is
			' padded to three digits, so 45 becomes "045".
			If txtCanale(9).MaxLength = 1 Then
				txtCanale(9).Text = VB6.Format(NumCanale, "0")
			Else
				txtCanale(9).Text = VB6.Format(NumCanale, "000")
			End If
			
		End If
	End Sub
End Class
