' Fills the document form's selectors and grids from the current panel, and assigns lines and
' outputs to the terminals of the selected module. InitComboBoxes reads CentraleCorrente, so it
' must run after that is set; it also seeds the lists of assignable lines and outputs. The click
' handlers route to AssociaLUModulo, which frees the terminal under the grid cursor, optionally
' assigns the item selected in the list, then rebuilds the list and moves the cursor. Assignment
' state lives on each CLinUsc (Definita, Modulo, Indice) and in nodes of trvwHardWare and
' trvwCentrale, and RiempigrdModulo redraws a module grid from that state.
Imports VB = Microsoft.VisualBasic
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6
Imports Pelromex.Utils

Partial Friend Class frmDocument
	Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "
#End Region

	' *** VARIABLES ***
	
	Public Sub InitComboBoxes()
		Dim CntArea As Short
		Dim CntPart As Short
		Dim LclArea As CArea
		
		' With no current panel there is nothing to list, so every selector keeps its previous
		' contents.
		If (CentraleCorrente Is Nothing) Then Exit Sub
		
		' CntArea counts every defined area and CntPart only top-level ones, because cmbLineaArea
		' lists all areas while the other three list only areas with no dependency.
		CntArea = 0
		CntPart = 0
		cmbLineaArea.Items.Clear()
        ' Index 0 of each area combo is a separator entry, so the first area lands at index 1;
        ' this is why SetItemData below uses count + 1.
        cmbLineaArea.Items.Add(GetLocaleString(IDLingua, "str" & 1248)) '--------
        cmbPartArea.Items.Clear()
        cmbPartArea.Items.Add(GetLocaleString(IDLingua, "str" & 1248)) '--------
		
		cmbAreaCanale.Items.Clear()
        cmbAreaCanale.Items.Add(GetLocaleString(IDLingua, "str" & 1248)) '--------
		
		cmbAreaConnessione.Items.Clear()
        cmbAreaConnessione.Items.Add(GetLocaleString(IDLingua, "str" & 1248)) '--------
		
        For Each LclArea In CentraleCorrente.Aree
            If LclArea.Definita Then
                If LclArea.Dipendenza = 0 Then
                    cmbPartArea.Items.Add("A" & LclArea.Numero.ToString("00") & ": " & LclArea.Nome)
                    ' ItemData stores the real area number, so selection need not match position.
                    ' For example, if area 3 is the first top-level area, it sits at index 1 with
                    ' ItemData 3.
                    Call VB6.SetItemData(cmbPartArea, CntPart + 1, CInt(LclArea.Numero))
                    cmbAreaCanale.Items.Add("A" & LclArea.Numero.ToString("00") & ": " & LclArea.Nome)
                    Call VB6.SetItemData(cmbAreaCanale, CntPart + 1, CInt(LclArea.Numero))
                    cmbAreaConnessione.Items.Add("A" & LclArea.Numero.ToString("00") & ": " & LclArea.Nome)
                    Call VB6.SetItemData(cmbAreaConnessione, CntPart + 1, CInt(LclArea.Numero))
                    CntPart = CntPart + 1
                End If
                cmbLineaArea.Items.Add("A" & LclArea.Numero.ToString("00") & ": " & LclArea.Nome)
                ' Every defined area is listed here, whatever its Dependenza value, so this combo
                ' can hold more entries than the partition combos.
                Call VB6.SetItemData(cmbLineaArea, CInt(CntArea) + 1, CInt(LclArea.Numero))
                CntArea = CntArea + 1
            End If
        Next LclArea
        cmbArea.Items.Clear()
        cmbArea.Items.Add(modMain.GetLocaleString(modMain.IDLingua, "str" & 1093))
        cmbArea.Items.Add(modMain.GetLocaleString(modMain.IDLingua, "str" & 1092))
        cmbArea.Items.Add(modMain.GetLocaleString(modMain.IDLingua, "str" & 1091))
		
		
        cmbPartTipo.Items.Clear()
        ' The loop is inclusive, giving N_TIPI_PARTIZIONI + 1 entries. Each text id is the combo's
        ' Tag plus the type number, so the Tag holds the first string id.
        For CntArea = 0 To Costanti.N_TIPI_PARTIZIONI
            cmbPartTipo.Items.Add(CntArea & " : " & GetLocaleString(IDLingua, "str" & (CShort(cmbPartTipo.Tag) + CntArea)))
        Next CntArea
		
		
		' Line types and super-key entries are filled only for the DEFENDER family; for other
		' families those controls keep their previous items.
		Select Case fmainform.FamigliaCentrale
			
			
			Case PanelFamily.DEFENDER
				
				Dim ky As keyItem
				Dim KyAudio As keyItem
				
				cmbTipoLinea.Items.Clear()
				typLineeColl.Clear()
                For CntArea = 0 To Costanti.N_TIPI_LINEA
                    ' Each keyItem carries its type number as a string key, and typLineeColl uses
                    ' the same key, so a combo item and its collection entry can be matched by
                    ' number.
                    ky = New keyItem(GetLocaleString(IDLingua, "str" & (CShort(cmbTipoLinea.Tag) + CntArea)), CntArea & "")
                    typLineeColl.Add(ky, CntArea & "")
                    cmbTipoLinea.Items.Add(ky)
                Next CntArea
				
                '---------

                KyAudio = New keyItem(modMain.GetLocaleString(modMain.IDLingua, "str" & 5269), "9") '"Audio Zone 1"
                ' The audio zones are appended with fixed keys 9 and 10 rather than following the
                ' loop's numbering.
                typLineeColl.Add(KyAudio, 9 & "")
                cmbTipoLinea.Items.Add(KyAudio)
                KyAudio = New keyItem(GetLocaleString(IDLingua, "str" & 5095), "10") '"Audio Zone 2"
                typLineeColl.Add(KyAudio, 10 & "")
                cmbTipoLinea.Items.Add(KyAudio)

				'---------------
				
				
                lstSupertasto.Items.Clear()
                For CntArea = 0 To 2
                    ' The list gets 12 entries: three from the Tag base, one fixed string, then
                    ' eight consecutive ids starting at 9260. Setting SelectedIndex to -1 then
                    ' leaves nothing chosen.
                    lstSupertasto.Items.Add(GetLocaleString(IDLingua, "str" & (CDbl(lstSupertasto.Tag) + CntArea)))
                Next CntArea
                lstSupertasto.Items.Add(GetLocaleString(IDLingua, "str" & 1442))
                For CntArea = 0 To 7
                    lstSupertasto.Items.Add(GetLocaleString(IDLingua, "str" & (9260 + CntArea)))
                Next CntArea
                lstSupertasto.SelectedIndex = -1
        End Select
		
		'Linee/Uscite associabili
		Call InitLUAssociabili(0, lstLineeAssociabili, CentraleCorrente.Linee)
		' A start index of 0 selects the first assignable item, or nothing if none are left.
		Call InitLUAssociabili(0, lstUsciteAssociabili, CentraleCorrente.Uscite)
		
		grdFeste.ColumnCount = 4
		grdFeste.RowHeadersWidth = VB6.TwipsToPixelsX(800)
		grdFeste.Columns(0).Width = VB6.TwipsToPixelsX(1000)
		grdFeste.Columns(1).Width = VB6.TwipsToPixelsX(1500)
		grdFeste.Columns(2).Width = VB6.TwipsToPixelsX(1200)
		grdFeste.Width = VB6.TwipsToPixelsX(5000)
		grdFeste.Height = VB6.TwipsToPixelsY(6300)
		' The label, frame and calendar view are all placed 300 twips to the right of the holiday
		' grid's right edge. Conversions go through twips so the offsets stay in the legacy units.
		lblProgOr.Item(0).Left = VB6.TwipsToPixelsX(VB6.PixelsToTwipsX(grdFeste.Left) + VB6.PixelsToTwipsX(grdFeste.Width) + 300)
		fraProgOr.Left = VB6.TwipsToPixelsX(VB6.PixelsToTwipsX(grdFeste.Left) + VB6.PixelsToTwipsX(grdFeste.Width) + 300)
		mvwProgOr.Left = VB6.TwipsToPixelsX(VB6.PixelsToTwipsX(grdFeste.Left) + VB6.PixelsToTwipsX(grdFeste.Width) + 300)
		' The group width covers the calendar's right edge, plus a left margin equal to the
		' grid's, plus 1000 twips.
		grpProgOrCentrale.Width = CInt(mvwProgOr.Left + mvwProgOr.Width + grdFeste.Left + VB6.TwipsToPixelsX(1000))
		' Adding grdFeste.Top twice gives equal space above and below the grid.
		grpProgOrCentrale.Height = grdFeste.Height + grdFeste.Top + grdFeste.Top
		cmdAddFesta(0).Left = mvwProgOr.Left
        cmdAddFesta(0).Text = modMain.GetLocaleString(modMain.IDLingua, "str" & 8109)
		cmdAddFesta(1).Left = mvwProgOr.Left
        cmdAddFesta(1).Text = modMain.GetLocaleString(modMain.IDLingua, "str" & 8110)
		chkAnnoInCorso.Left = mvwProgOr.Left
		
        ' The data source is detached before clearing, because rows of a bound grid cannot be
        ' cleared directly.
        grdAzioni.DataSource = Nothing
        grdAzioni.Rows.Clear()

        grdAzioni.ColumnCount = 2
        DataGridView_NotSortable(grdAzioni)

        grdAzioni.SetBounds(VB6.TwipsToPixelsX(100), VB6.TwipsToPixelsY(100), TabPage16.Width - VB6.TwipsToPixelsX(300), VB6.TwipsToPixelsY(6300))

        grdAzioni.Columns(0).HeaderCell.Value = modMain.GetLocaleString(modMain.IDLingua, "str" & 1051) ' Combinazione
        grdAzioni.Columns(1).HeaderCell.Value = modMain.GetLocaleString(modMain.IDLingua, "str" & 1358) 'Descrizione

        ' Rows are only added when missing, so repeated calls keep exactly NMAX_AZIONI rows
        ' numbered 01, 02 and so on without duplicating them.
        For CntArea = 1 To Costanti.NMAX_AZIONI
            If CntArea > grdAzioni.RowCount Then
                grdAzioni.Rows.Add(New Object() {"", ""})
            End If
            grdAzioni.Rows(CntArea - 1).HeaderCell.Value = CntArea.ToString("00")
        Next CntArea

        grdAzioni.RowHeadersWidth = VB6.TwipsToPixelsX(800)
        grdAzioni.RowHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        grdAzioni.Columns(0).Width = VB6.TwipsToPixelsX(800)
        grdAzioni.Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        ' The description column takes the rest of the grid width, after 800 twips of row header
        ' and 800 twips of combination column plus 400 twips of slack.
        grdAzioni.Columns(1).Width = VB6.TwipsToPixelsX(VB6.PixelsToTwipsX(grdAzioni.Width) - 2000)
        grdAzioni.Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft


        lblAzione(5).Text = modMain.GetLocaleString(modMain.IDLingua, "str" & 1289) & " / " & modMain.GetLocaleString(modMain.IDLingua, "str" & 1160)

        cmbMsgCanale.Items.Clear()
        cmbMsgCanale.Items.Add("")
        ' Index 0 is a blank entry, so voice message n (counting from 0) appears at index n + 1.
        ' Its text id is 3542 + n, because + binds tighter than &.
        For CntArea = 0 To Costanti.NMAX_VOICE_MSG - 1
            cmbMsgCanale.Items.Add(modMain.GetLocaleString(modMain.IDLingua, "str" & 3542 + CntArea))  '"Voice ";
        Next CntArea





        cmbCanaleUscita.Items.Clear()
        ' The blank item carries value 0 for the no-channel choice. At most one more item is
        ' added: the current output, and only when it is both defined and manual.
        cmbCanaleUscita.Items.Add(New VB6.ListBoxItem("", 0))

        If Not (LclUscita Is Nothing) Then
            If LclUscita.Definita And LclUscita.Manuale Then
                cmbCanaleUscita.Items.Add(New VB6.ListBoxItem("U" & LclUscita.Numero.ToString("00") & " : " & LclUscita.Nome, LclUscita.Numero))
            End If
        End If

    End Sub
	
	Public Sub DisabilitaOpzioniAC()
		Dim frmAreaOpt As GroupBox
		' Visibility depends on the currently selected area. For a dependent area every option
		' group is hidden. For a top-level area every group is shown except the one titled like
		' group 0, and the keyboard group (titled like group 4) when the model has an onboard
		' keyboard.
		For	Each frmAreaOpt In fraOptArea
			If LclArea.Dipendenza = 0 Then
				' Groups are matched by their caption, so any group whose text equals that of
				' group 0 or group 4 is treated the same way.
				If frmAreaOpt.Text = fraOptArea(0).Text Then 'unset
					frmAreaOpt.Visible = False
				ElseIf frmAreaOpt.Text = fraOptArea(4).Text Then 'keyboard
					If Has_Keyboard_Onboard(fmainform.Modello) Then
						frmAreaOpt.Visible = False
					Else
						frmAreaOpt.Visible = True
					End If
					
				Else
					
					frmAreaOpt.Visible = True
				End If
			Else
				frmAreaOpt.Visible = False
			End If
			
		Next frmAreaOpt
	End Sub
	
	
	
    Private Sub addIN_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _cmdAssociaModuloIN_2.Click, _cmdAssociaModuloIN_0.Click, lstLineeAssociabili.DoubleClick, addIN.Click, grdModuloIN.DoubleClick
        ' The add button assigns and moves the cursor down one pin. A list double-click assigns
        ' without moving. Button 0 auto-fills every empty pin. Button 2 frees the pin and moves up
        ' one. A grid double-click frees the pin without moving.
        If sender Is addIN Then
            If lstLineeAssociabili.SelectedIndex >= 0 Then
                AssociaLUModulo(ALFlag:=True, currPosUpd:=1, grid:=grdModuloIN, lst:=lstLineeAssociabili, items:=CentraleCorrente.Linee)
            End If
        ElseIf sender Is lstLineeAssociabili Then
            If lstLineeAssociabili.SelectedIndex >= 0 Then
                AssociaLUModulo(ALFlag:=True, currPosUpd:=0, grid:=grdModuloIN, lst:=lstLineeAssociabili, items:=CentraleCorrente.Linee)
            End If
        ElseIf sender Is _cmdAssociaModuloIN_0 Then

            AutoAssociaLU(grid:=grdModuloIN, lst:=lstLineeAssociabili, items:=CentraleCorrente.Linee)

        ElseIf sender Is _cmdAssociaModuloIN_2 Then

            AssociaLUModulo(ALFlag:=False, currPosUpd:=-1, grid:=grdModuloIN, lst:=lstLineeAssociabili, items:=CentraleCorrente.Linee)

        ElseIf sender Is grdModuloIN Then
            AssociaLUModulo(ALFlag:=False, currPosUpd:=0, grid:=grdModuloIN, lst:=lstLineeAssociabili, items:=CentraleCorrente.Linee)
        End If
    End Sub
    Private Sub addOUT_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _cmdAssociaModuloOUT_0.Click, _cmdAssociaModuloOUT_2.Click, lstUsciteAssociabili.DoubleClick, addOut.Click, grdModuloOUT.DoubleClick
        ' This follows the same routing as addIN_Click, applied to outputs and the output grid.
        If sender Is addOut Then
            If lstUsciteAssociabili.SelectedIndex >= 0 Then
                AssociaLUModulo(ALFlag:=True, currPosUpd:=1, grid:=grdModuloOUT, lst:=lstUsciteAssociabili, items:=CentraleCorrente.Uscite)
            End If
        ElseIf sender Is lstUsciteAssociabili Then
            If lstUsciteAssociabili.SelectedIndex >= 0 Then
                AssociaLUModulo(ALFlag:=True, currPosUpd:=0, grid:=grdModuloOUT, lst:=lstUsciteAssociabili, items:=CentraleCorrente.Uscite)
            End If
        ElseIf sender Is _cmdAssociaModuloOUT_0 Then

            AutoAssociaLU(grid:=grdModuloOUT, lst:=lstUsciteAssociabili, items:=CentraleCorrente.Uscite)

        ElseIf sender Is _cmdAssociaModuloOUT_2 Then

            AssociaLUModulo(ALFlag:=False, currPosUpd:=-1, grid:=grdModuloOUT, lst:=lstUsciteAssociabili, items:=CentraleCorrente.Uscite)

        ElseIf sender Is grdModuloOUT Then
            AssociaLUModulo(ALFlag:=False, currPosUpd:=0, grid:=grdModuloOUT, lst:=lstUsciteAssociabili, items:=CentraleCorrente.Uscite)
        End If
    End Sub
	
    Private Sub AggiungiLUModulo(ByRef it As CLinUsc, ByRef grid As CDataPinsView, ByVal lst As System.Windows.Forms.ListBox)
        Dim NodoMod As TreeNode

        'Propongo una definizione
        'Devo capire se il pin è già stato definito
        NodoMod = FindNode(trvwHardWare.Nodes, it.IDtype & VB6.Format(LclModulo.Numero * 100 + grid.curPos + 1, it.HWFormatString), True)
        If NodoMod Is Nothing Then
            'La definizione proposta è possibile
            it.Assegnata = True

            'Se mi trovo a configurare una linea, devo capire se è single o doppia
            '(Solo per le Linee Ibride)
            If it.IDModulo = "I" Then
                ' For an input item on a module with exactly two terminals, Tipo is reset to 0
                ' before assignment.
                If it.NumMorsetti(LclModulo) = 2 Then it.Tipo = 0
            End If
            'Update caratteristiche dell'oggetto L/U
            it.Definita = True 'la linea/uscita è stata definita
            'Update caratteristiche del modulo
            grid.curValue = lst.Text
            it.Modulo = LclModulo.Numero
            ' Indice is stored 1-based; grid rows are 0-based.
            it.Indice = grid.curPos + 1

            If it.IDModulo = "O" Then

                ' Se sono permobili o esonero (i primi 2), le uscite possono essere 
                ' AC e canali voce (DC)
                If it.Indice < 3 Then
                    ' For outputs, pins 1 and 2 get Tipo 0 and every later pin gets Tipo 2.
                    it.Tipo = 0
                Else
                    it.Tipo = 2
                End If

            End If

            ' The new node is hung under the module's node, whose key is the module letter plus
            ' its two-digit number.
            it.AggiungiNodo(trvwHardWare, FindNode(trvwHardWare.Nodes, it.IDModulo & it.Modulo.ToString("00"), True))
        End If
    End Sub

    Private Sub RimuoviLUModulo(ByRef it As CLinUsc, ByRef grid As CDataPinsView)

        ' Both tree nodes are removed before the fields are reset, because the hardware key is
        ' computed from the current Modulo and Indice.
        it.EliminaNodo(trvwCentrale, FindNode(trvwCentrale.Nodes, it.IDtype & it.Numero.ToString("00"), True))
         
        it.EliminaNodo(trvwHardWare, FindNode(trvwHardWare.Nodes, it.IDtype & VB6.Format(it.Modulo * 100 + it.Indice, it.HWFormatString), True))

        'Update caratteristiche dell'oggetto IT
        it.Assegnata = False
        it.Definita = False
        it.Modulo = 0
        ' 255 marks an unplaced item; RiempigrdModulo skips that index when redrawing.
        it.Indice = 255
        grid.curValue = ""

    End Sub

    Sub AutoAssociaLU(ByRef grid As CDataPinsView, ByRef lst As System.Windows.Forms.ListBox, ByRef items As Collection)
        Dim xcurPos As Short


        ' Each empty pin takes whatever item is first in the list at that moment. The list is
        ' rebuilt after every assignment and no longer holds the item just placed, so successive
        ' pins receive successive free items until the list runs out.
        For xcurPos = 1 To grid.Rows.Count
            If (grid(xcurPos - 1) = "" And lst.Items.Count > 0) Then
                grid.curPos = xcurPos - 1
                lst.SelectedIndex = 0
                AssociaLUModulo(True, 1, grid, lst, items)
            End If
        Next xcurPos

    End Sub

	Sub AssociaLUModulo(ByRef ALFlag As Boolean, ByVal currPosUpd As Integer, ByRef grid As CDataPinsView, ByRef lst As System.Windows.Forms.ListBox, ByRef items As Collection)
		
		Dim It As CLinUsc
        Dim strCodeLU As String
        Dim intNumLU As Integer
        Dim intNumLU_In_Grid As Integer
        Dim idx_pin_attuale As Integer
		Dim CntTmpIndex As Integer
		
        idx_pin_attuale = grid.curPos
		CntTmpIndex = lst.SelectedIndex
        ' The first collection item serves only as a template to read limits such as NModMAX. When
        ' the current module number equals that limit, no change is made.
        It = New CLinUsc(items.Item(1)) '1 variable ty fittizio
        If LclModulo.Numero = It.NModMAX Then Exit Sub
		
		
		
		
        If grid.curValue <> "" Then
            ' The cell text begins with the item code, for example "L05", and its last two
            ' characters give the item number, 5 here.
            strCodeLU = VB6.Format(VB.Left(grid.curValue, 3))
            intNumLU = Convert.ToUInt16(VB.Right(strCodeLU, 2))

            If lst.Text.Length > 0 Then
                ' In spite of its name, this holds the number of the item selected in the list,
                ' not of the item in the grid.
                intNumLU_In_Grid = Convert.ToUInt16(VB.Right(VB.Left(lst.Text, 3), 2))
            Else
                intNumLU_In_Grid = 0
            End If
            'Effettuo la rimozione nel caso in cui il pin sia già assegnato
            It = New CLinUsc(items.Item(strCodeLU))
            ' The freed item rejoins the list while the chosen one leaves it, so the old index
            ' would land on the freed item. For example, if the pin held L05 and the selection was
            ' L07 at index 2, the list becomes L01, L02, L05, L08 and index 3 selects L08.
            If ALFlag And intNumLU_In_Grid > intNumLU Then CntTmpIndex = CntTmpIndex + 1
            Call RimuoviLUModulo(It, grid)
		End If
		
		
		'Se mi trovo ad associare l'item posso procedere all'aggiunta
        If ALFlag Then  'Questo fix evita l'errore che si sviluppa quando vuoi rimuovere un IN assegnato a 2 Mors
            Try
                ' The collection key is the list text's first three characters. If no match is
                ' found or nothing is selected, the lookup throws and the add step is skipped.
                It = New CLinUsc(items.Item(VB.Left(lst.Text, 3)))
            Catch ex As Exception
                It = Nothing
            End Try


            If Not It Is Nothing Then
                Call AggiungiLUModulo(It, grid, lst)
            End If
        End If
		
		'Inizializzo la listbox delle linee associabili
        InitLUAssociabili(CntTmpIndex, lst, items)
        ' The cursor is restored relative to where the operation started, because the removal and
        ' refresh steps may have changed it.
        grid.curPos = idx_pin_attuale + currPosUpd

	End Sub
	
    Sub InitLUAssociabili(ByVal selitem As Integer, ByVal lst As System.Windows.Forms.ListBox, ByRef IO As Collection)
        Dim LocalLU As Object
        Dim itm As CLinUsc
		
		lst.Items.Clear()
        For Each LocalLU In IO
            itm = New CLinUsc(LocalLU)
            ' Only items numbered within NMAX and not yet placed are offered. The entry text
            ' starts with the three-character key that AssociaLUModulo uses to look the item up.
            If itm.Numero <= itm.NMAX Then
                If Not itm.Definita Then
                    lst.Items.Add(itm.IDtype & itm.Numero.ToString("00") & " : " & itm.Nome & " - " & itm.IDChar & itm.Numero.ToString("00"))
                End If
            End If
        Next LocalLU
		If lst.Items.Count > 0 Then
			' A start index past the end falls back to the first entry; a negative start index
			' passes through and leaves nothing selected.
			If selitem < lst.Items.Count Then
				lst.SelectedIndex = selitem
			Else
				lst.SelectedIndex = 0
			End If
		Else
			lst.SelectedIndex = -1
		End If
		
	End Sub
	
	Sub RiempigrdModulo(ByRef grid As CDataPinsView, ByRef items As Collection, ByRef NodoCorrente As TreeNode)
		
		Dim CntMor As Short
		Dim It As CLinUsc
		Dim LclNode As TreeNode
		
		Dim confgrid As CDataPinsView
		
		' The first item is used only to read per-type layout values: the column title, the
		' terminal prefix and the terminal count for LclModulo.
		It = New CLinUsc(items.Item(1)) 'passo una variabile fittizia che verrà sovrascritta nel corpo del Sub
		confgrid = grid
        With confgrid
            .Rows.Clear()
            .Columns.Clear()
            .Columns.Add("Column", It.ColTitle)
            ' There is one read-only row per terminal, headed with the prefix plus a two-digit
            ' number, so that cells change only through the assign and remove handlers.
            For CntMor = 1 To It.NumMorsetti(LclModulo)
                .Rows.Add(New String() {""})
                .Rows(CntMor - 1).HeaderCell.Value = It.IDMoresetto & CntMor.ToString("00")
                .Rows(CntMor - 1).Cells(0).ReadOnly = True
            Next CntMor

        End With

		
		grid = confgrid
		
		Call DataGridView_NotSortable(grid)
		'mantiene per compatibilità (è utile per la gestione degli input ibridi
        LclNode = NodoCorrente.FirstNode
        If (Not LclNode Is Nothing) Then
            Do
                ' Each child node's text ends with the item's three-character collection key.
                It = New CLinUsc(items.Item(VB.Right(LclNode.Text, 3)))
                If Not It Is Nothing Then
                    ' An item is drawn only if it is defined, sits on this module, and has a pin
                    ' number inside the grid. Its cell text uses the same format as the assignable
                    ' list, so it can be parsed back by AssociaLUModulo.
                    If It.Definita And (It.Indice > 0) And (It.Indice <= grid.RowCount) And (It.Modulo = LclModulo.Numero) Then
                        If It.Indice <> 255 Then
                            grid(It.Indice - 1) = It.IDtype & It.Numero.ToString("00") & " : " & It.Nome & " - " & It.IDChar & It.Numero.ToString("00")
                        End If
                    End If
                End If
                LclNode = LclNode.NextNode
            Loop While Not (LclNode Is Nothing)
        End If
	End Sub
	
End Class
