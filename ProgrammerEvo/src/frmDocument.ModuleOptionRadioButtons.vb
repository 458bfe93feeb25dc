' Edits the panel currently loaded on the form (CentraleCorrente) from list, tree, calendar and
' option-button events. Dragging a list item turns the first letter of its name into a lookup in
' the matching panel collection, stores the element in a shared Lcl field, and then starts a move
' drag. The option-button handlers copy the index of the chosen button in a control array into a
' property of the element held in those Lcl fields. Some also refresh tree-node images or the
' grids that depend on that property. Every handler relies on mInitialized being set and on the
' right Lcl field being loaded before the user can click.
Option Strict Off
Option Explicit On

Imports System.Drawing.Drawing2D
Imports Microsoft.VisualBasic.Compatibility
Imports System.Data.Common
Imports Pelromex.ProtocolloTelegestione
Imports Pelromex.CE64Repository
Imports System.CodeDom

Partial Friend Class frmDocument
    Inherits System.Windows.Forms.Form
    '***************************************************************************************************
    Public dtpDataAzione() As System.Windows.Forms.DateTimePicker
    Public WithEvents trvwCentrale As System.Windows.Forms.TreeView
    Friend WithEvents grdFeste As System.Windows.Forms.DataGridView

    ''' <summary>
    ''' Set only when a dragged item's name starts with s, u, t or k; holds the device found inside
    ''' the external module picked out by that name.
    ''' </summary>
    Private lclWLDevice As CWLDevice
'***************************************************************************************************
    Private Sub lsvwDocument_ItemDrag(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemDragEventArgs) Handles lsvwDocument.ItemDrag
        ' Only area (A) and partition (P) items set this flag, so every other item, including ones
        ' that cannot be dragged, re-sorts NodoCorrente afterwards.
        Dim FromLSV As Boolean
        FromLSV = False
        ItemCorr = e.Item
        If ((Not ItemCorr Is Nothing) And (CentraleCorrente IsNot Nothing)) Then
            Dim CanDrag As Boolean
            CanDrag = True
            ' The first character of the item name picks the panel collection, and the full name,
            ' or part of it, is the key.
            Select Case Microsoft.VisualBasic.Left(ItemCorr.Name, 1)
                Case "A"
                    FromLSV = True
                    If Len(ItemCorr.Name) > 3 Then
                        ' Longer area names are reduced to their last two digits; for example
                        ' "AX07" gives Val("07") = 7 and so the key "A07".
                        LclArea = CentraleCorrente.Aree.Item("A" & Format(Val(Microsoft.VisualBasic.Right(ItemCorr.Name, 2)), "00"))
                    Else
                        LclArea = CentraleCorrente.Aree.Item(ItemCorr.Name)
                    End If
                Case "P"
                    FromLSV = True
                    LclPartizione = CentraleCorrente.Partizioni.Item(ItemCorr.Name)
                Case "L"
                    LclLinea = CentraleCorrente.Linee.Item(ItemCorr.Name)
                Case "I"
                    LclModulo = CentraleCorrente.ModuliInput.Item(ItemCorr.Name)
                Case "O"
                    LclModulo = CentraleCorrente.ModuliOutput.Item(ItemCorr.Name)
                Case "U"
                    LclUscita = CentraleCorrente.Uscite.Item(ItemCorr.Name)
                Case "T"
                    LclTastiera = CentraleCorrente.Tastiere.Item(ItemCorr.Name)
                Case "C"
                    LclInseritore = CentraleCorrente.Inseritori.Item(ItemCorr.Name)
                Case "H"
                    LclModuloAudio = CentraleCorrente.ModuliAudio.Item(ItemCorr.Name)
                Case "X"
                    LclUtente = CentraleCorrente.Utenti.Item(ItemCorr.Name)
                Case "Z"
                    LclAzione = CentraleCorrente.Azioni.Item(ItemCorr.Name)
                Case "N"
                    Select Case GetFamigliaCentrale(CentraleCorrente.ModelloCentrale)
                        Case PanelFamily.DEFENDER
                            ' For DEFENDER panels the last character indexes the channel group and
                            ' the first three characters are the key, so "N051" reads
                            ' Canali(1).Item("N05"). Other families leave LclCanale as it was, but
                            ' the drag still starts.
                            LclCanale = CentraleCorrente.Canali(CInt(Microsoft.VisualBasic.Right(ItemCorr.Name, 1))).Item(Microsoft.VisualBasic.Left(ItemCorr.Name, 3))
                    End Select
                Case "R"
                    Dim fam As PanelFamily = Pelromex.Utils.GetFamigliaCentrale(CentraleCorrente.ModelloCentrale)
                    If fam = PanelFamily.DEFENDER Then
                        LclConnessione = CentraleCorrente.Connessioni(CInt(Microsoft.VisualBasic.Right(ItemCorr.Name, 1))).Item(Microsoft.VisualBasic.Left(ItemCorr.Name, 3))
                    End If
                Case "W"
                    LclModuloEsterno = CentraleCorrente.GetMPE(Val(Microsoft.VisualBasic.Right(ItemCorr.Name, 1)))
                Case "s", "u", "t", "k"
                    ' The fifth character is the module number; the CType on the next line only
                    ' succeeds when that module is a CModuloWL.
                    LclModuloEsterno = CentraleCorrente.GetMPE(CInt(Mid(ItemCorr.Name, 5, 1)))
                    lclWLDevice = CType(LclModuloEsterno, CModuloWL).GetDevice(Microsoft.VisualBasic.Left(ItemCorr.Name, 3))
                Case Else
                    CanDrag = False
            End Select
            If CanDrag Then
                ' DoDragDrop returns only when the drag ends, so the sort below runs after the
                ' drop has been handled.
                lsvwDocument.DoDragDrop(ItemCorr, DragDropEffects.Move)
            End If
            If FromLSV = False Then SortTreeNodeCollection(NodoCorrente)
        End If
    End Sub
