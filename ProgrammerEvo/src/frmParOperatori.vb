' Form that loads the operator named by the public Nome, fills a combo with one entry per area
' plus a final reduced-options entry, and saves the chosen value back to that operator. Combo
' index i is stored as Opzioni i+1, and the last entry is stored as 0. Nome must be set before
' Load, which copies it into COp.
Option Strict Off
Option Explicit On

Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6
Imports UserCE64T.COperatore
Friend Class frmParOperatori
	Inherits System.Windows.Forms.Form
	'Definizione delle proprietā
	'-------------------------------------------------------------------------------------------
	'Nome operatore
	Public Nome As String
	Private Livello As CE64TLivelli
	Private COp As New UserCE64T.COperatore

	'Pulsanti:
	'---------
	Private Sub cmdOperatore_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOperatore.Click
		Select Case cmdOperatore.GetIndex(eventSender)
			Case 0 '1831 - Modifica password:
				' With no selection, SelectedIndex is -1, so the Else branch also stores 0.
				If cmbOpzioni.SelectedIndex = NMAX_AREE Then
					COp.Opzioni = 0
				Else
					COp.Opzioni = cmbOpzioni.SelectedIndex + 1
				End If
				COp.Salva()

			Case 1 '1011 - Chiudi:
				Me.Close()

		End Select
	End Sub

	Private Sub Form_Initialize_Renamed()
	End Sub

	Private Sub frmParOperatori_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		Dim i As Short

		COp.Nome = Nome
		cmbOpzioni.Items.Clear()
		For i = 0 To NMAX_AREE
			If i = NMAX_AREE Then
				cmbOpzioni.Items.Add(GetLocaleString(IDLingua, "str" & 1265))
			Else
				' Area entries are labelled from 01, e.g. index 0 shows "01".
				cmbOpzioni.Items.Add(GetLocaleString(IDLingua, "str" & 1051) & " " & VB6.Format(i + 1, "00"))
			End If
		Next i

		If COp.Esiste Then
			If COp.Livello >= CE64TLivelli.TECNICO Then
				cmbOpzioni.Enabled = True
				' From TECNICO upward the reduced-options entry is removed, leaving only area
				' entries.
				cmbOpzioni.Items.RemoveAt(NMAX_AREE)
			End If
			If COp.Opzioni = 0 Then
				'Poche opzioni
				' When the reduced-option entry is not listed, nothing is selected, and saving keeps 0.
				If cmbOpzioni.Items.Count > NMAX_AREE Then
					cmbOpzioni.SelectedIndex = NMAX_AREE
				Else
					cmbOpzioni.SelectedIndex = -1
				End If
			Else
				' This inverts the save mapping, e.g. Opzioni 3 selects index 2.
				cmbOpzioni.SelectedIndex = COp.Opzioni - 1
			End If
		End If

		AggiornaStringhe(Me)
		lblOperatore(1).Text = Nome
	End Sub
End Class
