' Event handlers that keep an output's activation delay and duration, an SMS text, a keypad's name
' and description, a line's alarm time and an area's two times in step with the text boxes that
' edit them. Each handler returns at once until mInitialized is set. After that it finds its
' control-array element by index, checks and clamps the typed value, writes it into the matching
' Lcl record and rewrites the box in a normalised form. Assigning Text raises TextChanged again,
' and several branches rely on that second pass. In the numeric handlers, text that cannot be
' accepted is replaced with the value already held in the record, and the box gets focus back.
Imports System.Windows.Forms


Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility
Imports Microsoft.Win32
Imports System.Drawing.Printing
Imports CP

Partial Friend Class frmDocument
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The six boxes form two hh:mm:ss clocks, both stored as totals in seconds. Elements 0, 1 and
    ''' 2 are the hours, minutes and seconds of RitardoAttivazione, while 5, 4 and 3 are the hours,
    ''' minutes and seconds of Durata. Hours accept 1 to 8, and a value of 9 or more turns the whole
    ''' clock into 09:00:00.
    ''' </summary>
    Private Sub txtRitAtt_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtRitAtt.TextChanged
        ' Without this guard, text placed in the boxes before mInitialized is set would be written
        ' back into the records.
        If Not mInitialized Then Exit Sub
        Dim Index As Short = txtRitAtt.GetIndex(eventSender)

        Select Case Index
            Case 0
                'Ci sono solo le cifre?
                If IsNumeric(txtRitAtt(Index).Text) Then
                    'Il numero è maggiore di 0 ed inferiore a 9?
                    If CShort(VB.Right(txtRitAtt(Index).Text, 2)) > 0 And CShort(VB.Right(txtRitAtt(Index).Text, 2)) < 9 Then
                        ' Only the last two characters are kept, so "101" is stored as hour 01;
                        ' the reformatted text raises this handler once more, where it passes the
                        ' same test.
                        txtRitAtt(Index).Text = VB6.Format(VB.Right(txtRitAtt(Index).Text, 2), "00")
                        ' Example: 02, 30 and 15 give 2*3600 + 30*60 + 15 = 9015 seconds.
                        LclUscita.RitardoAttivazione = CShort(txtRitAtt(0).Text) * 3600 + CShort(txtRitAtt(1).Text) * 60 + CShort(txtRitAtt(2).Text)
                        ' Leaving the caret after the two digits makes the next typed digit a
                        ' third character, which the Right(…, 2) tests then treat as the new
                        ' two-digit value.
                        txtRitAtt(Index).SelectionStart = 2
                        Exit Sub
                    Else
                        'Il numero è maggiore o uguale a 9?
                        If CShort(txtRitAtt(Index).Text) >= 9 Then
                            ' Any hour of 9 or more, for instance "015" read as 15, sets the delay
                            ' to exactly 9 hours by zeroing minutes and seconds.
                            txtRitAtt(0).Text = VB6.Format(9, "00")
                            txtRitAtt(1).Text = VB6.Format(0, "00")
                            txtRitAtt(2).Text = VB6.Format(0, "00")

                            LclUscita.RitardoAttivazione = CShort(txtRitAtt(0).Text) * 3600 + CShort(txtRitAtt(1).Text) * 60 + CShort(txtRitAtt(2).Text)
                            txtRitAtt(Index).SelectionStart = 2
                            Exit Sub
                        Else
                            'Il numero è minore o uguale a 0?
                            If Not CShort(VB.Right(txtRitAtt(Index).Text, 2)) > 0 Then
                                ' A zero or negative hour becomes "00"; minutes and seconds are
                                ' left as they are.
                                txtRitAtt(0).Text = VB6.Format(0, "00")
                                LclUscita.RitardoAttivazione = CShort(txtRitAtt(0).Text) * 3600 + CShort(txtRitAtt(1).Text) * 60 + CShort(txtRitAtt(2).Text)
                                txtRitAtt(Index).SelectionStart = 2
                                Exit Sub
                            End If
                        End If
                    End If
                End If
                ' Reached for empty or non-numeric text and for any value no branch accepted; the
                ' hours are rebuilt from the stored total, e.g. 9015 \ 3600 = 2.
                txtRitAtt(Index).Text = VB6.Format(LclUscita.RitardoAttivazione \ 3600, "00")
                txtRitAtt(Index).Focus()
            Case 1, 2
                If IsNumeric(txtRitAtt(Index).Text) Then
                    ' Minutes and seconds accept 1 to 59, taken from the last two characters.
                    If CShort(VB.Right(txtRitAtt(Index).Text, 2)) > 0 And CShort(VB.Right(txtRitAtt(Index).Text, 2)) < 60 Then
                        txtRitAtt(Index).Text = VB6.Format(VB.Right(txtRitAtt(Index).Text, 2), "00")
                        ' When hours are 9, any non-zero minute or second drops them to 8, so the
                        ' total stays at most 9:00:00; 09:00:00 with minutes set to 30 becomes
                        ' 08:30:00, i.e. 30600 seconds.
                        If CShort(txtRitAtt(0).Text) = 9 Then txtRitAtt(0).Text = VB6.Format(8, "00")
                        LclUscita.RitardoAttivazione = CShort(txtRitAtt(0).Text) * 3600 + CShort(txtRitAtt(1).Text) * 60 + CShort(txtRitAtt(2).Text)
                        txtRitAtt(Index).SelectionStart = 2
                        Exit Sub
                    Else
                        If CShort(VB.Right(txtRitAtt(Index).Text, 2)) >= 60 Then
                            ' Values of 60 or more are clamped to 59, with the same hour
                            ' adjustment.
                            txtRitAtt(Index).Text = VB6.Format(59, "00")
                            If CShort(txtRitAtt(0).Text) = 9 Then txtRitAtt(0).Text = VB6.Format(8, "00")
                            LclUscita.RitardoAttivazione = CShort(txtRitAtt(0).Text) * 3600 + CShort(txtRitAtt(1).Text) * 60 + CShort(txtRitAtt(2).Text)
                            txtRitAtt(Index).SelectionStart = 2
                            Exit Sub
                        Else
                            If Not CShort(VB.Right(txtRitAtt(Index).Text, 2)) > 0 Then
                                ' Zero leaves the hours untouched, so 09:00:00 can still be
                                ' reached.
                                txtRitAtt(Index).Text = VB6.Format(0, "00")
                                LclUscita.RitardoAttivazione = CShort(txtRitAtt(0).Text) * 3600 + CShort(txtRitAtt(1).Text) * 60 + CShort(txtRitAtt(2).Text)
                                txtRitAtt(Index).SelectionStart = 2
                                Exit Sub
                            End If
                        End If
                    End If
                End If
                ' The rejected field is rebuilt from the stored total: with 9015, minutes are
                ' (9015 Mod 3600) \ 60 = 30 and seconds are 9015 Mod 60 = 15.
                Select Case Index
                    Case 1
                        txtRitAtt(Index).Text = VB6.Format((LclUscita.RitardoAttivazione Mod 3600) \ 60, "00")
                    Case 2
                        txtRitAtt(Index).Text = VB6.Format(LclUscita.RitardoAttivazione Mod 60, "00")
                End Select
                txtRitAtt(Index).Focus()
            ' Duration hours follow the same rules as delay hours, with fields 5, 4 and 3 holding
            ' hours, minutes and seconds.
            Case 5
                'Ci sono solo le cifre?
                If IsNumeric(txtRitAtt(Index).Text) Then
                    'Il numero è maggiore di 0 ed inferiore a 9?
                    If CShort(VB.Right(txtRitAtt(Index).Text, 2)) > 0 And CShort(VB.Right(txtRitAtt(Index).Text, 2)) < 9 Then
                        txtRitAtt(Index).Text = VB6.Format(VB.Right(txtRitAtt(Index).Text, 2), "00")
                        LclUscita.Durata = CShort(txtRitAtt(5).Text) * 3600 + CShort(txtRitAtt(4).Text) * 60 + CShort(txtRitAtt(3).Text)
                        txtRitAtt(Index).SelectionStart = 2
                        Exit Sub
                    Else
                        'Il numero è maggiore o uguale a 9?
                        If CShort(txtRitAtt(Index).Text) >= 9 Then
                            txtRitAtt(5).Text = VB6.Format(9, "00")
                            txtRitAtt(4).Text = VB6.Format(0, "00")
                            txtRitAtt(3).Text = VB6.Format(0, "00")

                            LclUscita.Durata = CShort(txtRitAtt(5).Text) * 3600 + CShort(txtRitAtt(4).Text) * 60 + CShort(txtRitAtt(3).Text)
                            txtRitAtt(Index).SelectionStart = 2
                            Exit Sub
                        Else
                            'Il numero è minore o uguale a 0?
                            If Not CShort(VB.Right(txtRitAtt(Index).Text, 2)) > 0 Then
                                txtRitAtt(5).Text = VB6.Format(0, "00")
                                LclUscita.Durata = CShort(txtRitAtt(5).Text) * 3600 + CShort(txtRitAtt(4).Text) * 60 + CShort(txtRitAtt(3).Text)
                                ' When a zero entry leaves the duration under 3 seconds, it is
                                ' raised to 3 and all three boxes are rewritten as 00, 00 and 03.
                                If LclUscita.Durata < 3 Then
                                    LclUscita.Durata = 3
                                    txtRitAtt(5).Text = VB6.Format(LclUscita.Durata \ 3600, "00")
                                    txtRitAtt(4).Text = VB6.Format((LclUscita.Durata Mod 3600) \ 60, "00")
                                    txtRitAtt(3).Text = VB6.Format(LclUscita.Durata Mod 60, "00")
                                End If
                                txtRitAtt(Index).SelectionStart = 2
                                Exit Sub
                            End If
                        End If
                    End If
                End If
                ' As for the delay, rejected text is replaced with the hours of the stored Durata.
                txtRitAtt(Index).Text = VB6.Format(LclUscita.Durata \ 3600, "00")
                txtRitAtt(Index).Focus()
            Case 3, 4
                If IsNumeric(txtRitAtt(Index).Text) Then
                    ' Minutes (4) and seconds (3) of the duration accept 1 to 59, and hours of 9
                    ' drop to 8 as for the delay.
                    If CShort(VB.Right(txtRitAtt(Index).Text, 2)) > 0 And CShort(VB.Right(txtRitAtt(Index).Text, 2)) < 60 Then
                        Dim Swap As String = VB6.Format(VB.Right(txtRitAtt(Index).Text, 2), "00")
                        txtRitAtt(Index).Text = VB6.Format(VB.Right(txtRitAtt(Index).Text, 2), "00")
                        Swap = txtRitAtt(Index).Text
                        If CShort(txtRitAtt(5).Text) = 9 Then txtRitAtt(5).Text = VB6.Format(8, "00")
                        LclUscita.Durata = (CShort(txtRitAtt(5).Text) * 3600) + CShort(txtRitAtt(4).Text) * 60 + CShort(txtRitAtt(3).Text)
                        txtRitAtt(Index).SelectionStart = 2
                        Exit Sub
                    Else
                        If CShort(VB.Right(txtRitAtt(Index).Text, 2)) >= 60 Then
                            txtRitAtt(Index).Text = VB6.Format(59, "00")
                            If CShort(txtRitAtt(5).Text) = 9 Then txtRitAtt(5).Text = VB6.Format(8, "00")
                            LclUscita.Durata = (CShort(txtRitAtt(5).Text) * 3600) + CShort(txtRitAtt(4).Text) * 60 + CShort(txtRitAtt(3).Text)
                            txtRitAtt(Index).SelectionStart = 2
                            Exit Sub
                        Else
                            If Not CShort(VB.Right(txtRitAtt(Index).Text, 2)) > 0 Then
                                txtRitAtt(Index).Text = VB6.Format(0, "00")
                                LclUscita.Durata = (CShort(txtRitAtt(5).Text) * 3600) + CShort(txtRitAtt(4).Text) * 60 + CShort(txtRitAtt(3).Text)
                                ' Example: 00:00:05 with the seconds typed as 0 gives 0, which is
                                ' raised to 3 and shown as 00:00:03.
                                If LclUscita.Durata < 3 Then
                                    LclUscita.Durata = 3
                                    txtRitAtt(5).Text = VB6.Format(LclUscita.Durata \ 3600, "00")
                                    txtRitAtt(4).Text = VB6.Format((LclUscita.Durata Mod 3600) \ 60, "00")
                                    txtRitAtt(3).Text = VB6.Format(LclUscita.Durata Mod 60, "00")
                                End If
                                txtRitAtt(Index).SelectionStart = 2
                                Exit Sub
                            End If
                        End If
                    End If
                End If
                ' Seconds come from Durata Mod 60 and minutes from (Durata Mod 3600) \ 60,
                ' matching field 3 = seconds and field 4 = minutes.
                Select Case Index
                    Case 3
                        txtRitAtt(Index).Text = VB6.Format(LclUscita.Durata Mod 60, "00")
                    Case 4
                        txtRitAtt(Index).Text = VB6.Format((LclUscita.Durata Mod 3600) \ 60, "00")
                End Select
                txtRitAtt(Index).Focus()
        End Select

    End Sub

    Private Sub txtSMS_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSMS.TextChanged
        If Not mInitialized Then Exit Sub
        LclCanale.SMS = txtSMS.Text

        ' Shows how many of 160 characters remain, padded to three digits: a 35-character message
        ' shows "125/160".
        txtSMSCONT.Text = VB6.Format(160 - VB.Len(txtSMS.Text), "000") & "/160"
    End Sub

    Private Sub txtTastiera_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtTastiera.TextChanged
        If Not mInitialized Then Exit Sub
        Dim Index As Short = txtTastiera.GetIndex(eventSender)
        Dim Stringa As String

        ' Surrounding spaces are trimmed before storing, for both name and description.
        Stringa = Trim(txtTastiera(Index).Text)

        Select Case Index
            Case 1 'Nome
                LclTastiera.Nome = Stringa
                ' The tree node label is rebuilt from the keypad number and name, e.g. number 3
                ' and name "Ingresso" give "T03: Ingresso".
                NodoCorrente.Text = "T" & VB6.Format(LclTastiera.Numero, "00") & ": " & Trim(LclTastiera.Nome)
            Case 2
                LclTastiera.Descrizione = Stringa

        End Select
    End Sub

    ''' <summary>
    ''' Element 0 edits the hours (0 to 14) and element 1 the minutes (0 to 59) of TAllarme, which
    ''' holds the total in minutes, so its largest value is 14*60 + 59 = 899.
    ''' </summary>
    Private Sub txtTempoAllarme_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtTempoAllarme.TextChanged
        If Not mInitialized Then Exit Sub
        Dim Index As Short = txtTempoAllarme.GetIndex(eventSender)

        Select Case Index
            Case 0 'Ore
                If IsNumeric(txtTempoAllarme(Index).Text) Then
                    If CShort(txtTempoAllarme(Index).Text) >= 0 And CShort(txtTempoAllarme(Index).Text) <= 14 Then
                        ' Mod binds tighter than +, so the old minutes are kept: from 125 (2:05),
                        ' typing 3 gives 180 + 5 = 185.
                        LclLinea.TAllarme = (CShort(txtTempoAllarme(Index).Text) * 60) + LclLinea.TAllarme Mod 60
                        ' Writing the normalised number back, e.g. "03" as "3", raises the handler
                        ' again, which stores the same total.
                        txtTempoAllarme(Index).Text = LclLinea.TAllarme \ 60
                        Exit Sub
                    Else
                        If CShort(txtTempoAllarme(Index).Text) > 14 Then
                            ' More than 14 hours sets the maximum 14:59; when the two boxes
                            ' change, their re-raised handlers store 899 again.
                            LclLinea.TAllarme = 899
                            txtTempoAllarme(Index).Text = 14
                            txtTempoAllarme(1).Text = 59
                            Exit Sub
                        End If
                    End If
                End If
                txtTempoAllarme(Index).Text = LclLinea.TAllarme \ 60
                txtTempoAllarme(Index).Focus()
            Case 1 'Minuti
                If IsNumeric(txtTempoAllarme(Index).Text) Then
                    If CShort(txtTempoAllarme(Index).Text) >= 0 And CShort(txtTempoAllarme(Index).Text) <= 59 Then
                        ' Keeps the whole hours and replaces the minutes: 185 with 40 typed gives
                        ' 3*60 + 40 = 220.
                        LclLinea.TAllarme = (LclLinea.TAllarme \ 60) * 60 + CShort(txtTempoAllarme(Index).Text)
                        txtTempoAllarme(Index).Text = LclLinea.TAllarme Mod 60
                        Exit Sub
                    Else
                        If CShort(txtTempoAllarme(Index).Text) > 59 Then
                            ' The 59 is not stored here; changing the text raises this handler
                            ' again, and that pass stores it through the branch above.
                            txtTempoAllarme(Index).Text = 59
                            Exit Sub
                        End If

                    End If
                End If
                ' Empty, non-numeric or negative minutes are replaced with the stored minutes.
                txtTempoAllarme(Index).Text = LclLinea.TAllarme Mod 60
                txtTempoAllarme(Index).Focus()
        End Select
    End Sub

    ''' <summary>
    ''' Element 0 edits TempoISF and element 1 TempoRSF, each limited to the Minimum and Maximum of
    ''' the UpDownTSF control with the same index.
    ''' </summary>
    Private Sub txtTSF_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtTSF.TextChanged
        If Not mInitialized Then Exit Sub
        Dim Index As Short = txtTSF.GetIndex(eventSender)
        Select Case Index
            Case 0
                If IsNumeric(txtTSF(Index).Text) Then

                    If CShort(txtTSF(Index).Text) >= UpDownTSF(Index).Minimum And CShort(txtTSF(Index).Text) <= UpDownTSF(Index).Maximum Then

                        LclArea.TempoISF = CShort(txtTSF(Index).Text)
                        Exit Sub
                    Else

                        ' Above the range the value is clamped to the control's Maximum; below it,
                        ' as with non-numeric text, the stored value is put back.
                        If CShort(txtTSF(Index).Text) > UpDownTSF(Index).Maximum Then
                            LclArea.TempoISF = UpDownTSF(Index).Maximum
                            txtTSF(Index).Text = LclArea.TempoISF
                            Exit Sub
                        End If
                    End If

                End If

                txtTSF(Index).Text = LclArea.TempoISF

                txtTSF(Index).Focus()

            ' Same rules as element 0, applied to TempoRSF with the second UpDownTSF.
            Case 1
                If IsNumeric(txtTSF(Index).Text) Then
                    If CShort(txtTSF(Index).Text) >= UpDownTSF(Index).Minimum And CShort(txtTSF(Index).Text) <= UpDownTSF(Index).Maximum Then
                        LclArea.TempoRSF = CShort(txtTSF(Index).Text)
                        Exit Sub
                    Else

                        If CShort(txtTSF(Index).Text) > UpDownTSF(Index).Maximum Then
                            LclArea.TempoRSF = UpDownTSF(Index).Maximum
                            txtTSF(Index).Text = LclArea.TempoRSF
                            Exit Sub
                        End If
                    End If
                End If
                txtTSF(Index).Text = LclArea.TempoRSF

                txtTSF(Index).Focus()

        End Select
    End Sub


End Class
