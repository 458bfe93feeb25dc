' Checks numbers typed into the alarm-limit, dialler and remote-management boxes and writes
' accepted values into the local records LclLinea, LclDialler and LclPartizione. The TextChanged
' handlers exit until mInitialized is set, so loading values into the controls does not write them
' back. Bad input is replaced by the stored value or a clamped limit. Because setting Text to a
' different string raises TextChanged again, a replaced value is checked and stored on that second
' pass. For the DEFENDER panel family the dialler option is checked only when its box loses focus.
Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic.Compatibility
Imports Utility
Imports System.Runtime.InteropServices
Imports CE64TDriver

Partial Friend Class frmDocument
    Inherits System.Windows.Forms.Form
    '----------------------------------------------------------
    '----------------------------------------------------------
    '----------------------------------------------------------
    '----------------------------------------------------------
    '----------------------------------------------------------
    '----------------------------------------------------------
	Private Sub txtNumMax_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtNumMax.TextChanged
		If Not mInitialized Then Exit Sub
        ' GetIndex gives the sender's position in the control array, and the same index picks the
        ' paired UpDownNumMax whose Minimum and Maximum bound the value.
        Dim Index As Short = txtNumMax.GetIndex(eventSender)
		Select Case Index
			Case 0 'numero di allarmi complessivo della centrale
        If IsNumeric(txtNumMax(Index).Text) Then
          ' Above Maximum the value is clamped: with Maximum 99, typing 150 stores 99 and shows
          ' "99". Below Minimum the stored value is kept, its text is restored and focus returns
          ' to the box.
          If CType(txtNumMax(Index).Text, Short) >= UpDownNumMax(Index).Minimum And CType(txtNumMax(Index).Text, Short) <= UpDownNumMax(Index).Maximum Then
            LclLinea.MaxAllLinea = CByte(CShort(txtNumMax(Index).Text))
            ' Writing the stored value back normalises the text, for example "007" becomes "7".
            ' Any byte field written through CByte must stay within 0 to 255.
            txtNumMax(Index).Text = CStr(LclLinea.MaxAllLinea)
          ElseIf CType(txtNumMax(Index).Text, Short) > UpDownNumMax(Index).Maximum Then
            LclLinea.MaxAllLinea = CType(UpDownNumMax(Index).Maximum, Byte)
            txtNumMax(Index).Text = CStr(LclLinea.MaxAllLinea)
          Else
            'resta il minore
            txtNumMax(Index).Text = CStr(LclLinea.MaxAllLinea)
            txtNumMax(Index).Focus()
          End If
        Else
          txtNumMax(Index).Text = CStr(LclLinea.MaxAllLinea)
          txtNumMax(Index).Focus()
        End If
			' Same checks as case 0, applied to the confirmation pulse count.
			Case 1  'numero di impulsi di conferma allarmi rivelazione
        If IsNumeric(txtNumMax(Index).Text) Then
          If CType(txtNumMax(Index).Text, Short) >= UpDownNumMax(Index).Minimum And CType(txtNumMax(Index).Text, Short) <= UpDownNumMax(Index).Maximum Then
            LclLinea.ImpulsiConferma = CByte(CShort(txtNumMax(Index).Text))
            txtNumMax(Index).Text = CStr(LclLinea.ImpulsiConferma)
          ElseIf CType(txtNumMax(Index).Text, Short) > UpDownNumMax(Index).Maximum Then
            LclLinea.ImpulsiConferma = CType(UpDownNumMax(Index).Maximum, Byte)
            txtNumMax(Index).Text = CStr(LclLinea.ImpulsiConferma)
          Else
            'resta il minore
            txtNumMax(Index).Text = CStr(LclLinea.ImpulsiConferma)
            txtNumMax(Index).Focus()
          End If
        Else
          txtNumMax(Index).Text = CStr(LclLinea.ImpulsiConferma)
          txtNumMax(Index).Focus()
        End If
			' Same checks again, applied to the confirmation wait time.
			Case 2  'numero di secondi in cui si attende la conferma degli allarmi
        If IsNumeric(txtNumMax(Index).Text) Then
          If CType(txtNumMax(Index).Text, Short) >= UpDownNumMax(Index).Minimum And CType(txtNumMax(Index).Text, Short) <= UpDownNumMax(Index).Maximum Then
            LclLinea.TempoConferma = CByte(CShort(txtNumMax(Index).Text))
            txtNumMax(Index).Text = CStr(LclLinea.TempoConferma)
          ElseIf CType(txtNumMax(Index).Text, Short) > UpDownNumMax(Index).Maximum Then
            LclLinea.TempoConferma = CType(UpDownNumMax(Index).Maximum, Byte)
            txtNumMax(Index).Text = CStr(LclLinea.TempoConferma)
          Else
            'resta il minore
            txtNumMax(Index).Text = CStr(LclLinea.TempoConferma)
            txtNumMax(Index).Focus()
          End If
        Else
          txtNumMax(Index).Text = CStr(LclLinea.TempoConferma)
          txtNumMax(Index).Focus()
        End If
		End Select
	End Sub
	Private Sub txtOptDialler_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtOptDialler.TextChanged
		If Not mInitialized Then Exit Sub
    Dim Value As Short
    ' DEFENDER panels are skipped here because their value is checked in txtOptDialler_Leave.
    Select Case fmainform.FamigliaCentrale
			Case Pelromex.Utils.PanelFamily.DEFENDER
				'Gestito nel TxtLeave
			Case Else
				If IsNumeric(txtOptDialler.Text) Then
					Value = CType(txtOptDialler.Text, Short)
					' Only 3 to 15 is stored. A value of 1 is left in the box without changing
					' LclDialler(1) or moving focus, so typing 12 is not reset at its first digit.
					' Other values restore the stored option.
					If Value >= 3 And Value <= 15 Then
            ' The option is held in the high nibble of LclDialler(1), and masking with 15 keeps
            ' the low nibble. With &H27 and Value 9, the result is 7 Or 144 = &H97, and (&H97 And
            ' 240) \ 16 reads back as 9.
            LclDialler(1) = LclDialler(1) And 15
            LclDialler(1) = LclDialler(1) Or (Value * 16)
          ElseIf Value = 1 Then
					Else
						'resta il minore
            txtOptDialler.Text = CStr((LclDialler(1) And 240) \ 16)
            txtOptDialler.Focus()
					End If
				Else
          txtOptDialler.Text = CStr((LclDialler(1) And 240) \ 16)
          txtOptDialler.Focus()
        End If
		End Select
	End Sub
	''' <summary>
	''' For DEFENDER the same 3 to 15 rule runs once on focus loss with no Focus call, so the user
	''' can leave the box. A value of 1 is not accepted here.
	''' </summary>
	Private Sub txtOptDialler_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtOptDialler.Leave
		Dim Value As Short
    Select Case fmainform.FamigliaCentrale
			Case Pelromex.Utils.PanelFamily.DEFENDER
				If IsNumeric(txtOptDialler.Text) Then
					Value = CType(txtOptDialler.Text, Short)
					If Value >= 3 And Value <= 15 Then
            LclDialler(1) = LclDialler(1) And 15
            LclDialler(1) = LclDialler(1) Or (Value * 16)
          Else
            'resta il minore
            txtOptDialler.Text = CStr((LclDialler(1) And 240) \ 16)
          End If
        Else
          txtOptDialler.Text = CStr((LclDialler(1) And 240) \ 16)
        End If
		End Select
	End Sub
	Private Sub txtOptTelegest_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtOptTelegest.TextChanged
		If Not mInitialized Then Exit Sub
    Dim Index As Short = txtOptTelegest.GetIndex(eventSender)
		Select Case Index
			Case 0 'Prefisso ricevitore
        If IsNumeric(txtOptTelegest(Index).Text) Then
          ' An accepted 5 is handled here, so the next branch applies only above 5. It and the one
          ' after replace the text with "5" or "1", and the TextChanged that follows stores that
          ' value.
          If CType(txtOptTelegest(Index).Text, Short) >= 1 And CType(txtOptTelegest(Index).Text, Short) <= 5 Then
            ' &HF8FF clears bits 8 to 10 of OpzioniArea, and the prefix multiplied by 256 fills
            ' them. Prefix 3 gives &H300, which reads back through And &H700 \ 256.
            LclDialler.OpzioniArea = (LclDialler.OpzioniArea And &HF8FFS) Or (CType(txtOptTelegest(Index).Text, Short) * 256)
          ElseIf CType(txtOptTelegest(Index).Text, Short) >= 5 Then
            txtOptTelegest(Index).Text = VB6.Format(5, "0")
          ElseIf CType(txtOptTelegest(Index).Text, Short) <= 1 Then
            txtOptTelegest(Index).Text = VB6.Format(1, "0")
          End If
        Else
          txtOptTelegest(Index).Text = CStr((LclDialler.OpzioniArea And &H700) \ 256)
          txtOptTelegest(Index).Focus()
        End If
			Case 1 'tempo di blocco attivazione telegestione
        If IsNumeric(txtOptTelegest(Index).Text) Then
          If CType(txtOptTelegest(Index).Text, Short) >= 1 And CType(txtOptTelegest(Index).Text, Short) <= 9 Then
            ' The lock time is kept as a byte from 1 to 9, with the same clamping as the prefix.
            LclDialler.TempoBlocco = CByte(CShort(txtOptTelegest(Index).Text))
          ElseIf CType(txtOptTelegest(Index).Text, Short) >= 9 Then
            txtOptTelegest(Index).Text = VB6.Format(9, "0")
          ElseIf CType(txtOptTelegest(Index).Text, Short) <= 1 Then
            txtOptTelegest(Index).Text = VB6.Format(1, "0")
          End If
        Else
          txtOptTelegest(Index).Text = CStr(LclDialler.TempoBlocco)
          txtOptTelegest(Index).Focus()
        End If
			Case 2 'codice DTMF per attivazione Telegestione
        If IsNumeric(txtOptTelegest(Index).Text) Then
          ' The DTMF code is stored as text. Non-numeric input becomes "000", which is numeric, so
          ' the next TextChanged stores it.
          LclDialler.CodiceDTMF = VB6.Format(txtOptTelegest(Index).Text)
        Else
          txtOptTelegest(Index).Text = "000"
        End If
		End Select
	End Sub
	''' <summary>
	''' After any change the tree node's label is rebuilt as "P", the two-digit partition number and
	''' the name. Partition 3 named Uffici shows "P03: Uffici".
	''' </summary>
	Private Sub txtPArtizione_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtPartizione.TextChanged
		If Not mInitialized Then Exit Sub
		' Only indices 1 and 2 update the record. Any other index only refreshes the node label.
		Dim Index As Short = txtPartizione.GetIndex((eventSender))
		Select Case Index
			Case 1 'nome della partizione
				' Trim drops leading and trailing spaces from the stored name, while the box still
				' shows them.
				LclPartizione.Nome = Trim(txtPartizione(Index).Text)
			Case 2 'descrizione della partizione
				LclPartizione.Descrizione = Trim(txtPartizione(Index).Text)
		End Select
		'non modofico il nodo corrente perche' e' il puntatore del nodo
		NodoCorrente.Text = "P" & VB6.Format(LclPartizione.Numero, "00") & ": " & LclPartizione.Nome
	End Sub
	'END OF FILE ******************************************
End Class