'***************************************************************************************************
    Private Sub mvwProgOr_DateDblClick(eventSender As Object) Handles mvwProgOr.DoubleClickEx
        Dim Index As Integer
        Dim lclfestivo As CFeste
        ' The zero-based grid row becomes a one-based holiday key; for example, row 2 gives "F03".
        Index = grdFeste.CurrentRow.Index + 1

        Try
            ' A key missing from Feste throws, and the handler then treats it as no entry, so
            ' nothing changes.
            lclfestivo = CentraleCorrente.Feste.Item("F" & Format(Index, "00"))
        Catch ex As Exception
            lclfestivo = Nothing
        End Try

        If lclfestivo IsNot Nothing Then
            lclfestivo.Presente = 1
            lclfestivo.Giorno = mvwProgOr.SelectionRange.Start.Day
            lclfestivo.Mese = mvwProgOr.SelectionRange.Start.Month
            ' With the checkbox unchecked, 9999 is stored in place of the selected year.
            If chkAnnoInCorso.CheckState <> 0 Then
                lclfestivo.Anno = mvwProgOr.SelectionRange.Start.Year
            Else
                lclfestivo.Anno = 9999
            End If
            ' Refreshes the grid row so it shows the values just written.
            AggiornaRigaTabellaFesta(lclfestivo)
        End If
    End Sub
    Private Sub optAreeModAudio_CheckedChanged(eventSender As Object, eventArgs As EventArgs) Handles optAreeModAudio.CheckedChanged
        ' CheckedChanged fires for both the button being cleared and the one being set. Each
        ' handler here acts only for the one that becomes checked, and its Index is its position
        ' in the control array.
        If Not mInitialized Then Exit Sub
        If eventSender.Checked Then
            Dim Index As Short = optAreeModAudio.GetIndex(eventSender)
            If optAreeModAudio(Index).Checked Then
                LclModuloAudio.Area = Index
            End If
        End If
    End Sub
    Private Sub optAttUser_CheckedChanged(eventSender As Object, eventArgs As EventArgs) Handles optAttUser.CheckedChanged
        If Not mInitialized Then Exit Sub
        If eventSender.Checked Then
            Dim Index As Short = optAttUser.GetIndex(eventSender)
            If optAttUser(Index).Checked Then
                ' The index itself is stored as the activation mask, and the partition view is
                ' then rebuilt from it.
                LclUtente.MaskAttivazioni = Index
                InitUtentePartizioni()
            End If
        End If
    End Sub

    Private Sub optAzioni_CheckedChanged(eventSender As Object, eventArgs As EventArgs) Handles optAzioni.CheckedChanged
        If Not mInitialized Then Exit Sub
        ' Runs on both the clearing and the setting event; Index is not used afterwards.
        Dim Index As Short = optAzioni.GetIndex(eventSender)
        Select Case fmainform.FamigliaCentrale
            Case PanelFamily.DEFENDER
                Dim i As Short
                ' All eight weekday boxes and both date fields are enabled for DEFENDER panels
                ' only. Other families leave them as they were.
                For i = 0 To 7
                    chkAzioneWeek(i).Enabled = True
                Next
                lblAzione(2).Enabled = True
                dtpDataAzione(0).Enabled = True
                lblAzione(3).Enabled = True
                dtpDataAzione(1).Enabled = True
        End Select
    End Sub

    Private Sub optBilanciamento_CheckedChanged(eventSender As Object, eventArgs As EventArgs) Handles optBilanciamento.CheckedChanged
        If Not mInitialized Then Exit Sub
        If eventSender.Checked Then
            Dim Index As Short = optBilanciamento.GetIndex(eventSender)
            If optBilanciamento(Index).Checked Then
                LclLinea.TipoRFL = Index
            End If
            'Aggiorno il Nodo sulla Treeview Hardware...
            Dim Img As Short = Index + 4
            Dim i As Short
            ' Hardware nodes are keyed by module*100 + input in four digits; for example, module 3
            ' input 5 gives "L0305".
            Dim t As String = "L" & Format(LclLinea.ModuloIngressi * 100 + LclLinea.Ingresso, "0000")
            Dim Lnode As TreeNode = FindNode(trvwHardWare.Nodes, t, True)
            If Lnode IsNot Nothing Then
                Lnode.ImageIndex = Img
                Lnode.SelectedImageIndex = Img
            End If
            'Compatibilità con CE01...
            t = "L" & Format(LclLinea.Numero, "00")
            Lnode = FindNode(trvwCentrale.Nodes, t, True)
            If Lnode IsNot Nothing Then
                Lnode.ImageIndex = Img
                Lnode.SelectedImageIndex = Img
            End If
            For i = 0 To Costanti.NMAX_PARTIZIONI - 1
                ' Math.Pow returns a Double, which is converted to Long because Option Strict is
                ' off.
                Dim MaskPart As Long = Math.Pow(2, i)
                If (LclLinea.Partizione And MaskPart) = MaskPart Then
                    t = "L" & Format(i + 1, "00") & Format(LclLinea.Numero, "00")
                    Lnode = FindNode(trvwCentrale.Nodes, t, True)
                    If Lnode IsNot Nothing Then
                        Lnode.ImageIndex = Img
                        Lnode.SelectedImageIndex = Img
                    End If
                End If
            Next
        End If
    End Sub
    Private Sub optDisattUser_CheckedChanged(eventSender As Object, eventArgs As EventArgs) Handles optDisattUser.CheckedChanged
        If Not mInitialized Then Exit Sub
        If eventSender.Checked Then
            Dim Index As Short = optDisattUser.GetIndex(eventSender)
            If optDisattUser(Index).Checked Then
                LclUtente.MaskDisattivazioni = Index
                InitUtentePartizioni()
            End If
        End If
    End Sub

    Private Sub optMPE_CheckedChanged(eventSender As Object, eventArgs As EventArgs) Handles optMPE.CheckedChanged

        If Not mInitialized Or CentraleCorrente Is Nothing Then Exit Sub
        Dim id As Integer, li As Integer, MyMPE As CModuloEsterno
        ' The last character of the selected node's name is the module number.
        MyMPE = CentraleCorrente.GetMPE(CInt(Microsoft.VisualBasic.Right(NodoCorrente.Name, 1)))
        If eventSender.Checked Then
            Dim indice As Short = optMPE.GetIndex(eventSender)
            If optMPE(indice).Checked Then
                ' Re-selecting the current type does nothing, unless the type is 2. For type 2,
                ' model 1 with option 4 and model 4 with option 7 are also treated as no change.
                If indice = MyMPE.Tipo And Not MyMPE.Tipo = 2 Then
                    Exit Sub
                ElseIf MyMPE.Tipo = 2 Then
                    Select Case CType(MyMPE, CModuloWL).Modello
                        Case 1
                            If indice = 4 Then Exit Sub
                        Case 4
                            If indice = 7 Then Exit Sub
                    End Select
                End If
                ' The number is kept because the module is looked up again with GetMPE after
                ' ChangeMPEType.
                id = MyMPE.Numero
                MyMPE = Nothing
                ' Option index maps to type and model: 0, 1 and 3 give that type with 255; 2 gives
                ' type 2 model 0; 4 gives type 2 model 1; 5 gives type 4 with 255; 7 gives type 2
                ' model 4.
                Select Case indice
                    Case 0, 1, 3
                        CentraleCorrente.ChangeMPEType(id, indice, 255)
                        MyMPE = CentraleCorrente.GetMPE(id)
                    Case 2
                        CentraleCorrente.ChangeMPEType(id, 2, 0)
                        MyMPE = CentraleCorrente.GetMPE(id)
                        CType(MyMPE, CModuloWL).Modello = 0

                    Case 4
                        CentraleCorrente.ChangeMPEType(id, 2, 1)
                        MyMPE = CentraleCorrente.GetMPE(id)
                        CType(MyMPE, CModuloWL).Modello = 1

                    Case 5
                        CentraleCorrente.ChangeMPEType(id, 4, 255)
                        MyMPE = CentraleCorrente.GetMPE(id)
                    Case 7
                        CentraleCorrente.ChangeMPEType(id, 2, 4)
                        MyMPE = CentraleCorrente.GetMPE(id)
                        CType(MyMPE, CModuloWL).Modello = 4
                End Select
                ' The name is reset to the default name plus the number; module 3, for example,
                ' gets its default name followed by " 3".
                MyMPE.Nome = MyMPE.GetDafaultModuleName & " " & Format(MyMPE.Numero, "0")
                txtMPE(0).Text = MyMPE.Nome
                NodoCorrente.ImageIndex = MyMPE.ImgIndex
                NodoCorrente.SelectedImageIndex = NodoCorrente.ImageIndex

            End If
        End If
    End Sub

    '***************************************************************************************************
    Private Sub RidimensionaModuloLU(PrevSize As Short, ByRef grid As CDataPinsView, ByRef lst As ListBox, ByRef items As Collection, ByRef NodoCorrente As TreeNode)
        ' Verifichiamo se diminuendo di taglia il modulo
        ' dobbiamo svincolare eventuali uscite precedentemente
        ' legate a un morsetto dello stesso Modulo...
        Dim i As Short, j As Short, ItemIndex As Short
        Dim LclLinUsc As CLinUsc
        Dim itm As Object
        ' The first element of the collection is wrapped only to ask how many terminals LclModulo
        ' now has, which is its new size.
        itm = items.Item(1)
        LclLinUsc = New CLinUsc(itm)
        If LclLinUsc.NumMorsetti(LclModulo) < PrevSize Then

            ' verifichiamo tutti gli elementi precedentemente
            ' assegnati ai morsetti di questo modulo... e sblocchiamoli
            For i = LclLinUsc.NumMorsetti(LclModulo) + 1 To PrevSize
                ' Terminal i is grid row i-1, and the first three characters of that row are the
                ' element key. Shrinking from 8 to 4, for example, checks rows 4 to 7.
                If items.Contains(Microsoft.VisualBasic.Left(grid.Item(i - 1), 3)) Then
                    itm = items.Item(Microsoft.VisualBasic.Left(grid.Item(i - 1), 3))
                    LclLinUsc = New CLinUsc(itm)
                    If LclLinUsc.Assegnata = True Then
                        ' An element placed on the panel tree is keyed by IDtype plus a two-digit
                        ' number.
                        LclLinUsc.EliminaNodo(trvwCentrale, FindNode(trvwCentrale.Nodes, LclLinUsc.IDtype & Format(LclLinUsc.Numero, "00"), True))
                    End If
                    If LclLinUsc.Definita = True Then
                        ' On the hardware tree, the key is built from module*100 + index, using
                        ' the element's own format string.
                        LclLinUsc.EliminaNodo(trvwHardWare, FindNode(trvwHardWare.Nodes, LclLinUsc.IDtype & Format(LclLinUsc.Modulo * 100 + LclLinUsc.Indice, LclLinUsc.HWFormatString), True))
                    End If
                    ' Clears both flags and the binding, so the element is listed again as free
                    ' when InitLUAssociabili runs.
                    LclLinUsc.Assegnata = False
                    LclLinUsc.Definita = False
                    LclLinUsc.Modulo = 0
                    LclLinUsc.Indice = &HFF
                End If
            Next
        End If
        ' The list and the grid are rebuilt whether or not the module shrank.
        InitLUAssociabili(0, lst, items)
        RiempigrdModulo(grid, items, NodoCorrente)
    End Sub

    Private Sub optNlinee_CheckedChanged(eventSender As Object, eventArgs As EventArgs) Handles optNlinee.CheckedChanged
        If Not mInitialized Then Exit Sub
        If eventSender.Checked Then
            Dim j As Short, li As Short, Img As Short
            ' The size is read before it changes, so RidimensionaModuloLU can tell whether the
            ' module shrank.
            Dim PrevSize As Short = LclModulo.NLinee
            Dim Index As Short = optNlinee.GetIndex(eventSender)
            Dim Lnode As TreeNode
            Dim lineaNodo As CLinea = Nothing

            ' Option 0 gives 2 lines with image 4, and options 1 and 2 give 4 and 8 lines with
            ' image 5. If no option is checked, the size is left unchanged.
            If optNlinee(0).Checked Then
                LclModulo.NLinee = 2
                Img = 4
            ElseIf optNlinee(1).Checked Then
                LclModulo.NLinee = 4
                Img = 5
            ElseIf optNlinee(2).Checked Then
                LclModulo.NLinee = 8
                Img = 5
            End If
            For li = 0 To LclModulo.NLinee - 1
                Lnode = FindNode(trvwHardWare.Nodes, "L" & Format(LclModulo.Numero * 100 + li + 1, "0000"), True)
                If Lnode IsNot Nothing Then
                    ' The line key comes from the last two characters of the node text. A line
                    ' found there keeps its balancing image in place of the default image.
                    If Not CentraleCorrente Is Nothing Then lineaNodo = CentraleCorrente.Linee.Item("L" & Format(Val(Microsoft.VisualBasic.Right(Lnode.Text, 2)), "00"))
                    If lineaNodo IsNot Nothing Then
                        Lnode.ImageIndex = 4 + lineaNodo.TipoRFL
                        Lnode.SelectedImageIndex = 4 + lineaNodo.TipoRFL
                    Else
                        Lnode.ImageIndex = Img
                        Lnode.SelectedImageIndex = Img
                    End If
                End If
            Next
            ' Lines bound to terminals beyond the new size are released here.
            RidimensionaModuloLU(PrevSize, grdModuloIN, lstLineeAssociabili, CentraleCorrente.Linee, NodoCorrente)
        End If
    End Sub

    Private Sub optNUscite_CheckedChanged(eventSender As Object, eventArgs As EventArgs) Handles optNUscite.CheckedChanged
        If Not mInitialized Then Exit Sub
        If eventSender.Checked Then
            Dim PrevSize As Short = LclModulo.NUscite
            Dim Index As Short = optNUscite.GetIndex(eventSender)

            ' Option 0 gives 4 outputs, option 1 gives 8, and any other option gives the on-board
            ' count.
            If optNUscite(0).Checked Then
                LclModulo.NUscite = 4
            ElseIf optNUscite(1).Checked Then
                LclModulo.NUscite = 8
            Else
                LclModulo.NUscite = Costanti.N_USCITE_ONBOARD
            End If
            'Cancelliamo la Uscita associata, se c'è..se il ramo Periferiche della treeview è espanso...
            RidimensionaModuloLU(PrevSize, grdModuloOUT, lstUsciteAssociabili, CentraleCorrente.Uscite, NodoCorrente)

        End If
    End Sub

    Private Sub optOpzioniLinea_CheckedChanged(eventSender As Object, eventArgs As EventArgs) Handles optOpzioniLinea.CheckedChanged
        If Not mInitialized Then Exit Sub
        If eventSender.Checked Then
            Dim Index As Short = optOpzioniLinea.GetIndex(eventSender)
            ' The selector and its label are hidden first, so options 3 and 4 leave them hidden.
            cmbUtenteChiave.Visible = False
            lblLinea(13).Visible = False
            If optOpzioniLinea(Index).Checked Then
                LclLinea.OptChiave = Index
                ' Options 0 to 2 use the selector to choose a user key, while options 5 and above
                ' use it to choose a command output; each case has its own label text and fill
                ' routine.
                If Index <= 2 Then
                    cmbUtenteChiave.Visible = True
                    lblLinea(13).Text = GetLocaleString(IDLingua, "str" & 1277)
                    lblLinea(13).Visible = True
                    ImpostaUtenteChiave()
                ElseIf Index >= 5 Then
                    cmbUtenteChiave.Visible = True
                    lblLinea(13).Text = GetLocaleString(IDLingua, "str" & 1160) & " :"
                    lblLinea(13).Visible = True
                    ImpostaUscitaCMD()
                End If
            End If
        End If
    End Sub

    Private Sub optRLLCD_CheckedChanged(eventSender As Object, eventArgs As EventArgs) Handles optRLLCD.CheckedChanged
        If Not mInitialized Then Exit Sub
        If eventSender.Checked Then
            Dim Index As Short = optRLLCD.GetIndex(eventSender)
            ' As in the three keypad handlers below, the option index is stored directly as the
            ' setting value.
            LclTastiera.IlluminazioneLCD = Index
        End If
    End Sub

    Private Sub optRLLED_CheckedChanged(eventSender As Object, eventArgs As EventArgs) Handles optRLLED.CheckedChanged
        If Not mInitialized Then Exit Sub
        If eventSender.Checked Then
            Dim Index As Short = optRLLED.GetIndex(eventSender)
            ' The LED setting takes the index of the checked button directly.
            LclTastiera.LED = Index
        End If
    End Sub

    Private Sub optRLTastiera_CheckedChanged(eventSender As Object, eventArgs As EventArgs) Handles optRLTastiera.CheckedChanged
        If Not mInitialized Then Exit Sub
        If eventSender.Checked Then
            Dim Index As Short = optRLTastiera.GetIndex(eventSender)
            ' The key backlight setting takes the index of the checked button directly.
            LclTastiera.IlluminazioneTasti = Index
        End If
    End Sub

    Private Sub optRLTime_CheckedChanged(eventSender As Object, eventArgs As EventArgs) Handles optRLTime.CheckedChanged
        If Not mInitialized Then Exit Sub
        If eventSender.Checked Then
            Dim Index As Short = optRLTime.GetIndex(eventSender)
            ' The backlight time is stored as the index of the checked button directly, not as a
            ' duration.
            LclTastiera.TempoIlluminazione = Index
        End If
    End Sub

End Class
