' Keeps a partition's links and a user's partition lists in step across the form's list boxes, the
' configuration tree and the objects of the current panel. AssociaLineaPartizione moves a selected
' line or area label between the two lstLineeAssociate lists, sets or clears the partition's bit
' in that object's mask, adds or removes the matching tree node, and then calls
' InitListaSottoNodi. AssociaUtentePartizioni edits the user's two 1-based slot arrays,
' OrdinePartizioni and PartizioniDisinseribili, and then calls InitUtentePartizioni to rebuild the
' three lstUtentePartizioni lists from them. In those arrays each slot holds a partition number
' minus one, and 255 marks an empty slot. Each label is read by its first three characters, such
' as "P05", "L03" or "A02", which serve as the key into the panel's collections.
Imports Microsoft.VisualBasic.Compatibility
Imports Pelromex.Utils

Partial Friend Class frmDocument
    Inherits System.Windows.Forms.Form

#Region "Variabili locali per la gestione delle partizioni e dell'utente"


#End Region

#Region "ROUTINE GESTIONE PARTIZIONI"

    ' **********************************************************************************
    '   AssociaLineaPartizione
    ' Permette l'associazione o la dissociazione della linea alla partizione
    ' e quindi alle sue aree.
    ' INPUT: ALFlag - True associa, False dissocia
    ' **********************************************************************************
    Public Sub AssociaLineaPartizione(ByRef ALFlag As Boolean)
        Dim lndxBus As TreeNode
        Dim lstSource As ListBox
        Dim lstDest As ListBox

        ' Associating moves a label from list 1 to list 0, and dissociating moves it from list 0
        ' to list 1. The list box move below happens first, whatever the panel and tree updates
        ' then do.
        If ALFlag = True Then
            lstSource = lstLineeAssociate.Item(1)
            lstDest = lstLineeAssociate.Item(0)
        Else
            lstSource = lstLineeAssociate.Item(0)
            lstDest = lstLineeAssociate.Item(1)
        End If
        ' With nothing selected, nothing changes, and the sub-node refresh does not run either.
        If lstSource.SelectedIndex < 0 Then Exit Sub
        Dim strEtichetta As String = lstSource.Text

        lstDest.Items.Add(lstSource.Text)
        lstSource.Items.RemoveAt(lstSource.SelectedIndex)
        ' The first letter picks the kind, "L" for a line and "A" for an area, and the first three
        ' characters, e.g. "L05", are the collection key. Any other letter only moves the label.
        If Strings.Left(strEtichetta, 1) = "L" Then
            If CentraleCorrente IsNot Nothing Then LclLinea = CType(CentraleCorrente.Linee.Item(Strings.Left(strEtichetta, 3)), CLinea)
            If LclLinea IsNot Nothing Then
                'ricerca linea selezionata
                Dim Bitmask As Long = 2 ^ (LclPartizione.numero - 1)
                ' Each partition owns one bit: partition 1 is value 1, partition 3 is 2^2 = 4 and
                ' partition 8 is 128. Or sets that bit and And Not clears it, leaving the other
                ' partitions' bits alone.
                If ALFlag = True Then
                    ' When associating, the line's own node, e.g. "L05", must exist in the tree;
                    ' AggiungiNodo then places it under NodoCorrente.
                    lndxBus = FindNode(trvwCentrale.Nodes, "L" & VB6.Format(LclLinea.Numero, "00"), True)
                    If lndxBus IsNot Nothing Then
                        LclLinea.Partizione = LclLinea.Partizione Or Bitmask
                        LclLinea.AggiungiNodo(trvwCentrale, NodoCorrente)
                    End If
                Else
                    lndxBus = FindNode(trvwCentrale.Nodes, "L" & VB6.Format(LclPartizione.Numero, "00") & VB6.Format(LclLinea.Numero, "00"), True)
                    If lndxBus IsNot Nothing Then
                        LclLinea.Partizione = LclLinea.Partizione And (Not Bitmask)
                        LclLinea.EliminaNodo(trvwCentrale, lndxBus)
                    End If
                End If
            End If
        ElseIf Strings.Left(strEtichetta, 1) = "A" Then
            If CentraleCorrente IsNot Nothing Then LclArea = CType(CentraleCorrente.Aree.Item(Strings.Left(strEtichetta, 3)), CArea)
            If LclArea IsNot Nothing Then

                ' The area's own node, e.g. "A02", must exist before anything changes. The child
                ' added under NodoCorrente uses a key of partition number, partition area and area
                ' number, so 03, 01 and 02 give "A030102", with image index 26.
                lndxBus = FindNode(trvwCentrale.Nodes, "A" & VB6.Format(LclArea.Numero, "00"), True)
                If lndxBus IsNot Nothing Then
                    Dim Bitmask As Long = 2 ^ (LclPartizione.numero - 1)
                    If ALFlag = True Then
                        LclArea.PartAreaCom = LclArea.PartAreaCom Or Bitmask
                        NodoCorrente.Nodes.Add("A" & VB6.Format(LclPartizione.numero, "00") & VB6.Format(LclPartizione.area, "00") & VB6.Format(LclArea.Numero, "00"), strEtichetta, 26)
                    Else
                        ' Dissociation removes the node by that same six-digit key, so the two key
                        ' expressions must stay identical.
                        LclArea.PartAreaCom = LclArea.PartAreaCom And (Not Bitmask)
                        RemoveNodeByKey(trvwCentrale, "A" & VB6.Format(LclPartizione.numero, "00") & VB6.Format(LclPartizione.area, "00") & VB6.Format(LclArea.Numero, "00"))
                    End If
                End If
            End If
        End If
        ' Runs on every path past the selection check, including labels that were only moved.
        InitListaSottoNodi()
    End Sub

    Public Sub AssociaUtentePartizioni(ByVal ALFlag As Short)

        ' Slot indices and positions are Byte. Slots are 1-based, while list box indices are
        ' 0-based.
        Dim lngNumeroPartizione As Byte
        Dim lngIndiceUtentePartizioni As Byte
        Dim LocLPartizione As CPartizione
        If CentraleCorrente Is Nothing Then Exit Sub

        ' For the CE64 and CT families the sub returns without touching slots or lists.
        Select Case fmainform.FamigliaCentrale
            Case PanelFamily.CE64, PanelFamily.CT
                Exit Sub
        End Select
        ' The first list with a selection picks the branch, checked in the order 0, 1, 2. ALFlag
        ' must then match it: 0 and 2 add from list 0, 1 removes from list 1, and 3 removes from
        ' list 2. Any other pairing changes no slot.
        If lstUtentePartizioni.Item(0).SelectedIndex >= 0 Then
            LocLPartizione = CType(CentraleCorrente.Partizioni.Item(Strings.Left(lstUtentePartizioni.Item(0).Text, 3)), CPartizione)

            If LocLPartizione IsNot Nothing Then
                Select Case ALFlag
                    Case 0
                        ' The duplicate check scans only as many slots as list 1 holds, so it
                        ' relies on list 1 mirroring the filled leading slots. A duplicate ends
                        ' the sub with no refresh and keeps list 0's selection.
                        For lngIndiceUtentePartizioni = 1 To lstUtentePartizioni.Item(1).Items.Count
                            If LclUtente.OrdinePartizioni(lngIndiceUtentePartizioni) = LocLPartizione.Numero - 1 Then
                                Exit Sub
                            End If
                        Next lngIndiceUtentePartizioni
                        ' The new entry goes in the slot after the last filled one, so with 3
                        ' entries it lands in slot 4. When the list is already at NMAX_PARTIZIONI,
                        ' nothing is written.
                        lngNumeroPartizione = lstUtentePartizioni.Item(1).Items.Count + 1
                        If lngNumeroPartizione <= NMAX_PARTIZIONI Then
                            LclUtente.OrdinePartizioni(lngNumeroPartizione) = LocLPartizione.Numero - 1
                        End If
                    Case 2
                        For lngIndiceUtentePartizioni = 1 To lstUtentePartizioni.Item(2).Items.Count
                            If LclUtente.PartizioniDisinseribili(lngIndiceUtentePartizioni) = LocLPartizione.Numero - 1 Then
                                Exit Sub
                            End If
                        Next lngIndiceUtentePartizioni
                        lngNumeroPartizione = lstUtentePartizioni.Item(2).Items.Count + 1
                        If lngNumeroPartizione <= NMAX_PARTIZIONI Then
                            LclUtente.PartizioniDisinseribili(lngNumeroPartizione) = LocLPartizione.Numero - 1
                        End If
                End Select
            End If
            ' Clearing list 0's selection lets a later call reach the removal branches, since list
            ' 0 is checked first.
            lstUtentePartizioni.Item(0).SelectedIndex = -1
            LocLPartizione = Nothing
        ElseIf lstUtentePartizioni.Item(1).SelectedIndex >= 0 Then
            LocLPartizione = CType(CentraleCorrente.Partizioni.Item(Strings.Left(lstUtentePartizioni.Item(1).Text, 3)), CPartizione)
            If LocLPartizione IsNot Nothing Then
                Select Case ALFlag
                    Case 1
                        ' SelectedIndex is 0-based, so slot index+1 holds the removed entry. Each
                        ' later slot shifts down one and the last becomes 255. For example, slots
                        ' 4, 7, 2, 255 with index 1 selected become 4, 2, 255, 255.
                        lngIndiceUtentePartizioni = lstUtentePartizioni.Item(1).SelectedIndex
                        lstUtentePartizioni.Item(1).Items.RemoveAt(lngIndiceUtentePartizioni)
                        For lngNumeroPartizione = lngIndiceUtentePartizioni + 1 To NMAX_PARTIZIONI
                            LclUtente.OrdinePartizioni(lngNumeroPartizione) = LclUtente.OrdinePartizioni(lngNumeroPartizione + 1)
                        Next lngNumeroPartizione
                        LclUtente.OrdinePartizioni(Costanti.NMAX_PARTIZIONI) = 255
                End Select
            End If
            LocLPartizione = Nothing
        ElseIf lstUtentePartizioni.Item(2).SelectedIndex >= 0 Then
            LocLPartizione = CType(CentraleCorrente.Partizioni.Item(Strings.Left(lstUtentePartizioni.Item(2).Text, 3)), CPartizione)
            If LocLPartizione IsNot Nothing Then
                Select Case ALFlag
                    Case 3
                        ' Same removal and shift as above, applied to PartizioniDisinseribili.
                        lngIndiceUtentePartizioni = lstUtentePartizioni.Item(2).SelectedIndex
                        lstUtentePartizioni.Item(2).Items.RemoveAt(lngIndiceUtentePartizioni)
                        For lngNumeroPartizione = lngIndiceUtentePartizioni + 1 To NMAX_PARTIZIONI
                            LclUtente.PartizioniDisinseribili(lngNumeroPartizione) = LclUtente.PartizioniDisinseribili(lngNumeroPartizione + 1)
                        Next lngNumeroPartizione
                        LclUtente.PartizioniDisinseribili(Costanti.NMAX_PARTIZIONI) = 255
                End Select
            End If
            LocLPartizione = Nothing
        End If
        ' Rebuilds all three lists after every branch that doesn't exit early.
        InitUtentePartizioni()
    End Sub

    ''' <summary>
    ''' Rebuilds the three lists from LclUtente and enables the buttons and lists to match. Both
    ''' this and AssociaUtentePartizioni do nothing for the CE64 and CT families.
    ''' </summary>
    Public Sub InitUtentePartizioni()

        Dim lngIndiceUtentePartizioni As Byte
        Dim lngIndiceComandi As Byte

        Dim objLocPartizione As CPartizione
        Dim obLocCPartizione As CPartizione

        If CentraleCorrente Is Nothing Then Exit Sub

        Select Case fmainform.FamigliaCentrale
            Case PanelFamily.CE64, PanelFamily.CT
                Exit Sub
        End Select

        'CARICAMENTO CONTENUTO DELLE LISTE
        '1) tutte le partizioni di competenza dell'utente
        lstUtentePartizioni.Item(0).Items.Clear() ' Clear the list box
        ' List 0 is built in slot order. At the first empty slot (255), the remaining assigned
        ' partitions of the user's area are appended both to the list and to OrdinePartizioni, so
        ' this refresh also writes into the user's order.
        For lngIndiceUtentePartizioni = 1 To NMAX_PARTIZIONI
            If LclUtente.OrdinePartizioni(lngIndiceUtentePartizioni) = 255 Then
                For Each objLocPartizione In CentraleCorrente.Partizioni
                    If objLocPartizione.Assegnata = True Then
                        If LclUtente.Area = objLocPartizione.Area Then
                            ' With no slot filled yet, the first matching partition goes straight
                            ' into slot 1.
                            If lngIndiceUtentePartizioni = 1 Then
                                lstUtentePartizioni.Item(0).Items.Add("P" & VB6.Format(objLocPartizione.Numero, "00") & " : " & objLocPartizione.Nome)
                                LclUtente.OrdinePartizioni(lngIndiceUtentePartizioni) = objLocPartizione.Numero - 1
                                lngIndiceUtentePartizioni = lngIndiceUtentePartizioni + 1
                            Else
                                ' Otherwise the partition is compared with each filled slot and
                                ' added only when the last filled slot is reached without a match.
                                ' The For bound was fixed on entry, so raising the slot index
                                ' inside doesn't extend this loop.
                                For lngIndiceComandi = 1 To lngIndiceUtentePartizioni - 1
                                    obLocCPartizione = CType(CentraleCorrente.Partizioni.Item("P" & VB6.Format(LclUtente.OrdinePartizioni(lngIndiceComandi) + 1, "00")), CPartizione)
                                    If objLocPartizione.Numero = obLocCPartizione.Numero Then
                                        obLocCPartizione = Nothing
                                        Exit For
                                    Else
                                        If lngIndiceComandi = lngIndiceUtentePartizioni - 1 Then
                                            lstUtentePartizioni.Item(0).Items.Add("P" & VB6.Format(objLocPartizione.Numero, "00") & " : " & objLocPartizione.Nome)
                                            LclUtente.OrdinePartizioni(lngIndiceUtentePartizioni) = objLocPartizione.Numero - 1
                                            lngIndiceUtentePartizioni = lngIndiceUtentePartizioni + 1
                                            obLocCPartizione = Nothing
                                        End If
                                    End If
                                Next lngIndiceComandi
                            End If
                        End If
                    End If
                Next objLocPartizione
                ' After the appending pass, no further slots are read.
                Exit For
            Else
                ' A filled slot holds the number minus one, so a value of 4 gives the key "P05". A
                ' failed lookup is treated as no partition.
                Try
                    objLocPartizione = CType(CentraleCorrente.Partizioni.Item("P" & VB6.Format(LclUtente.OrdinePartizioni(lngIndiceUtentePartizioni) + 1, "00")), CPartizione)
                Catch ex As Exception
                    objLocPartizione = Nothing
                End Try
                ' Only partitions that are assigned and belong to the user's area go into list 0,
                ' even when their slot is filled.
                If objLocPartizione IsNot Nothing Then
                    If objLocPartizione.Assegnata Then
                        If LclUtente.Area = objLocPartizione.Area Then
                            lstUtentePartizioni.Item(0).Items.Add("P" & VB6.Format(objLocPartizione.Numero, "00") & " : " & objLocPartizione.Nome)
                        End If
                    End If
                End If
                objLocPartizione = Nothing
            End If
        Next lngIndiceUtentePartizioni
        '2) tutte le partizioni inseribili aventi ordine definito
        lstUtentePartizioni.Item(1).Items.Clear() ' Clear the list box
        ' Bit value 2 of MaskAttivazioni gates list 1 and its buttons. With that bit clear they
        ' are disabled, but the slots are left as they are.
        If (LclUtente.MaskAttivazioni And 2) = 2 Then
            For lngIndiceUtentePartizioni = 1 To NMAX_PARTIZIONI
                If LclUtente.OrdinePartizioni(lngIndiceUtentePartizioni) <> 255 Then
                    objLocPartizione = CType(CentraleCorrente.Partizioni.Item("P" & VB6.Format(LclUtente.OrdinePartizioni(lngIndiceUtentePartizioni) + 1, "00")), CPartizione)
                    If objLocPartizione IsNot Nothing Then
                        lstUtentePartizioni.Item(1).Items.Add("P" & VB6.Format(objLocPartizione.Numero, "00") & " : " & objLocPartizione.Nome)
                    End If
                    objLocPartizione = Nothing
                End If
            Next lngIndiceUtentePartizioni
            ' Add needs something in list 0 and room in list 1, and remove needs list 1 to be
            ' non-empty.
            cmdUtentePartizioni.Item(0).Enabled = (lstUtentePartizioni.Item(0).Items.Count > 0) And (lstUtentePartizioni.Item(1).Items.Count < NMAX_PARTIZIONI)
            cmdUtentePartizioni.Item(1).Enabled = (lstUtentePartizioni.Item(1).Items.Count > 0)
            lstUtentePartizioni.Item(1).Enabled = (lstUtentePartizioni.Item(1).Items.Count > 0)
        Else
            cmdUtentePartizioni.Item(0).Enabled = False
            cmdUtentePartizioni.Item(1).Enabled = False
            lstUtentePartizioni.Item(1).Enabled = False
        End If
        '3) tutte le partizioni disinseribili aventi ordine definito
        lstUtentePartizioni.Item(2).Items.Clear() ' Clear the list box
        ' List 2 mirrors list 1 using PartizioniDisinseribili, gated by bit value 2 of
        ' MaskDisattivazioni, and drives buttons 2 and 3 and the up-down control.
        If (LclUtente.MaskDisattivazioni And 2) = 2 Then
            For lngIndiceUtentePartizioni = 1 To NMAX_PARTIZIONI
                If LclUtente.PartizioniDisinseribili(lngIndiceUtentePartizioni) <> 255 Then
                    objLocPartizione = CType(CentraleCorrente.Partizioni.Item("P" & VB6.Format(LclUtente.PartizioniDisinseribili(lngIndiceUtentePartizioni) + 1, "00")), CPartizione)
                    If objLocPartizione IsNot Nothing Then
                        lstUtentePartizioni.Item(2).Items.Add("P" & VB6.Format(objLocPartizione.Numero, "00") & " : " & objLocPartizione.Nome)
                    End If
                    objLocPartizione = Nothing
                End If
            Next lngIndiceUtentePartizioni
            cmdUtentePartizioni.Item(2).Enabled = (lstUtentePartizioni.Item(0).Items.Count > 0) And (lstUtentePartizioni.Item(2).Items.Count < NMAX_PARTIZIONI)
            cmdUtentePartizioni.Item(3).Enabled = (lstUtentePartizioni.Item(2).Items.Count > 0)
            lstUtentePartizioni.Item(2).Enabled = (lstUtentePartizioni.Item(2).Items.Count > 0)

            _UpDownUtentePartizioni_1.Enabled = lstUtentePartizioni.Item(2).Items.Count > 0
        Else
            cmdUtentePartizioni.Item(2).Enabled = False
            cmdUtentePartizioni.Item(3).Enabled = False
            lstUtentePartizioni.Item(2).Enabled = False

            _UpDownUtentePartizioni_1.Enabled = False
        End If
    End Sub
#End Region

End Class
