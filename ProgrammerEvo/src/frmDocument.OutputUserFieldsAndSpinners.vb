' Handlers that copy edits from the output, user, area and line text boxes and spinners of the
' document form into the configuration objects held by the form (LclUscita, LclUtente, LclArea,
' LclLinea, and outputs looked up in CentraleCorrente). Each handler finds which control of its
' control array fired with GetIndex and branches on that index, often also on
' fmainform.FamigliaCentrale, so some fields only take effect for the DEFENDER family. Numeric
' boxes are checked against the limits of a matching spinner or against counts of assigned
' partitions or manual outputs. A corrected value written back into a box raises TextChanged
' again, so the same checks run on the new text. Output name edits are mirrored into the nodes of
' trvwCentrale and trvwHardWare, and the user code is entered through a prompt loop when its box
' gains focus.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6
Imports Microsoft.VisualBasic.PowerPacks
Imports Pelromex.Utils

Partial Friend Class frmDocument
    Inherits System.Windows.Forms.Form

    Private Sub txtUscita_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtUscita.TextChanged
        ' Changes raised while mInitialized is False are ignored, so no object or tree node is
        ' updated then.
        If mInitialized = False Then Exit Sub
        Dim Index As Short = txtUscita.GetIndex(eventSender)
        Dim Key, Text As String
        Dim UsciteNode As TreeNode
        Dim LclUsc As CUscita
        LclUsc = Nothing
        ' Only the DEFENDER family is handled; for other families edits to these boxes change
        ' nothing.
        Select Case fmainform.FamigliaCentrale
            Case PanelFamily.DEFENDER
                Select Case Index
                    ' Boxes 0 to 3 edit the selected output LclUscita; name and description edits
                    ' then fall through to refresh its two tree nodes.
                    Case 0 To 3
                        Text = VB.Trim(txtUscita(Index).Text)
                        Select Case Index
                            Case 0
                                LclUscita.Nome = Text
                            Case 1
                                LclUscita.Descrizione = Text
                            Case 2
                                ' An in-range delay is stored and written back in its converted
                                ' form, which raises TextChanged again. The Exit Sub skips the
                                ' tree refresh below. A value above the spinner maximum is clamped
                                ' to that maximum.
                                If IsNumeric(txtUscita(Index).Text) Then
                                    If CShort(txtUscita(Index).Text) >= UpDownUscita(0).Minimum And CShort(txtUscita(Index).Text) <= UpDownUscita(0).Maximum Then
                                        LclUscita.RitardoAttivazione = CShort(txtUscita(Index).Text)
                                        txtUscita(Index).Text = LclUscita.RitardoAttivazione
                                        Exit Sub
                                    ElseIf CShort(txtUscita(Index).Text) > UpDownUscita(0).Maximum Then
                                        LclUscita.RitardoAttivazione = UpDownUscita(0).Maximum
                                        txtUscita(Index).Text = LclUscita.RitardoAttivazione
                                        Exit Sub
                                    End If
                                End If
                                ' Reached for non-numeric text or a number below the spinner
                                ' minimum: the stored delay is restored and the box keeps focus.
                                txtUscita(Index).Text = LclUscita.RitardoAttivazione
                                txtUscita(Index).Focus()
                            Case 3
                                ' Duration follows the same accept, clamp or restore rule as the
                                ' delay, using the limits of UpDownUscita(1).
                                If IsNumeric(txtUscita(Index).Text) Then
                                    If CShort(txtUscita(Index).Text) >= UpDownUscita(1).Minimum And CShort(txtUscita(Index).Text) <= UpDownUscita(1).Maximum Then
                                        LclUscita.Durata = CShort(txtUscita(Index).Text)
                                        txtUscita(Index).Text = LclUscita.Durata
                                        Exit Sub
                                    ElseIf CShort(txtUscita(Index).Text) > UpDownUscita(1).Maximum Then
                                        LclUscita.Durata = UpDownUscita(1).Maximum
                                        txtUscita(Index).Text = LclUscita.Durata
                                        Exit Sub
                                    End If
                                End If
                                txtUscita(Index).Text = LclUscita.Durata
                                txtUscita(Index).Focus()
                        End Select
                        'modifica nel nodo uscite centrale
                        Key = LclUscita.IDChar & VB6.Format(LclUscita.Numero, "00")
                        Text = LclUscita.IDChar & VB6.Format(LclUscita.Numero, "00") & ": " & VB.Trim(LclUscita.Nome) & " - " & LclUscita.IDChar & VB6.Format(LclUscita.Numero, "00")
                        UsciteNode = FindNode(trvwCentrale.Nodes, Key, True)
                        ' If no node has this key, the tree is left as it is.
                        If Not UsciteNode Is Nothing Then UsciteNode.Text = Text
                        'modifica nel nodo uscite hardware
                        Key = LclUscita.IDChar & VB6.Format(LclUscita.ModuloUscite * 100 + LclUscita.Morsetto, "000")
                        ' The hardware label is the localized word for str1165, the terminal in
                        ' two digits, the name, and the same IDChar plus number used in the
                        ' central tree.
                        Text = GetLocaleString(IDLingua, "str1165") & " " & VB6.Format(LclUscita.Morsetto, "00") & ": " & VB.Trim(LclUscita.Nome) & " - " & LclUscita.IDChar & VB6.Format(LclUscita.Numero, "00")
                        UsciteNode = FindNode(trvwHardWare.Nodes, Key, True)
                        If Not UsciteNode Is Nothing Then UsciteNode.Text = Text
                    ' Boxes 4 and 5 edit the output tied to a keypad LED, not LclUscita, and
                    ' update no tree node.
                    Case 4
                        If Not CentraleCorrente Is Nothing Then
                            ' The output key is NMAX_USCITE + keypad number * 4 + LED number, so
                            ' keypad 2 with LED 1 is "U" followed by NMAX_USCITE + 9 in two
                            ' digits.
                            LclUsc = CentraleCorrente.Uscite.Item("U" & VB6.Format(NMAX_USCITE + LclTastiera.Numero * 4 + NumeroLed, "00"))
                        End If
                        ' With no current panel LclUsc stays Nothing and the typed text is left
                        ' untouched.
                        If Not LclUsc Is Nothing Then
                            If IsNumeric(txtUscita(Index).Text) Then
                                ' Limits are compared as Double here while the stored value is
                                ' converted with CShort. The rule otherwise matches boxes 2 and 3.
                                If CDbl(txtUscita(Index).Text) >= UpDownUscita(2).Minimum And CDbl(txtUscita(Index).Text) <= UpDownUscita(2).Maximum Then
                                    LclUsc.RitardoAttivazione = CShort(txtUscita(Index).Text)
                                    txtUscita(Index).Text = LclUsc.RitardoAttivazione
                                    Exit Sub
                                ElseIf CDbl(txtUscita(Index).Text) > UpDownUscita(2).Maximum Then
                                    LclUsc.RitardoAttivazione = UpDownUscita(2).Maximum
                                    txtUscita(Index).Text = LclUsc.RitardoAttivazione
                                    Exit Sub
                                End If
                            End If
                            txtUscita(Index).Text = LclUsc.RitardoAttivazione
                            txtUscita(Index).Focus()
                        End If
                    Case 5
                        If Not CentraleCorrente Is Nothing Then
                            LclUsc = CentraleCorrente.Uscite.Item("U" & VB6.Format(NMAX_USCITE + LclTastiera.Numero * 4 + NumeroLed, "00"))
                        End If
                        If Not LclUsc Is Nothing Then
                            If IsNumeric(txtUscita(Index).Text) Then
                                ' Duration of the LED output uses the limits of UpDownUscita(3)
                                ' with the same accept, clamp or restore rule.
                                If CDbl(txtUscita(Index).Text) >= UpDownUscita(3).Minimum And CDbl(txtUscita(Index).Text) <= UpDownUscita(3).Maximum Then
                                    LclUsc.Durata = CShort(txtUscita(Index).Text)
                                    txtUscita(Index).Text = LclUsc.Durata
                                    Exit Sub
                                ElseIf CDbl(txtUscita(Index).Text) > UpDownUscita(3).Maximum Then
                                    LclUsc.Durata = UpDownUscita(3).Maximum
                                    txtUscita(Index).Text = LclUsc.Durata
                                    Exit Sub
                                End If
                            End If
                            txtUscita(Index).Text = LclUsc.Durata
                            txtUscita(Index).Focus()
                        End If
                End Select
        End Select
    End Sub
    Private Sub txtUtenti_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtUtenti.TextChanged
        If mInitialized = False Then Exit Sub
        Dim Index As Short = txtUtenti.GetIndex(eventSender)
        Dim Text As String = txtUtenti(Index).Text
        Dim LclNStr As Short
        Dim i As Byte
        Dim LclPartizione As CPartizione
        Dim LclUscita As CUscita
        Select Case Index
            Case 1
                Select Case fmainform.FamigliaCentrale
                    Case PanelFamily.DEFENDER
                        LclUtente.Nome = Text
                        ' Ordinary users get a node label like "XU03: name" for user 3. Higher
                        ' numbers are offset by NMAX_UTENTI_PROTOCOLLO: offset 1 gives "XM1",
                        ' offset 2 gives "XTI", and other offsets leave the label unchanged.
                        If LclUtente.Numero <= NMAX_UTENTI Then
                            NodoCorrente.Text() = "XU" & VB6.Format(LclUtente.Numero, "00") & ": " & LclUtente.Nome
                        Else
                            LclNStr = LclUtente.Numero - NMAX_UTENTI_PROTOCOLLO
                            Select Case LclNStr
                                Case 1
                                    NodoCorrente.Text() = "XM" & VB6.Format(LclNStr, "0") & ": " & LclUtente.Nome
                                Case 2
                                    NodoCorrente.Text() = "XTI: " & LclUtente.Nome
                            End Select
                        End If
                End Select
            Case 2
                LclUtente.Descrizione = Text
            ' Box 3 holds the user code, which is set only through txtUtenti_Enter. Its writes
            ' into this box arrive here and do nothing.
            Case 3

            Case 6
                Select Case fmainform.FamigliaCentrale
                    Case PanelFamily.DEFENDER
                        ' The count of assigned partitions caps the partial arming count at the
                        ' smaller of that count and 4. With 3 assigned, "5" is rejected and
                        ' replaced with the stored count, or 3 if that is larger.
                        i = 0
                        If Not CentraleCorrente Is Nothing Then
                            For Each LclPartizione In CentraleCorrente.Partizioni
                                If LclPartizione.Assegnata Then i += 1
                            Next LclPartizione
                        End If
                        If IsNumeric(Text) Then
                            If CShort(Text) >= 0 And CShort(Text) <= IIf(i <= 4, i, 4) Then
                                LclUtente.NAttParziali = Text
                                InitUtentePartizioni()
                            Else
                                txtUtenti(Index).Text = CStr(IIf(LclUtente.NAttParziali <= i, LclUtente.NAttParziali, i))
                            End If
                        Else
                            ' Non-numeric text becomes "0". The re-raised event accepts 0 and
                            ' stores it through InitUtentePartizioni.
                            txtUtenti(Index).Text = CStr(0)
                            txtUtenti(Index).Focus()
                        End If
                    ' Families other than DEFENDER always force this box back to 0.
                    Case Else
                        txtUtenti(Index).Text = CStr(0)
                        txtUtenti(Index).Focus()
                End Select
            Case 7
                i = 0
                If Not CentraleCorrente Is Nothing Then
                    For Each LclPartizione In CentraleCorrente.Partizioni
                        If LclPartizione.Assegnata Then i += 1
                    Next LclPartizione
                End If
                ' The DTMF partial arming cap is the assigned partition count, limited to 4 on
                ' base models and to 8 otherwise.
                If Is_Base_Model(fmainform.Modello) Then
                    If IsNumeric(Text) Then
                        If CShort(Text) >= 0 And CShort(Text) <= IIf(i <= 4, i, 4) Then
                            LclUtente.NAttParzialiDTMF = Text
                            InitUtentePartizioni()
                        Else
                            txtUtenti(Index).Text = CStr(IIf(LclUtente.NAttParzialiDTMF <= i, LclUtente.NAttParzialiDTMF, i))
                        End If
                    Else
                        txtUtenti(Index).Text = CStr(0)
                        txtUtenti(Index).Focus()
                    End If
                Else
                    If IsNumeric(Text) Then
                        If CShort(Text) >= 0 And CShort(Text) <= IIf(i <= 8, i, 8) Then
                            LclUtente.NAttParzialiDTMF = Text
                            InitUtentePartizioni()
                        Else
                            txtUtenti(Index).Text = CStr(IIf(LclUtente.NAttParzialiDTMF <= i, LclUtente.NAttParzialiDTMF, i))
                        End If
                    Else
                        txtUtenti(Index).Text = CStr(0)
                        txtUtenti(Index).Focus()
                    End If
                End If
            Case 8
                ' Only outputs that are defined, assigned and manual count toward the remote
                ' output cap, which is further limited to NMAX_USCITE_MANUALI.
                i = 0
                If Not CentraleCorrente Is Nothing Then
                    For Each LclUscita In CentraleCorrente.Uscite
                        If LclUscita.Definita And LclUscita.Assegnata And LclUscita.Manuale Then i += 1
                    Next LclUscita
                End If
                If IsNumeric(Text) Then
                    If CShort(Text) >= 0 And CShort(Text) <= IIf(i <= NMAX_USCITE_MANUALI, i, NMAX_USCITE_MANUALI) Then
                        LclUtente.NUsciteRem = Text
                        InitUtenteUscite()
                    Else
                        txtUtenti(Index).Text = CStr(IIf(LclUtente.NUsciteRem <= i, LclUtente.NUsciteRem, i))
                    End If
                Else
                    ' The box ends as "0", so the re-raised event stores 0 and rebuilds the user's
                    ' outputs.
                    txtUtenti(Index).Text = CStr(LclUtente.NUsciteRem)
                    txtUtenti(Index).Text = CStr(0)
                    txtUtenti(Index).Focus()
                End If
        End Select
    End Sub
    Private Sub txtUtenti_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtUtenti.Enter
        Dim Index As Short = txtUtenti.GetIndex(eventSender)
        Dim Temp As String
        Dim Macro As String
        Dim Titolo As String
        Dim Flag As Short
        Dim i As Short
        Titolo = GetLocaleString(IDLingua, "str1858")
        Macro = GetLocaleString(IDLingua, "str1863") & vbCrLf & GetLocaleString(IDLingua, "str1866")
        ' Flag starts at 2 only to enter the loop. The status bar item 1 shows i as a running
        ' attempt counter.
        Flag = 2
        i = 1
        Select Case Index
            Case 3
                Do While Flag <> 0
                    If fmainform.sbStatusBar.Items.Item(1).Text <> "AAA-Ris = " & i Then fmainform.sbStatusBar.Items.Item(1).Text = "AAA-Ris = " & i
                    i += 1
                    ' The prompt repeats, after a message, while the entry is longer than seven
                    ' characters.
                    Do
                        Temp = InputBox(Macro, Titolo)
                        If Len(Temp) > 7 Then
                            MsgBox(GetLocaleString(IDLingua, "str8101") & vbCrLf & GetLocaleString(IDLingua, "str8102"), 0, GetLocaleString(IDLingua, "str1862"))
                        End If
                    Loop While Len(Temp) > 7
                    ' An empty entry, which is also what a cancelled InputBox returns, ends the
                    ' prompt and leaves the stored code unchanged.
                    If Temp = "" Then Exit Sub
                    ' With no current panel Flag keeps its value, so the prompt repeats until an
                    ' empty entry ends it.
                    If Not CentraleCorrente Is Nothing Then
                        ' VerificaCodice returns 0 for an accepted code. It returns 1 or 2 for the
                        ' two rejections, which prefix the next prompt with an error text and loop
                        ' again.
                        Flag = CentraleCorrente.VerificaCodice(LclUtente, Temp)
                        If Flag = 1 Then  'Codice già assegnato a un altro utente
                            Macro = GetLocaleString(IDLingua, "str1862") & vbCrLf & GetLocaleString(IDLingua, "str1861") & vbCrLf & GetLocaleString(IDLingua, "str1863")
                            Temp = " "
                        ElseIf Flag = 2 Then
                            Macro = GetLocaleString(IDLingua, "str1862") & vbCrLf & GetLocaleString(IDLingua, "str1860") & vbCrLf & GetLocaleString(IDLingua, "str1863")
                            Temp = " "
                        ElseIf Flag = 0 Then
                            Dim Str As String
                            Str = Temp
                            ' Codes are padded to seven characters with Chr(255), so "1234"
                            ' becomes "1234" plus three Chr(255). This reuses i, but the outer
                            ' loop ends anyway because Flag is 0.
                            For i = Len(Str) + 1 To 7
                                Temp = Temp & Chr(255)
                            Next  'valorizzazione
                            txtUtenti(Index).Text = Temp
                            ' Confirmation is asked only when the padded code differs from the
                            ' stored one. The confirmation entry is padded the same way, so equal
                            ' entries compare equal.
                            If Temp <> BytesArrayToString(LclUtente.Codice) Then
                                Macro = GetLocaleString(IDLingua, "str1864")
                                Temp = InputBox(Macro, Titolo)
                                Str = Temp
                                For i = Len(Str) + 1 To 7
                                    Temp = Temp & Chr(255)
                                Next  'valorizzazione
                                If Temp <> txtUtenti(Index).Text Then
                                    MsgBox(GetLocaleString(IDLingua, "str1862") & vbCrLf & GetLocaleString(IDLingua, "str1865"), , Titolo)
                                    ' On a mismatch the box reverts to the stored code, so the
                                    ' assignment below writes back the old code unchanged.
                                    txtUtenti(Index).Text = BytesArrayToString(LclUtente.Codice)
                                End If
                            End If
                            ' The code is stored from the box, which holds either the confirmed
                            ' new code or the reverted old one.
                            LclUtente.Codice = StringToBytesArray(txtUtenti.Item(Index).Text)
                        End If
                    End If
                Loop
        End Select
    End Sub
    Private Sub UpDownArea_Change(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles UpDownArea.ValueChanged
        Dim Index As Short = UpDownArea.GetIndex(eventSender)
        Select Case Index
            Case 0
                LclArea.MaxAllarmiLinea = CShort(UpDownArea(Index).Value)
            Case 1
                LclArea.RitMancRete = CShort(UpDownArea(Index).Value)
            Case 2
                LclArea.TempoAttivazione = CShort(UpDownArea(Index).Value)
            Case 3
                ' Overtime is rounded up to the next multiple of 15, so 20 becomes 30 and 45 stays
                ' 45. Setting Value raises this event again, which stores 30 before this call
                ' stores it too.
                If UpDownArea(Index).Value Mod 15 <> 0 Then UpDownArea(Index).Value = (UpDownArea(Index).Value \ 15 + 1) * 15
                LclArea.MassimoStraordinario = CShort(UpDownArea(Index).Value)
            Case 4
                LclArea.KeyNumTentativi = CShort(UpDownArea(Index).Value)
            Case 5
                LclArea.KeyLockTime = CShort(UpDownArea(Index).Value)
            Case 6
                LclArea.RemNumTentativi = CShort(UpDownArea(Index).Value)
            Case 7
                LclArea.RemLockTime = CShort(UpDownArea(Index).Value)
        End Select
    End Sub
    Private Sub UpDownFineTempoUscita_Change(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UpDownFineTempoUscita.ValueChanged
        ' The spinner value is stored as a Byte in the area's end-of-exit-time field.
        LclArea.FineTempoUscita = CByte(UpDownFineTempoUscita.Value)
    End Sub
    Private Sub UpDownLinea_Change(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles UpDownLinea.ValueChanged
        Dim Index As Short = UpDownLinea.GetIndex(eventSender)

        ' Without a selected line the spinners change nothing.
        If LclLinea Is Nothing Then Exit Sub

        Select Case Index
            Case 0
                Select Case fmainform.FamigliaCentrale
                    Case PanelFamily.DEFENDER
                        ' On DEFENDER a pulse count of 0 is raised to 1. Setting Value re-raises the
                        ' event, which then stores 1.
                        If UpDownLinea(Index).Value = 0 Then
                            LclLinea.Impulsi = 1
                            UpDownLinea(Index).Value = LclLinea.Impulsi
                        Else
                            LclLinea.Impulsi = CShort(UpDownLinea(Index).Value)
                        End If
                    Case Else
                        LclLinea.Impulsi = CShort(UpDownLinea(Index).Value)
                End Select
            ' Indices 1 and 5 only take effect for the DEFENDER family; other families ignore
            ' them.
            Case 1
                Select Case fmainform.FamigliaCentrale
                    Case PanelFamily.DEFENDER
                        LclLinea.TempoIntegrazione = CShort(UpDownLinea(Index).Value)
                End Select
            Case 2
                ' Entry, exit and delay times are stored as Byte, unlike the Short fields above.
                LclLinea.TIngresso = CByte(UpDownLinea(Index).Value)
            Case 3
                LclLinea.TUscita = CByte(UpDownLinea(Index).Value)
            Case 4
                LclLinea.TRitardo = CByte(UpDownLinea(Index).Value)
            Case 5
                Select Case fmainform.FamigliaCentrale
                    Case PanelFamily.DEFENDER
                        LclLinea.Sensibilità = CShort(UpDownLinea(Index).Value)
                End Select
        End Select
    End Sub
    ''' <summary>
    ''' Spinner indices 0 to 2 set the line's maximum alarms, confirmation pulses and confirmation
    ''' time, each stored as a Byte.
    ''' </summary>
    Private Sub UpDownNumMax_Change(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles UpDownNumMax.ValueChanged
        Dim Index As Short = UpDownNumMax.GetIndex(eventSender)

        Select Case Index
            Case 0
                LclLinea.MaxAllLinea = CByte(UpDownNumMax(Index).Value)
            Case 1
                LclLinea.ImpulsiConferma = CByte(UpDownNumMax(Index).Value)
            Case 2
                LclLinea.TempoConferma = CByte(UpDownNumMax(Index).Value)
        End Select
    End Sub

End Class
