' Fills three combo boxes on the document form from the line being edited (LclLinea): the key
' user, the key output and the line it is AND-linked with. It also rebuilds that line's nodes in
' the panel and hardware trees. The three fill routines run only for DEFENDER panels. Each one
' clears its combo, adds entries from CentraleCorrente that belong to the area of LclLinea, then
' selects the entry matching the value already stored on LclLinea. The tree routine finds parent
' nodes by string key through FindNode, removing each old node before adding it again under its
' current parents.
Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic.Compatibility
Partial Friend Class frmDocument
    Inherits System.Windows.Forms.Form

    '*------------------------------------------------------------------------------*	
    '*
    '*	def. Variabili locali
    '*
    '*------------------------------------------------------------------------------*	

    Public Sub ImpostaUtenteChiave()

        Dim i As Short
        Dim LclUtente As CUtente
        Dim LclFamiglia As Pelromex.Utils.PanelFamily
        Dim UtenteLibero As ComboBox

        ' This exits without clearing the list, so earlier items stay when there is no panel or
        ' the family is not DEFENDER.
        If CentraleCorrente Is Nothing Then Exit Sub
        LclFamiglia = fmainform.FamigliaCentrale
        If LclFamiglia <> Pelromex.Utils.PanelFamily.DEFENDER Then Exit Sub

        UtenteLibero = New ComboBox
        UtenteLibero.Visible = False

        cmbUtenteChiave.Items.Clear()
        i = 0
        For Each LclUtente In CentraleCorrente.Utenti
            ' Only active users in the same area as the edited line are offered.
            If LclUtente.Area = LclLinea.Area Then
                If LclUtente.Attivo Then
                    ' Users numbered up to NMAX_UTENTI get an "XU" label. Of the higher numbers,
                    ' only NMAX_UTENTI_PROTOCOLLO + 1 is kept, shown as "XM01" because the offset
                    ' is subtracted; any other higher number is skipped.
                    If LclUtente.Numero <= Costanti.NMAX_UTENTI Then
                        cmbUtenteChiave.Items.Add("XU" & VB6.Format(LclUtente.Numero, "00") & " : " & LclUtente.Nome)
                    ElseIf LclUtente.Numero = Costanti.NMAX_UTENTI_PROTOCOLLO + 1 Then
                        cmbUtenteChiave.Items.Add("XM" & VB6.Format(LclUtente.Numero - Costanti.NMAX_UTENTI_PROTOCOLLO, "00") & " : " & LclUtente.Nome)
                    End If
                    ' i always equals the number of items added so far, so this index is the item
                    ' just appended, and its item data holds the user number.
                    If i < cmbUtenteChiave.Items.Count Then
                        Try
                            ' The index advances only when an item was added above; any error
                            ' from SetItemData is ignored.
                            VB6.SetItemData(cmbUtenteChiave, i, LclUtente.Numero)
                        Catch ex As Exception
                        End Try
                        i = i + 1
                    End If
                End If
            End If
        Next LclUtente

        If cmbUtenteChiave.Items.Count <> 0 Then
            For i = 0 To cmbUtenteChiave.Items.Count - 1
                ' Item data is converted to Byte to compare with UtenteChiave. If several items
                ' match, the last one stays selected; if none match, nothing is selected.
                If LclLinea.UtenteChiave = CByte(VB6.GetItemData(cmbUtenteChiave, i)) Then
                    cmbUtenteChiave.SelectedIndex = i
                End If
            Next i
        Else
            cmbUtenteChiave.SelectedIndex = -1
        End If

    End Sub

    Public Sub ImpostaUscitaCMD()

        Dim i As Short
        Dim LclUscita As CUscita
        Dim LclFamiglia As Pelromex.Utils.PanelFamily

        If CentraleCorrente Is Nothing Then Exit Sub
        LclFamiglia = fmainform.FamigliaCentrale
        If LclFamiglia <> Pelromex.Utils.PanelFamily.DEFENDER Then Exit Sub

        cmbUscitaChiave.Items.Clear()
        i = 0
        For Each LclUscita In CentraleCorrente.Uscite
            ' Outputs with area 255 are listed for every line, whatever its area.
            If LclUscita.Area = LclLinea.Area Or LclUscita.Area = 255 Then
                If LclUscita.Definita = True Then
                    If LclUscita.Manuale = True Then
                        cmbUscitaChiave.Items.Add("U" & VB6.Format(LclUscita.Numero, "00") & " : " & LclUscita.Nome & " - " & LclUscita.IDChar & VB6.Format(LclUscita.Numero, "00"))
                        ' Add appends at the end and i counts the additions, so the number is
                        ' stored on the new item.
                        VB6.SetItemData(cmbUscitaChiave, i, LclUscita.Numero)
                        i = i + 1
                    End If
                End If
            End If
        Next LclUscita

        If cmbUscitaChiave.Items.Count <> 0 Then
            For i = 0 To cmbUscitaChiave.Items.Count - 1
                If LclLinea.UscitaChiave = VB6.GetItemData(cmbUscitaChiave, i) Then
                    cmbUscitaChiave.SelectedIndex = i
                End If
            Next i

        Else
            cmbUscitaChiave.SelectedIndex = -1
        End If

    End Sub

    ''' <summary>
    ''' Unlike the two routines above, this one does not exit when CentraleCorrente is Nothing. The
    ''' list is still built with only the blank entry, but the lookup below needs a panel whenever
    ''' InAndCon is not zero.
    ''' </summary>
    Public Sub ImpostaListaInAndCon()

        Dim i As Short
        Dim LclLinea2 As CLinea = Nothing
        Dim LclFamiglia As Pelromex.Utils.PanelFamily

        LclFamiglia = fmainform.FamigliaCentrale
        If LclFamiglia <> Pelromex.Utils.PanelFamily.DEFENDER Then Exit Sub

        cmbInAndCon.Items.Clear()
        ' The blank first entry stands for no link; it is index 0 and is selected when no linked
        ' line is found.
        cmbInAndCon.Items.Add("")

        For i = 1 To Costanti.NMAX_LINEE Step 1
            LclLinea2 = Nothing
            If Not CentraleCorrente Is Nothing Then
                ' Lines are read by key "L01", "L02" and so on, and only numbers up to Linee.Count
                ' are tried.
                If i <= CentraleCorrente.Linee.Count Then LclLinea2 = _
                    CentraleCorrente.Linee("L" & VB6.Format(i, "00"))
            End If
            If Not LclLinea2 Is Nothing Then
                If LclLinea2.Assegnata Then
                    If LclLinea2.Area = LclLinea.Area Then
                        ' A candidate must not be linked yet, unless it is the line already linked
                        ' to this one, so the current choice stays in the list.
                        If LclLinea2.InAndCon = 0 Or LclLinea.InAndCon = LclLinea2.Numero Then
                            If LclLinea2.Numero <> LclLinea.Numero Then
                                ' Types 0, 1, 2 and 10 can link to types 0, 1, 2 and 11, and type
                                ' 4 only to type 4. Any other type gets only the blank entry.
                                Select Case LclLinea.Tipo
                                    Case 0, 1, 2, 10
                                        If LclLinea2.Tipo = 0 Or LclLinea2.Tipo = 1 Or LclLinea2.Tipo = 2 Or LclLinea2.Tipo = 11 Then
                                            cmbInAndCon.Items.Add("L" & LclLinea2.Numero.ToString("00") & " : " & LclLinea2.Nome & " - " & LclLinea2.IDChar & LclLinea2.Numero.ToString("00"))
                                        End If
                                    Case 4
                                        If LclLinea2.Tipo = 4 Then
                                            cmbInAndCon.Items.Add("L" & LclLinea2.Numero.ToString("00") & " : " & LclLinea2.Nome & " - " & LclLinea2.IDChar & LclLinea2.Numero.ToString("00"))
                                        End If

                                End Select
                            End If

                        End If

                    End If

                End If

            End If

        Next i

        If LclLinea.InAndCon = 0 Then
            LclLinea2 = Nothing
        Else
            ' A missing key raises an error, which is treated the same as no link.
            Try
                LclLinea2 = CentraleCorrente.Linee("L" & VB6.Format(LclLinea.InAndCon, "00"))
            Catch ex As Exception
                LclLinea2 = Nothing
            End Try
        End If

        If LclLinea2 Is Nothing Then
            cmbInAndCon.SelectedIndex = 0
        Else
            ' The text is built in the same format as the list items, so it matches the item added
            ' above.
            cmbInAndCon.Text = "L" & LclLinea2.Numero.ToString("00") & " : " & LclLinea2.Nome & " - " & LclLinea2.IDChar & LclLinea2.Numero.ToString("00")
        End If

    End Sub

    Public Sub AggiornaNodoLinea(ByVal Line As CLinea)

        Dim i As Short
        With Line

            ' Numbers above NMAX_LINEE only change the image of NodoCorrente, offset by 4; for
            ' example, TipoRFL 1 gives image 5.
            If .Numero > Costanti.NMAX_LINEE Then
                NodoCorrente.ImageIndex = .TipoRFL + 4
                NodoCorrente.SelectedImageIndex = .TipoRFL + 4
                Exit Sub

            End If

            '*------------------------------------------------------------------------------*
            '*	Se la linea e' assegnata, aggiorno gli elementi relativi alla centrale		*
            '*------------------------------------------------------------------------------*	
            If .Assegnata = True Then

                If FindNode(Me.trvwCentrale.Nodes, "L" & .Numero.ToString("00"), True) IsNot Nothing Then
                    .EliminaNodo(Me.trvwCentrale, FindNode(Me.trvwCentrale.Nodes, "L" & .Numero.ToString("00"), True))
                End If
                For i = 1 To Costanti.NMAX_PARTIZIONI Step 1
                    If (.Partizione And CLng(2 ^ (i - 1))) = 2 ^ (i - 1) Then
                        .EliminaNodo(Me.trvwCentrale, FindNode(Me.trvwCentrale.Nodes, "L" & i.ToString("00") & .Numero.ToString("00"), True))
                    End If

                Next i
                If .Area > 0 Then
                    ' The node is placed under its area parent "LA" plus the two-digit area, and
                    ' that parent's children are then sorted.
                    .AggiungiNodo(Me.trvwCentrale, FindNode(Me.trvwCentrale.Nodes, "LA" & .Area.ToString("00"), True))
                    SortTreeNodeCollection(FindNode(Me.trvwCentrale.Nodes, "LA" & .Area.ToString("00"), True))
                End If

                ' A value of zero means no partition, so the loop is skipped.
                If .Partizione Then
                    For i = 1 To Costanti.NMAX_PARTIZIONI Step 1
                        If (.Partizione And CLng(2 ^ (i - 1))) = 2 ^ (i - 1) Then
                            .AggiungiNodo(Me.trvwCentrale, FindNode(Me.trvwCentrale.Nodes, "P" & VB6.Format(i, "00"), True))
                        End If
                    Next i
                End If
            End If

            '*------------------------------------------------------------------------------*
            '*	Se la linea e' definita, aggiorno gli elementi relativi all'hardware		*
            '*------------------------------------------------------------------------------*	
            If .Definita Then
                ' The hardware key combines module and input. For example, module 2 and input 5
                ' give "L0205", and the node is then added again under input module node "I02".
                .EliminaNodo(Me.trvwHardWare, FindNode(Me.trvwHardWare.Nodes, "L" & VB6.Format(.ModuloIngressi * 100 + .Ingresso, "0000"), True))
                .AggiungiNodo(Me.trvwHardWare, FindNode(Me.trvwHardWare.Nodes, "I" & .ModuloIngressi.ToString("00"), True))
            End If
        End With

    End Sub

End Class
