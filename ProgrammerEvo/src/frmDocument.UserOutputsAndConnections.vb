' Edits the panel held in CentraleCorrente through the form's shared working objects (LclUtente,
' LclUscita, LclCanale, LclAzione, LclTastiera, LclConnessione), which callers must set before
' each routine runs. The routines fill the output and channel pick lists, mark event tree nodes,
' load the action and super-key combos, and keep connection bitmasks in step with the tree. Most
' routines exit early unless the panel family is DEFENDER. Channel and connection numbers map into
' bytes and bits as byte (n-1)\8+1 and bit (n-1) Mod 8. The user output lists are kept in the same
' order as the UsciteControllabili slots.
Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic.Compatibility
Imports ProgrammerEvo.Pelromex.Utils
Partial Friend Class frmDocument
    Inherits System.Windows.Forms.Form

    'Utente
    'Uscita
    'Tastiera
    'Azione
    'Canale
    ' gestione connessioni

    Public Sub InitCmbSupertasto()
        Dim i As Short
        Dim n As Short

        ' Only DEFENDER panels have super-keys, so other families leave both combos untouched.
        If fmainform.FamigliaCentrale <> PanelFamily.DEFENDER Then Exit Sub
        For n = 0 To 1
            cmbAzioneSuperTasto(n).Items.Clear()
            ' Fills both super-key action combos with the eight localized strings numbered 1444 to
            ' 1451, placed at indices 0 to 7. The item index is the action code that the combo
            ' selects.
            For i = 0 To 7 ' per ora non gestisco reset
                cmbAzioneSuperTasto(n).Items.Insert(i, GetLocaleString(IDLingua, "str" & CStr(1444 + i)))
            Next i
            If cmbAzioneSuperTasto(n).Items.Count = 0 Then
                cmbAzioneSuperTasto(n).Enabled = False
                cmbCmdSuperTasto(n).Items.Clear()
                cmbCmdSuperTasto(n).Enabled = False
            End If
        Next n

    End Sub

    ''' <summary>
    ''' Clears the current user: removes its tree node, empties its slot arrays, then marks it
    ''' inactive with area 0.
    ''' </summary>
    Public Sub AggiornaUtente()
        Dim i As Short

        ' The node key is "XU" plus the two-digit user number, so user 7 is found as "XU07".
        LclUtente.EliminaNodo(trvwCentrale, FindNode(trvwCentrale.Nodes, "XU" & VB6.Format(LclUtente.Numero, "00"), True))

        ' &HFF marks an empty slot. InitUtenteUscite skips slots holding it, so after this reset
        ' the user has no partitions and no controllable outputs.
        If fmainform.FamigliaCentrale = PanelFamily.DEFENDER Then
            ' RESETTA LE PARTIZIONI E LE USCITE
            For i = 1 To NMAX_PARTIZIONI
                LclUtente.OrdinePartizioni(i) = &HFF
                LclUtente.Partizioni(i) = &HFF
                LclUtente.PartizioniDisinseribili(i) = &HFF
            Next i
            For i = 1 To NMAX_USCITE_MANUALI
                LclUtente.UsciteControllabili(i) = &HFF
            Next i
            'fine
        End If
        LclUtente.Attivo = False

        LclUtente.Area = 0
    End Sub

    ''' <summary>
    ''' Moves the selected output between the available list (index 0) and the assigned list (index
    ''' 1). ALFlag 0 assigns and ALFlag 1 unassigns. A selection in the available list is checked
    ''' first and wins.
    ''' </summary>
    Public Sub AssociaUtenteUscite(ByVal ALFlag As Short)

        Dim nIndiceScelto As Short
        Dim nUscita As Byte
        Dim nIndex As Byte

        ' Assigning appends the output to the first free slot of UsciteControllabili. This only
        ' stays correct because the slots are packed without gaps.
        If lstUtenteUscita(0).SelectedIndex >= 0 Then
            'ASSOCIA USCITA //
            nIndiceScelto = lstUtenteUscita(0).SelectedIndex
            If Not (CentraleCorrente Is Nothing) Then
                ' The first three characters of a list item ("U05 - ...") form the collection key.
                ' If no panel is loaded, LclUscita keeps whatever value it had before.
                LclUscita = CentraleCorrente.Uscite(Strings.Left(lstUtenteUscita(0).Text, 3))
            End If
            If Not (LclUscita Is Nothing) Then
                Select Case ALFlag
                    Case 0
                        ' The next slot is the assigned count plus one. With two outputs already
                        ' assigned, U05 goes into slot 3 and stores 4, because slots hold the
                        ' zero-based output number.
                        nUscita = lstUtenteUscita(1).Items.Count + 1
                        If nUscita <= NMAX_USCITE_MANUALI Then
                            LclUtente.UsciteControllabili(nUscita) = LclUscita.Numero - 1

                            lstUtenteUscita(0).Items.RemoveAt(nIndiceScelto)

                            lstUtenteUscita(1).Items.Add("U" & VB6.Format(LclUscita.Numero, "00") & " - " & LclUscita.Nome & " - " & LclUscita.IDChar & VB6.Format(LclUscita.Numero, "00"))
                            ' NUsciteRem is clamped to the range 0 to NMAX_USCITE_MANUALI and
                            ' shown in txtUtenti(8).
                            If LclUtente.NUsciteRem < NMAX_USCITE_MANUALI Then
                                LclUtente.NUsciteRem += 1
                            End If
                            txtUtenti(8).Text = LclUtente.NUsciteRem
                        End If
                End Select
            End If
            lstUtenteUscita(0).SelectedIndex = -1
            ' Clearing LclUscita means a later call made without a loaded panel cannot act on this
            ' output again.
            LclUscita = Nothing
            'FINE ASSOCIA USCITA

        ElseIf lstUtenteUscita(1).SelectedIndex >= 0 Then
            'DISASSOCIA USCITA *******
            If Not (CentraleCorrente Is Nothing) Then
                LclUscita = CentraleCorrente.Uscite(Strings.Left(lstUtenteUscita(1).Text, 3))
            End If
            If Not (LclUscita Is Nothing) Then
                Select Case ALFlag
                    Case 1
                        ' The assigned list mirrors the slots, so list index i is slot i+1.
                        ' Removing index 1 empties slot 2.
                        nUscita = lstUtenteUscita(1).SelectedIndex
                        ' Each later slot is shifted down by one so the slots stay packed. Then
                        ' the last slot is set to &HFF, because its value has already been copied
                        ' down.
                        lstUtenteUscita(1).Items.RemoveAt(nUscita)

                        'Shifto le uscite all'indietro
                        For nIndex = (nUscita + 1) To NMAX_USCITE_MANUALI - 1
                            LclUtente.UsciteControllabili(nIndex) = LclUtente.UsciteControllabili(nIndex + 1)
                        Next nIndex

                        LclUtente.UsciteControllabili(NMAX_USCITE_MANUALI) = &HFF

                        lstUtenteUscita(0).Items.Add("U" & VB6.Format(LclUscita.Numero, "00") & " - " & LclUscita.Nome & " - " & LclUscita.IDChar & VB6.Format(LclUscita.Numero, "00"))
                        If LclUtente.NUsciteRem > 0 Then
                            LclUtente.NUsciteRem -= 1
                        End If
                        txtUtenti(8).Text = LclUtente.NUsciteRem
                End Select
            End If

            LclUscita = Nothing
            'FINE DISASSOCIA USCITA
        End If

    End Sub

    ''' <summary>
    ''' Rebuilds both output lists for LclUtente from the panel. This must run whenever the user's
    ''' slots change outside AssociaUtenteUscite.
    ''' </summary>
    Public Sub InitUtenteUscite()
        Dim i As Byte
        Dim nUscita As CUscita
        Dim u As CUscita
        Dim AggiungiUscitaManuale As Boolean
        Dim sNumeroUscita As String

        If Not (CentraleCorrente Is Nothing) Then
            lstUtenteUscita(0).Items.Clear()
            For Each nUscita In CentraleCorrente.Uscite
                LclUscita = nUscita
                ' An output is offered only if it is assigned, within NMAX_USCITE, in the user's
                ' area (or in area 255, which matches any area), manual, and not already held in a
                ' slot.
                If (LclUscita.Assegnata And LclUscita.Numero <= NMAX_USCITE) Then
                    If LclUtente.Area = LclUscita.Area Or LclUscita.Area = 255 Then
                        If LclUscita.Manuale Then
                            AggiungiUscitaManuale = True
                            For i = 1 To NMAX_USCITE_MANUALI
                                ' Slot values are zero-based, so adding 1 rebuilds the key. An
                                ' empty &HFF slot gives a number that Contains rejects.
                                sNumeroUscita = "U" & VB6.Format(LclUtente.UsciteControllabili(i) + 1, "00")
                                If CentraleCorrente.Uscite.Contains(sNumeroUscita) Then
                                    u = CentraleCorrente.Uscite(sNumeroUscita)
                                    If Not (u Is Nothing) Then
                                        If u.Numero = LclUscita.Numero Then AggiungiUscitaManuale = False
                                    End If
                                End If
                            Next i
                            If AggiungiUscitaManuale Then
                                lstUtenteUscita(0).Items.Add("U" & VB6.Format(LclUscita.Numero, "00") & " - " & _
                                                             LclUscita.Nome & " - " & LclUscita.IDChar & VB6.Format(LclUscita.Numero, "00"))
                            End If
                        End If
                    End If
                End If
            Next nUscita

            ' The assigned list is rebuilt in slot order, not in collection order.
            ' AssociaUtenteUscite relies on this when it maps a list index to a slot.
            lstUtenteUscita(1).Items.Clear()
            For i = 1 To NMAX_USCITE_MANUALI
                If LclUtente.UsciteControllabili(i) <> &HFF Then
                    LclUscita = CentraleCorrente.Uscite("U" & VB6.Format(LclUtente.UsciteControllabili(i) + 1, "00"))
                    If Not (LclUscita Is Nothing) Then
                        lstUtenteUscita(1).Items.Add("U" & VB6.Format(LclUscita.Numero, "00") & " - " & Trim(LclUscita.Nome) & " - " & LclUscita.IDChar & VB6.Format(LclUscita.Numero, "00"))
                    End If
                End If
            Next i
        End If

    End Sub

    ''' <summary>
    ''' Marks with image 1 every event node linked to LclUscita, together with its parent and any
    ''' grandparent, so marked events stay visible when the tree is collapsed.
    ''' </summary>
    Private Sub ImpostaEventiUscita()

        Dim n As Short
        Dim nodo As System.Windows.Forms.TreeNode

        If fmainform.FamigliaCentrale <> PanelFamily.DEFENDER Then Exit Sub

        ' An output with no events leaves the tree as it is.
        If LclUscita.NEventi <= 0 Then Exit Sub

        For n = 0 To LclUscita.NEventi - 1
            nodo = FindNode(trvwEvUscita(0).Nodes, LclUscita.GetEventiUscita(n), True)
            If Not (nodo Is Nothing) Then
                nodo.ImageIndex = 1
                nodo.Parent.ImageIndex = 1
                If Not (nodo.Parent.Parent Is Nothing) Then nodo.Parent.Parent.ImageIndex = 1
                nodo = Nothing
            End If
        Next n

    End Sub

    ''' <summary>
    ''' Marks the channel's own events in trvwEvCanale. It then marks the two "all lines" summary
    ''' nodes when every line in the channel's area already has its matching per-line node marked.
    ''' </summary>
    Private Sub ImpostaEventiCanale()

        Dim n As Short
        Dim nodo As System.Windows.Forms.TreeNode
        Dim nodo2 As System.Windows.Forms.TreeNode
        Dim Allarmata As Boolean
        Dim zona As CLinea = Nothing

        ' Tutte le zone allarmate
        ' Tutte le zone disallarmate
        ' Allarme zona

        If fmainform.FamigliaCentrale <> PanelFamily.DEFENDER Then Exit Sub

        ' Nothing is marked, including the summary nodes, unless the channel has at least one
        ' event.
        If LclCanale.NEventi > 0 Then
            For n = 0 To LclCanale.NEventi - 1
                nodo = FindNode(trvwEvCanale.Nodes, VB6.Format(LclCanale.GetEventiCanale(n)), True)
                If Not (nodo Is Nothing) Then
                    nodo.ImageIndex = 1
                    nodo.Parent.ImageIndex = 1
                    If Not (nodo.Parent.Parent Is Nothing) Then nodo.Parent.Parent.ImageIndex = 1
                    nodo = Nothing
                End If
            Next n

            ' Tutte le zone allarmate
            Allarmata = True
            For n = 1 To NMAX_LINEE
                If Not (CentraleCorrente Is Nothing) Then zona = CentraleCorrente.Linee("L" & VB6.Format(n, "00"))
                If Not (zona Is Nothing) Then
                    If zona.Assegnata Then
                        If zona.Area = LclCanale.Area Then
                            ' Per-line node keys are a prefix character followed by the zero-based
                            ' line index. Line L01 therefore uses index 0.
                            nodo2 = FindNode(trvwEvCanale.Nodes, Chr(&H2) & Chr(n - 1), True)
                            If nodo2.ImageIndex = -1 Then
                                Allarmata = False
                                Exit For
                            End If
                        End If
                    End If
                End If
            Next n
            ' Runs only after the per-line marking above, so it sees the marks just set from the
            ' channel's events.
            If Allarmata Then
                nodo2 = FindNode(trvwEvCanale.Nodes, "EV_ALLARME_LINEE_ALL_OFF", True)
                nodo2.ImageIndex = 1
            End If

            ' Tutte le zone allarmate
            Allarmata = True
            For n = 1 To NMAX_LINEE
                If Not (CentraleCorrente Is Nothing) Then zona = CentraleCorrente.Linee("L" & VB6.Format(n, "00"))
                If Not (zona Is Nothing) Then
                    If zona.Assegnata Then
                        If zona.Area = LclCanale.Area Then
                            nodo2 = FindNode(trvwEvCanale.Nodes, Chr(&H3) & Chr(n - 1), True)
                            If nodo2.ImageIndex = -1 Then
                                Allarmata = False
                                Exit For
                            End If
                        End If
                    End If
                End If
            Next n
            ' Same test as above, using the &H3-prefixed per-line nodes and the other summary
            ' node.
            If Allarmata Then
                nodo2 = FindNode(trvwEvCanale.Nodes, "EV_ALLARME_LINEE_ALL_ON", True)
                nodo2.ImageIndex = 1
            End If
        End If

    End Sub

    ''' <summary>
    ''' Lists active users with nonzero Tipo in the action's area. Each item's data holds the user
    ''' number.
    ''' </summary>
    Private Sub ImpostaUtenteAzione()

        Dim n As Short
        Dim utente As CUtente

        If Not (CentraleCorrente Is Nothing) Then
            If fmainform.FamigliaCentrale <> PanelFamily.DEFENDER Then Exit Sub
            cmbAzioneCMD.Items.Clear()
            n = 0
            For Each utente In CentraleCorrente.Utenti
                If LclAzione.Area = utente.Area Then
                    If utente.Attivo And utente.Tipo <> 0 Then
                        cmbAzioneCMD.Items.Add(utente.Nome)
                        ' n counts only the items actually added, so the item data stays aligned
                        ' with the item index.
                        VB6.SetItemData(cmbAzioneCMD, n, utente.Numero)
                        n = n + 1
                    End If
                End If
            Next utente
        End If

    End Sub

    ''' <summary>
    ''' Lists manual, defined outputs within NMAX_USCITE in the action's area (or area 255). Each
    ''' item's data holds the output number.
    ''' </summary>
    Private Sub ImpostaUscitaAzione()

        Dim n As Short
        Dim uscita As CUscita

        ' The combo is cleared before the panel check, so it ends up empty when no panel is
        ' loaded.
        cmbAzioneCMD.Items.Clear()
        n = 0
        If Not (CentraleCorrente Is Nothing) Then
            For Each uscita In CentraleCorrente.Uscite
                If uscita.Area = LclAzione.Area Or uscita.Area = 255 Then
                    If uscita.Definita And uscita.Numero <= NMAX_USCITE Then
                        If uscita.Manuale Then
                            cmbAzioneCMD.Items.Add(uscita.Nome & " - " & uscita.IDChar & VB6.Format(uscita.Numero, "00"))
                            VB6.SetItemData(cmbAzioneCMD, n, uscita.Numero)
                            n = n + 1
                        End If
                    End If
                End If
            Next uscita
        End If

    End Sub

    ''' <summary>
    ''' Lists every defined manual output within NMAX_USCITE as a choice for the super-key combo at
    ''' Index. The output number is stored as the item value, and areas are not filtered here.
    ''' </summary>
    Private Sub ImpostaSTastoUscita(ByRef Index As Short)

        Dim uscita As CUscita

        If Not (CentraleCorrente Is Nothing) Then
            If fmainform.FamigliaCentrale <> PanelFamily.DEFENDER Then Exit Sub
            cmbCmdSuperTasto(Index).Items.Clear()
            For Each uscita In CentraleCorrente.Uscite
                If uscita.Definita And uscita.Numero <= NMAX_USCITE And uscita.Manuale Then
                    cmbCmdSuperTasto(Index).Items.Add(New VB6.ListBoxItem(uscita.IDChar & VB6.Format(uscita.Numero, "00") & " - " & uscita.Nome, uscita.Numero))
                End If
            Next uscita
        End If

    End Sub

    ''' <summary>
    ''' Loads the fixed alarm choices for a super-key. The combo's Tag must hold a number, which is
    ''' the base for the localized string ids.
    ''' </summary>
    Private Sub ImpostaSTastoAllarme(ByRef Index As Short)

        Dim AllarmiAssociati(4) As Boolean
        Dim zona As CLinea = Nothing

        If fmainform.FamigliaCentrale <> PanelFamily.DEFENDER Then Exit Sub

        cmbCmdSuperTasto(Index).Items.Clear()
        ' Item values 0 to 4 take the strings Tag+4, Tag+1, Tag+2, Tag+3 and Tag+0 in that order.
        ' With Tag 100, value 0 shows string 104 and value 4 shows string 100.
        cmbCmdSuperTasto(Index).Items.Add(New VB6.ListBoxItem(GetLocaleString(IDLingua, "str" & CStr(4 + CDbl(cmbCmdSuperTasto(Index).Tag))), 0))
        cmbCmdSuperTasto(Index).Items.Add(New VB6.ListBoxItem(GetLocaleString(IDLingua, "str" & CStr(1 + CDbl(cmbCmdSuperTasto(Index).Tag))), 1))
        cmbCmdSuperTasto(Index).Items.Add(New VB6.ListBoxItem(GetLocaleString(IDLingua, "str" & CStr(2 + CDbl(cmbCmdSuperTasto(Index).Tag))), 2))
        cmbCmdSuperTasto(Index).Items.Add(New VB6.ListBoxItem(GetLocaleString(IDLingua, "str" & CStr(3 + CDbl(cmbCmdSuperTasto(Index).Tag))), 3))
        cmbCmdSuperTasto(Index).Items.Add(New VB6.ListBoxItem(GetLocaleString(IDLingua, "str" & CStr(0 + CDbl(cmbCmdSuperTasto(Index).Tag))), 4))
        ' A sixth choice with value 5 always follows at index 5, using string 1452.
        cmbCmdSuperTasto(Index).Items.Insert(5, New VB6.ListBoxItem(GetLocaleString(IDLingua, "str" & CStr(1452)), 5))

    End Sub

    ''' <summary>
    ''' Lists active users whose area is among the keypad's areas, for super-key 0. Users numbered
    ''' above NMAX_UTENTI are accepted up to eight places beyond it.
    ''' </summary>
    Private Sub ImpostaSTastoUtente()

        Dim u As CUtente
        Dim nAreaModificatore As Byte

        cmbCmdSuperTasto(0).Items.Clear()
        If Not (CentraleCorrente Is Nothing) Then
            For Each u In CentraleCorrente.Utenti
                If u.Attivo Then
                    If u.Numero <= (NMAX_UTENTI + 8) Then
                        ' The area becomes a single bit: area 3 gives 2^2 = 4. For area 0, 2^-1
                        ' rounds to 0, and that passes the And test for any keypad.
                        nAreaModificatore = CByte(2 ^ (u.Area - 1))
                        If (LclTastiera.AreeTastiera And nAreaModificatore) = nAreaModificatore Then
                            Dim IdxItem As Integer
                            IdxItem = cmbCmdSuperTasto(0).Items.Add(u.Nome)
                            ' Numbers above NMAX_UTENTI are moved up by NMAX_UTENTI_PROTOCOLLO -
                            ' NMAX_UTENTI. The first extra user therefore stores
                            ' NMAX_UTENTI_PROTOCOLLO + 1.
                            If u.Numero > NMAX_UTENTI Then
                                VB6.SetItemData(cmbCmdSuperTasto(0), IdxItem, CShort(u.Numero + NMAX_UTENTI_PROTOCOLLO - NMAX_UTENTI))
                            Else
                                VB6.SetItemData(cmbCmdSuperTasto(0), IdxItem, u.Numero)
                            End If
                        End If
                    End If
                End If
            Next u
        End If

    End Sub

    ''' <summary>
    ''' Re-files LclConnessione after an edit: removes its tree node, updates its bit in the dialler
    ''' mask, re-adds the node under its area, then reselects the former parent node.
    ''' </summary>
    Private Sub AggiornaConnessione()
        Dim nIDModulo As Short
        Dim nBit As Short
        Dim nod As System.Windows.Forms.TreeNode

        ' sono sul dispositivo
        If CentraleCorrente Is Nothing Then Exit Sub

        ' The parent is taken before the node is removed, so the selection can be restored
        ' afterwards.
        nod = FindNode(trvwCentrale.Nodes, "R" & VB6.Format(LclConnessione.Numero, "00"), True).Parent

        LclConnessione.EliminaNodo(trvwCentrale, FindNode(trvwCentrale.Nodes, CStr("R" & VB6.Format(LclConnessione.Numero, "00")), True))

        ' Connection 9 maps to byte 2, bit 0. Connection 8 maps to byte 1, bit 7.
        nIDModulo = (LclConnessione.Numero - 1) \ 8 + 1
        nBit = (LclConnessione.Numero - 1) Mod 8
        ' The bit is cleared first. It is then set only when the connection has a nonzero area, so
        ' an area of 0 leaves it cleared with no tree node.
        CentraleCorrente.Dialler.Connessioni(nIDModulo) = CentraleCorrente.Dialler.Connessioni(nIDModulo) And Not (CInt((2 ^ nBit)))

        If LclConnessione.Area Then
            CentraleCorrente.Dialler.Connessioni(nIDModulo) = CentraleCorrente.Dialler.Connessioni(nIDModulo) Or CInt((2 ^ nBit))
            LclConnessione.AggiungiNodo(trvwCentrale, FindNode(trvwCentrale.Nodes, "RA" & VB6.Format(LclConnessione.Area, "00"), True))
        End If
        trvwCentrale.SelectedNode = nod
    End Sub

    ''' <summary>
    ''' Splits the present channels of module nMPE that share the connection's area into unconnected
    ''' (list 0) and connected (list 1), based on the connection's bitmask.
    ''' </summary>
    Private Sub InitCanaliConnessioni(ByVal nMPE As Integer)

        Dim canale As CCanale
        Dim nIDModulo As Byte
        Dim nBit As Byte

        If Not (CentraleCorrente Is Nothing) Then
            If fmainform.FamigliaCentrale <> PanelFamily.DEFENDER Then Exit Sub
            lstCanaliConn(0).Items.Clear()
            lstCanaliConn(1).Items.Clear()
            For Each canale In CentraleCorrente.Item(nMPE)
                If canale.Presente = 1 Then
                    If LclConnessione.Area = canale.Area Then
                        nIDModulo = (canale.Numero - 1) \ 8 + 1
                        nBit = (canale.Numero - 1) Mod 8

                        ' Channel 11 is tested in byte 2 against bit value 4.
                        If (LclConnessione.Connessioni(nIDModulo) And CInt((2 ^ nBit))) = (2 ^ nBit) Then
                            lstCanaliConn(1).Items.Add("N" & canale.Numero.ToString("00") & " - " & canale.Nome)
                        Else
                            lstCanaliConn(0).Items.Add("N" & canale.Numero.ToString("00") & " - " & canale.Nome)
                        End If
                    End If
                End If
            Next canale
        End If

    End Sub

    ''' <summary>
    ''' ALFlag 0 sets the bit for the channel selected in list 0, and ALFlag 1 clears the bit for
    ''' the channel selected in list 1. In both cases the lists are then rebuilt from the mask.
    ''' </summary>
    Private Sub AssociaCanaliConn(ByVal ALFlag As Short)

        Dim nBitValue As Integer
        Dim canale As CCanale = Nothing
        Dim nIDModulo As Byte
        Dim nBit As Byte

        If fmainform.FamigliaCentrale <> PanelFamily.DEFENDER Then Exit Sub

        If lstCanaliConn(0).SelectedIndex >= 0 Then
            If Not (CentraleCorrente Is Nothing) Then
                canale = CentraleCorrente.Item(LclConnessione.ModuloEsterno).Item(Strings.Left(lstCanaliConn(0).Text, 3))
            End If
            If Not (canale Is Nothing) Then
                Select Case ALFlag
                    Case 0
                        nIDModulo = (canale.Numero - 1) \ 8 + 1
                        nBit = (canale.Numero - 1) Mod 8
                        nBitValue = 2 ^ nBit
                        LclConnessione.Connessioni(nIDModulo) = LclConnessione.Connessioni(nIDModulo) Or nBitValue
                        ' Linking a channel sets Area to 1. Unlinking leaves Area unchanged.
                        LclConnessione.Area = 1
                End Select
            End If
            lstCanaliConn(0).SelectedIndex = -1
            canale = Nothing
        ElseIf lstCanaliConn(1).SelectedIndex >= 0 Then
            ' DISASSOCIA CANALE
            If Not (CentraleCorrente Is Nothing) Then
                canale = CentraleCorrente.Item(LclConnessione.ModuloEsterno).Item(Strings.Left(lstCanaliConn(1).Text, 3))
            End If
            If Not (canale Is Nothing) Then
                Select Case ALFlag
                    Case 1
                        nIDModulo = (canale.Numero - 1) \ 8 + 1
                        nBit = (canale.Numero - 1) Mod 8
                        nBitValue = 2 ^ nBit
                        LclConnessione.Connessioni(nIDModulo) = LclConnessione.Connessioni(nIDModulo) And Not nBitValue
                End Select
            End If
            canale = Nothing
        End If
        ' Rebuilding both lists also clears any selection left in list 1.
        InitCanaliConnessioni(LclConnessione.ModuloEsterno)

    End Sub

End Class
