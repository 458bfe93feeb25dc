' Copies edits from the indexed text box arrays into the area, action and channel objects held in
' LclArea, LclAzione and LclCanale. Numeric fields are checked against the limits of the matching
' UpDownArea control or against byte bounds, and the box text is rewritten when a value is clamped
' or rejected. Each TextChanged and KeyPress handler returns at once while mInitialized is False,
' so filling the boxes while loading does not write back. Name edits also relabel the matching
' trvwCentrale node. Channel box 9 links its KeyPress and TextChanged handlers through the
' enUpdate flag.
Option Strict Off
Option Explicit On

Imports System.Windows.Forms
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6
Imports Pelromex.Utils

Partial Friend Class frmDocument
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' On leaving area box 6, the overtime maximum is normalised to a multiple of 15. A nonzero
    ''' value below 15 is raised to 15, and any other value is rounded down: 7 becomes 15, 40
    ''' becomes 30 and 0 stays 0.
    ''' </summary>
    Private Sub txtArea_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtArea.Leave
        Dim Index As Short
        Index = txtArea.GetIndex(eventSender)
        Select Case Index
            Case 6 '  Inizializzato la variabile massimoStraordinario
                ' The threshold here is 15, while the TextChanged case for the same box uses 19. A
                ' value from 15 to 18 that reached the box therefore passes through here and is
                ' rounded down to 15.
                If CShort(txtArea(Index).Text) < 15 And CShort(txtArea(Index).Text) <> 0 Then
                    LclArea.MassimoStraordinario = 15
                    txtArea(Index).Text = LclArea.MassimoStraordinario
                Else
                    ' Subtracting the remainder rounds down to a multiple of 15. For example, 100
                    ' - (100 Mod 15) = 100 - 10 = 90.
                    LclArea.MassimoStraordinario = CShort(txtArea(Index).Text) - (CShort(txtArea(Index).Text) Mod 15)
                    txtArea(Index).Text = LclArea.MassimoStraordinario
                End If
        End Select
    End Sub

    ''' <summary>
    ''' The sender's index picks which LclArea field the text belongs to. Assigning a different Text
    ''' inside this handler raises TextChanged again on the same box, and that second pass sees the
    ''' corrected value.
    ''' </summary>
    Private Sub txtArea_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtArea.TextChanged
        If mInitialized = False Then Exit Sub
        Dim index As Short
        Dim lclTestoNodo As String
        Dim LclNodo As TreeNode
        index = txtArea.GetIndex(eventSender)
        Select Case index
            Case 1 '  modificato nome area se diverso da quello precedente
                ' The tree is touched only when the trimmed name really changed. Area 3 named
                ' "Ingresso" gives the node text "A03: Ingresso".
                If LclArea.Nome <> Trim(txtArea(index).Text) Then
                    LclArea.Nome = Trim(txtArea(index).Text)
                    lclTestoNodo = "A" & VB6.Format(LclArea.Numero, "00") & ": " & LclArea.Nome
                    ' Ridenominazione dell'area nel treeview
                    For Each LclNodo In trvwCentrale.Nodes
                        ' A node is matched when its Name starts with "A" and its last two
                        ' characters equal the two-digit area number. Every such node in the
                        ' top-level Nodes collection is relabelled.
                        If Microsoft.VisualBasic.Left(LclNodo.Name, 1) = "A" Then
                            If Microsoft.VisualBasic.Right(LclNodo.Name, 2) = VB6.Format(LclArea.Numero, "00") Then
                                LclNodo.Text = lclTestoNodo
                            End If
                        End If
                    Next
                End If
            ' The description is stored trimmed, with no further check.
            Case 2 '  Inizializzato la variabile descrizioneArea
                LclArea.Descrizione = Trim(txtArea(index).Text)
            Case 3 '  Inizializzato la variabile MaxAllarmiLinea
                If IsNumeric(txtArea(index).Text) Then
                    ' Boxes 3, 4, 5, 6, 8, 9, 10 and 11 take their limits from UpDownArea items 0
                    ' through 7 in that order.
                    If CShort(txtArea(index).Text) >= UpDownArea.Item(0).Minimum And CShort(txtArea(index).Text) <= UpDownArea.Item(0).Maximum Then
                        LclArea.MaxAllarmiLinea = CType(txtArea(index).Text, Short)
                        ' Reformatting drops leading zeros, so "007" is shown as "7". Because the
                        ' text changes, this handler runs once more and stores the same value.
                        txtArea(index).Text = VB6.Format(CType(txtArea(index).Text, Short))
                    Else
                        ' A value above the maximum is clamped to it. A value below the minimum is
                        ' not stored; the box shows the previously stored value and keeps focus.
                        If CShort(txtArea(index).Text) > UpDownArea.Item(0).Maximum Then
                            LclArea.MaxAllarmiLinea = UpDownArea.Item(0).Maximum
                            txtArea(index).Text = LclArea.MaxAllarmiLinea
                        Else
                            txtArea(index).Text = LclArea.MaxAllarmiLinea
                            txtArea(index).Focus()
                        End If

                    End If
                Else
                    ' Non-numeric text, including an empty box, is replaced by the value already
                    ' stored.
                    txtArea(index).Text = LclArea.MaxAllarmiLinea
                    txtArea(index).Focus()
                End If
            ' Same pattern as box 3, using UpDownArea item 1 and the RitMancRete field.
            Case 4 '  Inizializzato la variabile ritardoMancanzaRete
                If IsNumeric(txtArea(index).Text) Then
                    If CShort(txtArea(index).Text) >= UpDownArea.Item(1).Minimum And CShort(txtArea(index).Text) <= UpDownArea.Item(1).Maximum Then
                        LclArea.RitMancRete = CType(txtArea(index).Text, Short)
                        txtArea(index).Text = VB6.Format(CType(txtArea(index).Text, Short))
                    Else
                        If CShort(txtArea(index).Text) > UpDownArea.Item(1).Maximum Then
                            LclArea.RitMancRete = UpDownArea.Item(1).Maximum
                            txtArea(index).Text = LclArea.RitMancRete
                        Else
                            txtArea(index).Text = LclArea.RitMancRete
                            txtArea(index).Focus()
                        End If
                    End If
                Else
                    txtArea(index).Text = LclArea.RitMancRete
                    txtArea(index).Focus()
                End If
            ' Same pattern as box 3, using UpDownArea item 2 and the TempoAttivazione field.
            Case 5 '  Inizializzato la variabile tempoAttivazione
                If IsNumeric(txtArea(index).Text) Then
                    If CShort(txtArea(index).Text) >= UpDownArea.Item(2).Minimum And CShort(txtArea(index).Text) <= UpDownArea.Item(2).Maximum Then
                        LclArea.TempoAttivazione = CType(txtArea(index).Text, Short)
                        txtArea(index).Text = VB6.Format(CType(txtArea(index).Text, Short))
                    Else
                        If CShort(txtArea(index).Text) > UpDownArea.Item(2).Maximum Then
                            LclArea.TempoAttivazione = UpDownArea.Item(2).Maximum
                            txtArea(index).Text = LclArea.TempoAttivazione
                        Else
                            txtArea(index).Text = LclArea.TempoAttivazione
                            txtArea(index).Focus()
                        End If
                    End If
                Else
                    txtArea(index).Text = LclArea.TempoAttivazione
                    txtArea(index).Focus()
                End If
            ' Overtime maximum, limited by UpDownArea item 3 and kept a multiple of 15.
            Case 6 '  Inizializzato la variabile massimoStraordinario
                If IsNumeric(txtArea(index).Text) Then
                    If CShort(txtArea(index).Text) >= UpDownArea.Item(3).Minimum And CShort(txtArea(index).Text) <= UpDownArea.Item(3).Maximum Then
                        ' A nonzero value from 1 to 18 is not accepted while typing; the box
                        ' reverts to the stored value. As a result, a first digit typed into an
                        ' empty box is replaced immediately.
                        If CShort(txtArea(index).Text) < 19 And CShort(txtArea(index).Text) <> 0 Then
                            txtArea(index).Focus()
                            txtArea(index).Text = LclArea.MassimoStraordinario
                            txtArea(index).Focus()
                        Else
                            ' A value of 0 or 19 and above is rounded down to a multiple of 15.
                            ' For example, 47 becomes 45, and 20 becomes 15. The rewritten text
                            ' re-enters this case, where 15 falls under the revert branch and
                            ' simply shows the value just stored.
                            LclArea.MassimoStraordinario = CShort(txtArea(index).Text) - (CShort(txtArea(index).Text) Mod 15)
                            txtArea(index).Text = LclArea.MassimoStraordinario
                        End If
                    Else
                        ' Above the maximum, the stored value is set to the maximum itself, with
                        ' no rounding to 15.
                        If CShort(txtArea(index).Text) > UpDownArea.Item(3).Maximum Then
                            LclArea.MassimoStraordinario = UpDownArea.Item(3).Maximum
                            txtArea(index).Text = LclArea.MassimoStraordinario
                        Else
                            txtArea(index).Text = LclArea.MassimoStraordinario
                            txtArea(index).Focus()
                        End If
                    End If
                Else
                    txtArea(index).Text = LclArea.MassimoStraordinario
                    txtArea(index).Focus()
                End If
            ' Numeric text is stored as CodiceConferma without a range check. Otherwise the box is
            ' set to "000", which re-enters this case and stores 0.
            Case 7 '  Inizializzato la variabile codiceConferma
                If IsNumeric(txtArea(index).Text) Then
                    LclArea.CodiceConferma = CType(txtArea(index).Text, Short)
                Else
                    txtArea(index).Text = "000"
                End If
            ' Same pattern as box 3, using UpDownArea item 4 and the KeyNumTentativi field.
            Case 8 '  Inizializzato la variabile keyNumTentativi
                If IsNumeric(txtArea(index).Text) Then
                    If CShort(txtArea(index).Text) >= UpDownArea.Item(4).Minimum And CShort(txtArea(index).Text) <= UpDownArea.Item(4).Maximum Then
                        LclArea.KeyNumTentativi = CType(txtArea(index).Text, Short)
                        txtArea(index).Text = VB6.Format(CType(txtArea(index).Text, Short))
                    Else
                        If CShort(txtArea(index).Text) > UpDownArea.Item(4).Maximum Then
                            LclArea.KeyNumTentativi = UpDownArea.Item(4).Maximum
                            txtArea(index).Text = LclArea.KeyNumTentativi
                        Else
                            txtArea(index).Text = LclArea.KeyNumTentativi
                            txtArea(index).Focus()
                        End If
                    End If
                Else
                    txtArea(index).Text = LclArea.KeyNumTentativi
                    txtArea(index).Focus()
                End If
            ' Same pattern as box 3, using UpDownArea item 5 and the KeyLockTime field.
            Case 9 '  Inizializzato la variabile keyLockTime
                If IsNumeric(txtArea(index).Text) Then
                    If CShort(txtArea(index).Text) >= UpDownArea.Item(5).Minimum And CShort(txtArea(index).Text) <= UpDownArea.Item(5).Maximum Then
                        LclArea.KeyLockTime = CType(txtArea(index).Text, Short)
                        txtArea(index).Text = VB6.Format(CType(txtArea(index).Text, Short))
                    Else
                        If CShort(txtArea(index).Text) > UpDownArea.Item(5).Maximum Then
                            LclArea.KeyLockTime = UpDownArea.Item(5).Maximum
                            txtArea(index).Text = LclArea.KeyLockTime
                        Else
                            txtArea(index).Text = LclArea.KeyLockTime
                            txtArea(index).Focus()
                        End If
                    End If
                Else
                    txtArea(index).Text = LclArea.KeyLockTime
                    txtArea(index).Focus()
                End If
            ' Same pattern as box 3, using UpDownArea item 6 and the RemNumTentativi field.
            Case 10 '  Inizializzato la variabile remNumTentativi
                If IsNumeric(txtArea(index).Text) Then
                    If CShort(txtArea(index).Text) >= UpDownArea.Item(6).Minimum And CShort(txtArea(index).Text) <= UpDownArea.Item(6).Maximum Then
                        LclArea.RemNumTentativi = CType(txtArea(index).Text, Short)
                        txtArea(index).Text = VB6.Format(CType(txtArea(index).Text, Short))
                    Else
                        If CShort(txtArea(index).Text) > UpDownArea.Item(6).Maximum Then
                            LclArea.RemNumTentativi = UpDownArea.Item(6).Maximum
                            txtArea(index).Text = LclArea.RemNumTentativi
                        Else
                            txtArea(index).Text = LclArea.RemNumTentativi
                            txtArea(index).Focus()
                        End If
                    End If
                Else
                    txtArea(index).Text = LclArea.RemNumTentativi
                    txtArea(index).Focus()
                End If
            ' Same pattern as box 3, using UpDownArea item 7 and the RemLockTime field.
            Case 11 '  Inizializzato la variabile remLockTime
                If IsNumeric(txtArea(index).Text) Then
                    If CShort(txtArea(index).Text) >= UpDownArea.Item(7).Minimum And CShort(txtArea(index).Text) <= UpDownArea.Item(7).Maximum Then
                        LclArea.RemLockTime = CType(txtArea(index).Text, Short)
                        txtArea(index).Text = VB6.Format(CType(txtArea(index).Text, Short))
                    Else
                        If CShort(txtArea(index).Text) > UpDownArea.Item(7).Maximum Then
                            LclArea.RemLockTime = UpDownArea.Item(7).Maximum
                            txtArea(index).Text = LclArea.RemLockTime
                        Else
                            txtArea(index).Text = LclArea.RemLockTime
                            txtArea(index).Focus()
                        End If
                    End If
                Else
                    txtArea(index).Text = LclArea.RemLockTime
                    txtArea(index).Focus()
                End If
            ' Box 12 writes the same CodiceConferma field as box 7, so whichever of the two
            ' changed last decides the stored value.
            Case 12 '  Inizializzato la variabile codiceConferma
                If IsNumeric(txtArea(index).Text) Then
                    LclArea.CodiceConferma = CType(txtArea(index).Text, Short)
                Else
                    txtArea(index).Text = "000"
                End If

        End Select
    End Sub

    ''' <summary>
    ''' Relabels the action's tree node after its name box changes. The node text is rebuilt from
    ''' LclAzione for every panel family.
    ''' </summary>
    Private Sub txtAzione_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtAzione.TextChanged
        If mInitialized = False Then Exit Sub
        Dim index As Short
        Dim lclTestoNodo As String
        Dim LclNode As TreeNode
        index = txtAzione.GetIndex(eventSender)
        ' Only DEFENDER takes the typed name. For other families the node text is rebuilt from
        ' the name already stored.
        Select Case fmainform.FamigliaCentrale
            Case PanelFamily.DEFENDER
                LclAzione.Nome = Trim(txtAzione(index).Text)
        End Select
        ' The text is IDChar, then a one-digit area, a two-digit number, ": " and the trimmed
        ' name. The lookup key instead uses a fixed "Z" prefix, so area 2, action 5 is looked up
        ' as "Z205".
        lclTestoNodo = LclAzione.IDChar & VB6.Format(LclAzione.Area, "0") & VB6.Format(LclAzione.Numero, "00") & ": " & Trim(LclAzione.Nome)
        LclNode = modCE64.FindNode(trvwCentrale.Nodes, "Z" & VB6.Format(LclAzione.Area, "0") & VB6.Format(LclAzione.Numero, "00"), True)
        ' When FindNode returns Nothing, no node is relabelled and the name stays stored only in
        ' LclAzione.
        If (LclNode IsNot Nothing) Then LclNode.Text = lclTestoNodo
    End Sub

    ''' <summary>
    ''' Only a key typed into channel box 9 sets enUpdate. Text assigned by code does not set it, so
    ''' only a keyboard edit can trigger the event update in txtCanale_TextChanged.
    ''' </summary>
    Private Sub txtCanale_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCanale.KeyPress
        If mInitialized = False Then Exit Sub
        Dim index As Short
        index = txtCanale.GetIndex((sender))
        If index = 9 Then enUpdate = True
    End Sub

    ''' <summary>
    ''' Validates each channel box and writes the value into LclCanale. Several boxes pack their
    ''' value into bit fields of the Opzioni byte. The index decides both the field written and its
    ''' range.
    ''' </summary>
    Private Sub txtCanale_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtCanale.TextChanged
        If mInitialized = False Then Exit Sub
        Dim index As Short
        Dim appoggio As Integer
        index = txtCanale.GetIndex((CType(eventSender, System.Windows.Forms.TextBox)))
        ' Channel fields are handled only for DEFENDER. For other families, edits are not
        ' written back.
        Select Case fmainform.FamigliaCentrale
            Case PanelFamily.DEFENDER
                Select Case index
                    Case 1

                        LclCanale.Nome = Trim(txtCanale(index).Text)
                        ' Rewrites the text of NodoCorrente, not a searched node, so it relies on
                        ' that node being the one for LclCanale. Channel 7 on module 1 named
                        ' "Porta" gives "N07-1: Porta".
                        NodoCorrente.Text = "N" & VB6.Format(LclCanale.Numero, "00") & "-" & VB6.Format(LclCanale.ModuloEsterno, "0") & ": " & Trim(LclCanale.Nome)
                    Case 3
                        If IsNumeric(txtCanale(index).Text) Then
                            ' The value must fit a byte (0 to 255). Text above 255 is replaced
                            ' with 255 and stored. Negative text becomes "0", and the re-entered
                            ' event then stores 0.
                            If CDbl(txtCanale(index).Text) >= Byte.MinValue And CDbl(txtCanale(index).Text) <= Byte.MaxValue Then
                                appoggio = CByte(txtCanale(index).Text)
                                LclCanale.RitardoAttivazione = appoggio
                            Else
                                If CDbl(txtCanale(index).Text) > Byte.MaxValue Then
                                    txtCanale(index).Text = Byte.MaxValue
                                    appoggio = CByte(txtCanale(index).Text)
                                    LclCanale.RitardoAttivazione = appoggio
                                Else
                                    txtCanale(index).Text = 0
                                    txtCanale(index).Focus()
                                End If
                            End If
                        Else
                            txtCanale(index).Text = 0
                            txtCanale(index).Focus()
                        End If
                    Case 4

                        If IsNumeric(txtCanale(index).Text) Then
                            ' Box 4 accepts 2 to 9 into the low four bits of Opzioni and keeps the
                            ' high four. With Opzioni &H45, typing 3 gives (&H45 And &HF0) Or 3 =
                            ' &H43.
                            If CDbl(txtCanale(index).Text) >= 2 And CDbl(txtCanale(index).Text) <= 9 Then
                                appoggio = CByte(txtCanale(index).Text)
                                LclCanale.Opzioni = LclCanale.Opzioni And &HF0
                                LclCanale.Opzioni = LclCanale.Opzioni Or appoggio
                            Else
                                ' On rejection the box shows the whole Opzioni byte in decimal,
                                ' not only the low four bits. For example, &H43 appears as "67".
                                txtCanale(index).Text = LclCanale.Opzioni
                                txtCanale(index).Focus()
                            End If
                        Else
                            txtCanale(index).Text = LclCanale.Opzioni
                            txtCanale(index).Focus()
                        End If
                    Case 5
                        If IsNumeric(txtCanale(index).Text) Then
                            ' Box 5 stores 1 to 4 in bits 5 to 7 of Opzioni by multiplying by
                            ' &H20, and keeps bits 0 to 4. With Opzioni &H45, typing 3 gives (&H45
                            ' And &H1F) Or &H60 = &H65.
                            If CDbl(txtCanale(index).Text) >= 1 And CDbl(txtCanale(index).Text) <= 4 Then
                                appoggio = CByte(txtCanale(index).Text)
                                appoggio = appoggio * &H20
                                LclCanale.Opzioni = LclCanale.Opzioni And &H1F
                                LclCanale.Opzioni = LclCanale.Opzioni Or appoggio
                            Else
                                ' Out-of-range numbers are clamped to 1 or 4, both in Opzioni and
                                ' in the box text.
                                If CDbl(txtCanale(index).Text) < 1 Then
                                    appoggio = 1 * &H20
                                    LclCanale.Opzioni = LclCanale.Opzioni And &H1F
                                    LclCanale.Opzioni = LclCanale.Opzioni Or appoggio
                                    txtCanale(index).Text = VB6.Format(1, "0")
                                Else
                                    If CDbl(txtCanale(index).Text) > 4 Then
                                        appoggio = 4 * &H20
                                        LclCanale.Opzioni = LclCanale.Opzioni And &H1F
                                        LclCanale.Opzioni = LclCanale.Opzioni Or appoggio
                                        txtCanale(index).Text = VB6.Format(4, "0")
                                    End If
                                End If
                            End If
                        Else
                            ' Non-numeric text is left in the box and Opzioni is not changed; the
                            ' box only keeps focus.
                            txtCanale(index).Focus()
                        End If
                    Case 7

                        If IsNumeric(txtCanale(index).Text) Then
                            ' The test interval is limited to 0 to 127. Above 127 the box is
                            ' clamped to 127 and stored. A negative number brings back the stored
                            ' interval.
                            If CDbl(txtCanale(index).Text) >= 0 And CDbl(txtCanale(index).Text) <= 127 Then
                                appoggio = CByte(txtCanale(index).Text)

                                LclCanale.IntervalloTest = CByte((txtCanale(index).Text))
                            Else
                                If CDbl(txtCanale(index).Text) > 127 Then
                                    txtCanale(index).Text = 127

                                    LclCanale.IntervalloTest = CByte((txtCanale(index).Text))
                                Else
                                    txtCanale(index).Text = LclCanale.IntervalloTest
                                    txtCanale(index).Focus()
                                End If
                            End If
                        Else
                            txtCanale(index).Text = LclCanale.IntervalloTest
                            txtCanale(index).Focus()
                        End If
                    Case 9
                        If IsNumeric(txtCanale(index).Text) Then
                            ' "Not &HF9" leaves only bits 1 and 2, so this branch runs when both
                            ' the 2 and 4 bits of Opzioni are clear.
                            If (LclCanale.Opzioni And Not &HF9) = 0 Then
                                If CByte((txtCanale(index).Text)) < 9 Then
                                    appoggio = CByte(txtCanale(index).Text)
                                    ' cmdAggEvento_Click runs only when a value below 9 follows a
                                    ' keypress in this box. The flag is cleared right after, so
                                    ' each typed edit triggers at most one call.
                                    If enUpdate = True Then
                                        cmdAggEvento_Click(Nothing, Nothing)
                                        enUpdate = False
                                    End If
                                Else
                                    ' A value of 9 or more is replaced with 0, which re-enters
                                    ' this case as a value below 9.
                                    txtCanale(index).Text = 0
                                End If
                            Else
                                appoggio = CInt(txtCanale(index).Text)
                            End If
                        Else
                            txtCanale(index).Text = 0
                            txtCanale(index).Focus()
                        End If
                    Case 11
                        If IsNumeric(txtCanale(index).Text) Then
                            ' Numeric text is assigned to CodiceImpianto as typed, including any
                            ' leading zeros. Otherwise the box is set to "0000" and keeps focus.
                            LclCanale.CodiceImpianto = txtCanale(index).Text
                        Else
                            txtCanale(index).Text = "0000"
                            txtCanale(index).Focus()
                        End If
                    ' Box 13 applies the same 1 to 4 rule as box 5 to bits 5 to 7 of Opzioni, with
                    ' the same clamping. Both boxes therefore write the same bits.
                    Case 13
                        If IsNumeric(txtCanale(index).Text) Then
                            If CDbl(txtCanale(index).Text) >= 1 And CDbl(txtCanale(index).Text) <= 4 Then
                                appoggio = CByte(txtCanale(index).Text) * &H20
                                LclCanale.Opzioni = LclCanale.Opzioni And &H1F
                                LclCanale.Opzioni = LclCanale.Opzioni Or appoggio
                            Else
                                If CDbl(txtCanale(index).Text) < 1 Then
                                    appoggio = 1 * &H20
                                    LclCanale.Opzioni = LclCanale.Opzioni And &H1F
                                    LclCanale.Opzioni = LclCanale.Opzioni Or appoggio
                                    txtCanale(index).Text = VB6.Format(1, "0")
                                Else
                                    If CDbl(txtCanale(index).Text) > 4 Then
                                        appoggio = 4 * &H20
                                        LclCanale.Opzioni = LclCanale.Opzioni And &H1F
                                        LclCanale.Opzioni = LclCanale.Opzioni Or appoggio
                                        txtCanale(index).Text = VB6.Format(4, "0")
                                    End If
                                End If
                            End If
                        Else
                            txtCanale(index).Focus()
                        End If
                End Select
        End Select
    End Sub

    ''' <summary>
    ''' The SMS channel box writes RitardoAttivazione, the same field as channel box 3, limited to 0
    ''' to 255.
    ''' </summary>
    Private Sub txtCanaleSMS_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtCanaleSMS.TextChanged
        If mInitialized = False Then Exit Sub
        If IsNumeric((txtCanaleSMS.Text)) Then
            If CShort((txtCanaleSMS.Text)) >= 0 And CShort((txtCanaleSMS.Text)) <= 255 Then
                LclCanale.RitardoAttivazione = CType(CShort(txtCanaleSMS.Text), Byte)
            Else
                ' Clamping only rewrites the text to 0 or 255. The re-raised event then finds the
                ' value in range and stores it.
                If CShort((txtCanaleSMS.Text)) < 0 Then
                    txtCanaleSMS.Text = VB6.Format(0)
                Else
                    If CShort((txtCanaleSMS.Text)) > 255 Then
                        txtCanaleSMS.Text = VB6.Format(255)
                    End If
                End If
            End If
        Else
            ' Non-numeric text becomes "0", which the re-raised event stores as 0; the box keeps
            ' focus.
            txtCanaleSMS.Text = 0
            txtCanaleSMS.Focus()
        End If
    End Sub

End Class
