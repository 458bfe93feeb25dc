' Rebuilds the central-unit tree on this document form and turns list box events into keyboard and
' module settings. InitTreeCentrale saves the old selection and part of the old node layout,
' clears and refills trvwCentrale from CentraleCorrente, and then tries to restore both. The
' ListPart handlers rescan their checked items into bitmasks on LclTastiera for the supertasto
' chosen in lstSupertasto. Changing that choice reloads the action combos and the user check list.
' Aggiungi_MOD_OUT and Aggiungi_MOD_IN mark a module as present, add its node, then fill the
' matching grid and auto-associate its lines or outputs.
Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic.Compatibility
Imports ProgrammerEvo.modCE64

Partial Friend Class frmDocument
    Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Key of the central unit shown by this form. When CentraleCorrente is Nothing it is converted
	''' with CShort to look the unit up, so it must then hold numeric text or the conversion throws.
	''' </summary>
	Public frmKey As String

    ''' <summary>
    ''' Pin grids for input and output modules, filled by RiempigrdModulo in Aggiungi_MOD_IN and
    ''' Aggiungi_MOD_OUT.
    ''' </summary>
    Friend WithEvents grdModuloIN As CDataPinsView
    Friend WithEvents grdModuloOUT As CDataPinsView

    ''' <summary>
    ''' If object_to_select is given, that node is selected after the rebuild. If a node was already
    ''' selected before the rebuild, its name is searched again at the end and replaces this choice,
    ''' even when the search finds nothing.
    ''' </summary>
    Public Sub InitTreeCentrale(Optional ByVal object_to_select As String = "")

        ' Stays True while the tree is being rebuilt, so other code can tell rebuild events from
        ' user actions. It is reset on the last line.
        mMainTreeInitInProgress = True

        Dim NodoSelezionatoName As String = "" 'nome del nodo selezionato. La selezione combia, quindi lo devo salvare


        Dim Arr As System.Windows.Forms.TreeNodeCollection

        ' The name is read before Nodes.Clear, because clearing drops the selected node.
        Dim oldSavedNode As TreeNode
        oldSavedNode = Me.trvwCentrale.SelectedNode
        If Not oldSavedNode Is Nothing Then
            NodoSelezionatoName = oldSavedNode.Name
        End If

        ' Keeps the node collection two levels below the root of the old tree (root, first child,
        ' its children) for RicostruisciAlbero later. On the first build the tree is empty,
        ' Item(0) throws, and Arr stays Nothing, which skips the rebuild step.
        Try
            Arr = Me.trvwCentrale.Nodes.Item(0).Nodes.Item(0).Nodes
        Catch ex As Exception
            Arr = Nothing
        End Try

        ' Redraw is suspended until EndUpdate, so the clear and refill do not flicker.
        Me.trvwCentrale.BeginUpdate()
        Me.trvwCentrale.Nodes.Clear()
        ' Matches the tree image lists to the list view's current mode before any node is added.
        Me.SetupImages(Me.lsvwDocument.View)


        ' Looks the central unit up by frmKey only when none is current yet.
        If IsNothing(modCE64.CentraleCorrente) Then
            modCE64.CentraleCorrente = modCE64.ElencoCentrali.GetCentrale(CShort(frmKey))
        End If

        If Not modCE64.CentraleCorrente Is Nothing Then
            ' Fills trvwCentrale for this key, passing the current operator's level and options.
            CentraleCorrente.AggiungiNodo((Me.frmKey), (Me.trvwCentrale), OperatoreCorrente.Livello, OperatoreCorrente.Opzioni)
        End If


        ' Requires AggiungiNodo to have added at least one root node; with an empty tree Nodes(0)
        ' throws.
        trvwCentrale.SelectedNode = trvwCentrale.Nodes(0)

        ' Runs while the root is the selected node.
        InitListaSottoNodi()

        trvwCentrale.SelectedNode.Expand()


        ' A recursive name search. If no match is found, the root stays selected.
        If object_to_select <> "" Then
            Dim node As TreeNode = modCE64.FindNode(trvwCentrale.Nodes, object_to_select, True)
            If node IsNot Nothing Then
                trvwCentrale.SelectedNode = node
            End If
        End If

        Me.trvwCentrale.EndUpdate()

        ' Runs after EndUpdate. Any exception in restoring the layout or the selection is
        ' swallowed, so a failed restore leaves the fresh tree as built.
        Try
            If Not Arr Is Nothing Then

                ' Root and first child are expanded before RicostruisciAlbero receives the saved
                ' collection and the new nodes.
                trvwCentrale.Nodes(0).Expand()
                trvwCentrale.Nodes(0).Nodes(0).Expand()

                RicostruisciAlbero(Arr, trvwCentrale.Nodes)
            End If

            If NodoSelezionatoName <> "" Then
                ' FindNode may return Nothing, which clears the selection.
                trvwCentrale.SelectedNode = modCE64.FindNode(trvwCentrale.Nodes, NodoSelezionatoName, True)
            End If


        Catch ex As Exception

        End Try

        Arr = Nothing

        mMainTreeInitInProgress = False

    End Sub

    ''' <summary>
    ''' Only LargeIcon uses the large image list. Every other View value (Details, List, SmallIcon,
    ''' Tile) gets the small one, and the tab control and both trees are always switched together.
    ''' </summary>
    Public Sub SetupImages(ByVal viewMode As System.Windows.Forms.View)

        If viewMode = System.Windows.Forms.View.LargeIcon Then
            Me.TabControlTrees.ImageList = imglargeDocument
            Me.trvwCentrale.ImageList = imglargeDocument
            Me.trvwHardWare.ImageList = imglargeDocument
        Else
            Me.TabControlTrees.ImageList = imgsmallDocument
            Me.trvwCentrale.ImageList = imgsmallDocument
            Me.trvwHardWare.ImageList = imgsmallDocument
        End If

    End Sub
    ''' <summary>
    ''' ListPart is a control array: list 0 drives UscitaTasto and list 1 drives SecondaUscitaTasto.
    ''' Every item is rescanned on each click, so the masks match all check marks, not only the
    ''' clicked one. An item whose Value equals NMAX_PARTIZIONI sets or clears one bit of
    ''' PartTotSuper: bit SelectedIndex for list 0, bit SelectedIndex + 12 for list 1. Other items
    ''' set or clear bit Value in the selected key's mask. Example: supertasto 3 with item Value 5
    ''' checked in list 0 gives UscitaTasto(3) Or 32. The total item checked in list 1 gives
    ''' PartTotSuper Or 32768 (bit 15).
    ''' </summary>
    Private Sub ListPart_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListPart.MouseDoubleClick
        If Not mInitialized Then Exit Sub

        Dim Index As Short = ListPart.GetIndex(CType(sender, System.Windows.Forms.CheckedListBox))
        Select Case Index
            Case 0
                ' The Byte counter caps the scan at 256 items. A longer list overflows I.
                Dim I As Byte
                If Not ListPart(Index).Items.Count = 0 Then
                    For I = 0 To ListPart(Index).Items.Count - 1
                        If CType(ListPart(Index).Items(I), KeyValuePair(Of String, Integer)).Value = Costanti.NMAX_PARTIZIONI Then
                            If ListPart(Index).GetItemChecked(CInt(I)) Then
                                ' 2 ^ n yields a Double, which Option Strict Off converts to an
                                ' integer before Or, And and Not are applied.
                                LclTastiera.PartTotSuper = LclTastiera.PartTotSuper Or 2 ^ lstSupertasto.SelectedIndex
                            Else
                                LclTastiera.PartTotSuper = LclTastiera.PartTotSuper And (Not 2 ^ lstSupertasto.SelectedIndex)
                            End If
                        Else
                            If ListPart(Index).GetItemChecked(CInt(I)) Then
                                ' CByte(SelectedIndex) needs a supertasto to be selected;
                                ' SelectedIndex -1 makes CByte throw.
                                LclTastiera.UscitaTasto(CByte(lstSupertasto.SelectedIndex)) = LclTastiera.UscitaTasto(CByte(lstSupertasto.SelectedIndex)) Or 2 ^ CType(ListPart(Index).Items(I), KeyValuePair(Of String, Integer)).Value
                            Else
                                LclTastiera.UscitaTasto(CByte(lstSupertasto.SelectedIndex)) = LclTastiera.UscitaTasto(CByte(lstSupertasto.SelectedIndex)) And (Not 2 ^ CType(ListPart(Index).Items(I), KeyValuePair(Of String, Integer)).Value)
                            End If
                        End If
                    Next I
                End If
            Case 1
                Dim I As Byte
                If Not ListPart(Index).Items.Count = 0 Then
                    For I = 0 To ListPart(Index).Items.Count - 1
                        If CType(ListPart(Index).Items(I), KeyValuePair(Of String, Integer)).Value = Costanti.NMAX_PARTIZIONI Then
                            If ListPart(Index).GetItemChecked(CInt(I)) Then
                                LclTastiera.PartTotSuper = LclTastiera.PartTotSuper Or 2 ^ (lstSupertasto.SelectedIndex + 12)
                            Else
                                LclTastiera.PartTotSuper = LclTastiera.PartTotSuper And (Not 2 ^ (lstSupertasto.SelectedIndex + 12))
                            End If
                        Else
                            If ListPart(Index).GetItemChecked(CInt(I)) Then
                                LclTastiera.SecondaUscitaTasto(CByte(lstSupertasto.SelectedIndex)) = LclTastiera.SecondaUscitaTasto(CByte(lstSupertasto.SelectedIndex)) Or 2 ^ (CType(ListPart(Index).Items(I), KeyValuePair(Of String, Integer)).Value)
                            Else
                                LclTastiera.SecondaUscitaTasto(CByte(lstSupertasto.SelectedIndex)) = LclTastiera.SecondaUscitaTasto(CByte(lstSupertasto.SelectedIndex)) And (Not 2 ^ CType(ListPart(Index).Items(I), KeyValuePair(Of String, Integer)).Value)
                            End If
                        End If
                    Next I
                End If
        End Select
    End Sub


    ''' <summary>
    ''' Repeats the double-click recomputation whenever the highlighted item changes, so the masks
    ''' also follow keyboard and single-click changes.
    ''' </summary>
    Private Sub ListPart_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ListPart.SelectedIndexChanged
        If Not mInitialized Then Exit Sub
        Dim Index As Short = ListPart.GetIndex(CType(eventSender, System.Windows.Forms.CheckedListBox))
        Select Case Index
            Case 0
                Dim I As Byte
                If Not ListPart(Index).Items.Count = 0 Then
                    For I = 0 To ListPart(Index).Items.Count - 1
                        If CType(ListPart(Index).Items(I), KeyValuePair(Of String, Integer)).Value = Costanti.NMAX_PARTIZIONI Then
                            If ListPart(Index).GetItemChecked(CInt(I)) Then
                                LclTastiera.PartTotSuper = LclTastiera.PartTotSuper Or 2 ^ lstSupertasto.SelectedIndex
                            Else
                                LclTastiera.PartTotSuper = LclTastiera.PartTotSuper And (Not 2 ^ lstSupertasto.SelectedIndex)
                            End If
                        Else
                            If ListPart(Index).GetItemChecked(CInt(I)) Then
                                LclTastiera.UscitaTasto(CByte(lstSupertasto.SelectedIndex)) = LclTastiera.UscitaTasto(CByte(lstSupertasto.SelectedIndex)) Or 2 ^ CType(ListPart(Index).Items(I), KeyValuePair(Of String, Integer)).Value
                            Else
                                LclTastiera.UscitaTasto(CByte(lstSupertasto.SelectedIndex)) = LclTastiera.UscitaTasto(CByte(lstSupertasto.SelectedIndex)) And (Not 2 ^ CType(ListPart(Index).Items(I), KeyValuePair(Of String, Integer)).Value)
                            End If
                        End If
                    Next I
                End If
            Case 1
                Dim I As Byte
                If Not ListPart(Index).Items.Count = 0 Then
                    For I = 0 To ListPart(Index).Items.Count - 1
                        If CType(ListPart(Index).Items(I), KeyValuePair(Of String, Integer)).Value = Costanti.NMAX_PARTIZIONI Then
                            If ListPart(Index).GetItemChecked(CInt(I)) Then
                                LclTastiera.PartTotSuper = LclTastiera.PartTotSuper Or 2 ^ (lstSupertasto.SelectedIndex + 12)
                            Else
                                LclTastiera.PartTotSuper = LclTastiera.PartTotSuper And (Not 2 ^ (lstSupertasto.SelectedIndex + 12))
                            End If
                        Else
                            If ListPart(Index).GetItemChecked(CInt(I)) Then
                                LclTastiera.SecondaUscitaTasto(CByte(lstSupertasto.SelectedIndex)) = LclTastiera.SecondaUscitaTasto(CByte(lstSupertasto.SelectedIndex)) Or 2 ^ (CType(ListPart(Index).Items(I), KeyValuePair(Of String, Integer)).Value)
                            Else
                                LclTastiera.SecondaUscitaTasto(CByte(lstSupertasto.SelectedIndex)) = LclTastiera.SecondaUscitaTasto(CByte(lstSupertasto.SelectedIndex)) And (Not 2 ^ CType(ListPart(Index).Items(I), KeyValuePair(Of String, Integer)).Value)
                            End If
                        End If
                    Next I
                End If
        End Select

    End Sub

    Private Sub ListUte_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListUte.MouseDown
    End Sub


    ''' <summary>
    ''' The control array index of the clicked list is passed on unchanged.
    ''' </summary>
    Private Sub lstCanaliConn_DoubleClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lstCanaliConn.DoubleClick
        Dim Index As Short = lstCanaliConn.GetIndex(CType(eventSender, System.Windows.Forms.ListBox))
        AssociaCanaliConn(Index)
    End Sub
    ''' <summary>
    ''' List 0 calls AssociaLineaPartizione(False) and list 1 calls it with True. Nothing happens
    ''' when no tree node is current.
    ''' </summary>
    Private Sub lstLineeAssociate_DoubleClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lstLineeAssociate.DoubleClick
        Dim Index As Short = lstLineeAssociate.GetIndex(CType(eventSender, System.Windows.Forms.ListBox))
        If Not NodoCorrente Is Nothing Then
            Select Case Index
                Case 0
                    AssociaLineaPartizione(False)
                Case 1
                    AssociaLineaPartizione(True)
            End Select
        End If
    End Sub
    Private Sub lstPartArea_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lstPartArea.SelectedIndexChanged
        If Not mInitialized Then Exit Sub
        ' The list order runs opposite to the spinner. With Maximum 8, index 0 sets 8 and index 8
        ' sets 0.
        Me.UpDownPartArea.Value = Me.UpDownPartArea.Maximum - Me.lstPartArea.SelectedIndex 'inverto
    End Sub
    ''' <summary>
    ''' Refills the supertasto combos first. For the DEFENDER family only, it then loads the stored
    ''' actions and the user permissions for the newly selected supertasto.
    ''' </summary>
    Private Sub lstSupertasto_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lstSupertasto.SelectedIndexChanged
        If Not mInitialized Then Exit Sub

        Dim CLocTast As CTastiera = Nothing
        Dim Utente As CUtente
        Dim i As Byte
        Dim k As Integer
        Dim nuovo As ListBoxItem

        InitCmbSupertasto()


        ' Only the DEFENDER family loads actions and users; other families only get the refilled
        ' combos.
        Select Case modCE64.fmainform.FamigliaCentrale
            Case Pelromex.Utils.PanelFamily.DEFENDER
                For i = 0 To Me.cmbAzioneSuperTasto.Count - 1
                    ' Each non-empty combo is enabled and loaded: combo 0 from AzioneTasto, all
                    ' others from SecondaAzioneTasto. Both conditions are always evaluated,
                    ' because And does not short-circuit.
                    If cmbAzioneSuperTasto.Item(i).Items.Count > 0 And Me.lstSupertasto.SelectedIndex >= 0 Then
                        Me.cmbAzioneSuperTasto.Item(i).Enabled = True
                        If i <> 0 Then
                            cmbAzioneSuperTasto.Item(i).SelectedIndex = CInt(LclTastiera.SecondaAzioneTasto(CByte(lstSupertasto.SelectedIndex)))
                        Else
                            cmbAzioneSuperTasto.Item(i).SelectedIndex = CInt(LclTastiera.AzioneTasto(CByte(lstSupertasto.SelectedIndex)))
                        End If
                    End If
                Next
                If lstSupertasto.SelectedIndex <> -1 Then

                    If Not CentraleCorrente Is Nothing Then
                        ' The keyboard is looked up by the current tree node's name. If CLocTast
                        ' stays Nothing, users are still listed but their check marks are not set.
                        CLocTast = CentraleCorrente.Tastiere.Item(NodoCorrente.Name)
                    End If
                    Me.ListUte.Items.Clear()
                    For Each Utente In CentraleCorrente.Utenti
                        ' Only active users of Tipo 2 or 4 are listed. Data holds the zero-based
                        ' user number, which is also the bit position used below.
                        If Utente.Attivo And (Utente.Tipo = 2 Or Utente.Tipo = 4) Then
                            nuovo = New ListBoxItem

                            nuovo.Name = Utente.Nome
                            nuovo.Data = Utente.Numero - 1

                            k = Me.ListUte.Items.Add(nuovo)
                            If Not (CLocTast Is Nothing) Then
                                ' The numeric And result is treated as a Boolean, so any nonzero
                                ' value checks the item. Example: user 3 tests bit 2, mask 4.
                                If CLocTast.AbilitazioneSuperTasti(CByte(Me.lstSupertasto.SelectedIndex)) And 2 ^ (Utente.Numero - 1) Then
                                    Me.ListUte.SetItemChecked(k, True)
                                Else
                                    Me.ListUte.SetItemChecked(k, False)
                                End If
                            End If
                        End If
                    Next

                End If
        End Select


    End Sub
    ''' <summary>
    ''' The parameter NodoCorrente hides the form member of the same name, and being ByVal its
    ''' reassignment below stays local. NU, default 8, becomes the module's output count before the
    ''' node is added.
    ''' </summary>
    Public Sub Aggiungi_MOD_OUT(ByRef LclModulo As CModuloInOut, ByVal NodoCorrente As TreeNode, ByRef trvw As TreeView, Optional ByVal NU As Integer = 8)
        LclModulo.Presente = True
        LclModulo.NUscite = CShort(NU)
        LclModulo.AggiungiNodo(trvw, NodoCorrente)


        ' Finds the module's node by "O" plus its two-digit number, so module 3 is "O03",
        ' searching all levels below NodoCorrente. The first match is used; with no match, (0)
        ' throws IndexOutOfRangeException.
        NodoCorrente = NodoCorrente.Nodes.Find("O" & VB6.Format(LclModulo.Numero, "00"), True)(0)
        ' The grid is filled for the found node before AutoAssociaLU uses it with
        ' lstUsciteAssociabili, so the order of the two calls matters.
        RiempigrdModulo(grdModuloOUT, CentraleCorrente.Uscite, NodoCorrente)
        AutoAssociaLU(grdModuloOUT, lstUsciteAssociabili, CentraleCorrente.Uscite)
    End Sub
    ''' <summary>
    ''' Same sequence as Aggiungi_MOD_OUT for input modules. It sets NLinee instead of NUscite,
    ''' looks for an "I" node such as "I03", and works on the lines, grdModuloIN and
    ''' lstLineeAssociabili.
    ''' </summary>
    Public Sub Aggiungi_MOD_IN(ByRef LclModulo As CModuloInOut, ByVal NodoCorrente As TreeNode, ByRef trvw As TreeView, Optional ByVal NL As Integer = 8) 'numero linee associate
        LclModulo.NLinee = CShort(NL)
        LclModulo.Presente = True

        LclModulo.AggiungiNodo(trvw, NodoCorrente)

        ' LclLinea is cleared before the input grid is filled.
        LclLinea = Nothing
        NodoCorrente = NodoCorrente.Nodes.Find("I" & VB6.Format(LclModulo.Numero, "00"), True)(0)
        RiempigrdModulo(grdModuloIN, CentraleCorrente.Linee, NodoCorrente)
        AutoAssociaLU(grdModuloIN, lstLineeAssociabili, CentraleCorrente.Linee)
    End Sub

End Class
