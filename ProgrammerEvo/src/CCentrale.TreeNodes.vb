' Builds the TreeView branches for one control panel, keyed by the panel's IDChar plus the
' two-digit form of frmKey. AggiungiNodo fills the area tree according to the access level and an
' options value. AggiungiNodoHW fills the hardware tree: it first creates or reuses the panel root
' and its group children, then asks each keyboard, module, line, output, inserter and external
' module to add itself under the matching group. Lines and outputs can only attach after their
' parent module nodes exist, so the module loops must run first.
Imports UserCE64T

Partial Friend Class CCentrale


#Region "Costanti"

#End Region
#Region "Private"

#End Region
#Region "Public"

    Public Overloads Sub AggiungiNodo(ByRef frmKey As String, ByRef tvwCorr As TreeView, ByRef opLivello As COperatore.CE64TLivelli, ByRef opOpzioni As Short)
        Dim pan As TreeNode
        Dim Area As CArea

        ' Reuse the panel root if an earlier call already created it; otherwise create it with a
        ' label built from the panel model, name, description and serial number.
        pan = modCE64.FindNode(tvwCorr.Nodes, mPanel.IDChar & Format(frmKey, "00"), True)
        If pan Is Nothing Then
            pan = tvwCorr.Nodes.Add(mPanel.IDChar & Format(frmKey, "00"), Pelromex.Utils.GetModelloCentraleString(fmainform.Modello) & ":" & Trim(mPanel.Nome) & " - " & Trim(mPanel.Descrizione) & " - " & "SN: " & Trim(mProgrammer.NumeroSeriale.ToString), 1)
        End If
        If pan Is Nothing Then Exit Sub
        Select Case opLivello
            Case 0 'operatore
            Case 1 'installatore
                pan.Nodes.Add("XY", GetLocaleString(IDLingua, "str1288"), 21) 's-xx: Gestione Aree Comuni     
        End Select

        ' At operator level every defined area is added. At any other level an area is added only
        ' if it has no dependency and either the level is 1 or its number equals opOpzioni. For
        ' example, at level 2 with opOpzioni = 3, only area 3 is added, and only when its
        ' Dipendenza is 0.
        For Each Area In mAree
            If Area.Definita Then
                If opLivello = 0 Then 'Operatore
                    Area.AggiungiNodo(tvwCorr, pan, opLivello, opOpzioni)
                Else
                    If opLivello = 1 Or Area.Numero = opOpzioni Then
                        If Area.Dipendenza = 0 Then Area.AggiungiNodo(tvwCorr, pan, opLivello, opOpzioni)
                    End If
                End If

            End If
        Next

        ' Areas with a dependency are skipped by the loop above, so at operator level they go
        ' through AggiungiAreeComuni instead.
        If opLivello = 0 Then 'Operatore
            For Each Area In mAree
                If Area.Definita Then
                    If Area.Dipendenza > 0 Then AggiungiAreeComuni(tvwCorr, Area)
                End If
            Next
        End If


    End Sub

    Public Overloads Sub AggiungiNodoHW(ByRef frmKey As String, ByRef tvwCorr As TreeView)
        Dim Irp As TreeNode
        Dim Lin As CLinea
        Dim Usc As CUscita
        Dim Tas As CTastiera
        Dim Ins As CInseritore
        Dim Mod_Extern As CModuloEsterno
        Dim node As TreeNode
        Dim Chiave_padre As String
        Dim Chiave As String
        Dim IRPnode As TreeNode
        Dim stringa As String
        Dim OUTnode As TreeNode
        Dim Mod_IO As CModuloInOut

        ' The group children are created only together with a new root, so a call that reuses an
        ' existing root relies on the groups already being there.
        Irp = modCE64.FindNode(tvwCorr.Nodes, mPanel.IDChar & Format(frmKey, "00"), True)
        If Irp Is Nothing Then 'se non esiste lo aggiungo
            Irp = tvwCorr.Nodes.Add(mPanel.IDChar & Format(frmKey, "00"), Trim(mPanel.Nome) & " -" & Trim(mPanel.Descrizione), 0)
            Irp.Nodes.Add("T" & Irp.Name, GetLocaleString(IDLingua, "str1080"), 14) 'Tastiere
            Irp.Nodes.Add("C" & Irp.Name, GetLocaleString(IDLingua, "str1081"), 15) 'Colonna (inseritori)
            Irp.Nodes.Add("I" & Irp.Name, GetLocaleString(IDLingua, "str1082"), 3)  'Moduli Ingressi
            Irp.Nodes.Add("O" & Irp.Name, GetLocaleString(IDLingua, "str1083"), 3)  'Moduli Uscite
        End If
        'aggiungo il nodo dei moduli wireless
        Irp.Nodes.Add("W" & Irp.Name, GetLocaleString(IDLingua, "str1767"), 36)  'wireless

        Chiave_padre = "I" & Irp.Name
        Chiave = "IY" & Format(frmKey, "00")

        For Each node In tvwCorr.Nodes
            stringa = tvwCorr.Nodes.ToString
        Next node


        ' Each group node is looked up by its letter prefix followed by "Y" and the two-digit key.
        ' Every later search runs under whichever group IRPnode was last set to.
        IRPnode = FindNode(Irp.Nodes, "TY" & Format(frmKey, "00"), True)
        For Each Tas In mTastiere
            Tas.AggiungiNodo(tvwCorr, IRPnode)
        Next Tas

        ' Only wired input modules are attached here.
        IRPnode = FindNode(Irp.Nodes, "IY" & Format(frmKey, "00"), True)
        For Each Mod_IO In mModuliInput
            If Mod_IO.Wireless = False Then
                 Mod_IO.AggiungiNodo(tvwCorr, IRPnode)
            End If    
        Next

        ' Each line goes under its own input module node, which is found by "I" plus the two-digit
        ' ModuloIngressi. Lines numbered above NMAX_LINEE, and lines whose module node is not
        ' found, are left out.
        For Each Lin In mLinee
            If Lin.Numero <= NMAX_LINEE Then
                Dim LineaNODO As TreeNode
                LineaNODO = FindNode(IRPnode.Nodes, "I" & Format(Lin.ModuloIngressi, "00"), True)
                If Not LineaNODO Is Nothing Then Lin.AggiungiNodo(tvwCorr, LineaNODO)
            End If
        Next Lin

        ' Wired output modules are attached first, so the output search below can find the "O"
        ' plus ModuloUscite node for each output.
        IRPnode = FindNode(Irp.Nodes, "OY" & Format(frmKey, "00"), True)
        For Each Mod_IO In mModuliOutput
            If Mod_IO.Wireless = False Then
                 Mod_IO.AggiungiNodo(tvwCorr, IRPnode)
            End If    
        Next
        For Each Usc In mUscite
            OUTnode = FindNode(IRPnode.Nodes, "O" & Format(Usc.ModuloUscite, "00"), True)
            If Not OUTnode Is Nothing Then Usc.AggiungiNodo(tvwCorr, OUTnode)
        Next Usc

        IRPnode = FindNode(Irp.Nodes, "CY" & Format(frmKey, "00"), True)
        For Each Ins In mInseritori
            Ins.AggiungiNodo(tvwCorr, IRPnode)
        Next Ins

        ' If the panel model has wireless on board, external modules with number 0 are skipped. On
        ' other models every external module is added.
        IRPnode = FindNode(Irp.Nodes, "WY" & Format(frmKey, "00"), True)
        For Each Mod_Extern In mModPro
            If Pelromex.Utils.Has_Wireless_Onboard(CType(CInt(ModelloCentrale), Pelromex.Utils.PanelModel)) = True Then
                'il numero di MD 0 indica che non viene gestita la seriale di comunicazione esterna
                If Mod_Extern.Numero <> 0 Then Mod_Extern.AggiungiNodo(tvwCorr, IRPnode)
            Else
                Mod_Extern.AggiungiNodo(tvwCorr, IRPnode)
            End If
        Next Mod_Extern

    End Sub

#End Region

End Class
