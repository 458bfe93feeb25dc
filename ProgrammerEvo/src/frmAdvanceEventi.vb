Option Strict Off
Option Explicit On

''' <summary>
''' Dettaglio di un evento multiplo (EventoMultiplo), aperto da frmEventi con un doppio clic: gli otto
''' parametri dell'evento, ognuno con i suoi bit e gli elementi (1-64) che i bit indicano.
''' </summary>
Friend Class frmAdvanceEventi
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' mese e giorno sono i testi delle prime due colonne della riga di frmEventi (data e
	''' descrizione); Anno è l'intestazione della riga.
	''' </summary>
	Public Sub RiempiGrigliaAdvanceEventi(ByVal Anno As Short, ByVal mese As String, ByVal giorno As String, ByVal Evento As Byte, ByVal Area As Byte, ByVal Par() As Byte)
		Dim I As Short
		Dim B As Short
		Dim Elementi As String
		Dim Larghezze As Integer() = New Integer() {800, 800, 1400, 3800}

		Me.Text = "Ev. " & CStr(Evento) & " - " & GetLocaleString(IDLingua, "str" & 1070) & " " & CStr(Area)
		lblEvento.Text = CStr(Anno) & "  " & mese & "  " & giorno

		With grdAdvanceEventi
			.Rows.Clear()
			.ColumnCount = 3
			.Columns(0).HeaderCell.Value = "Val."
			.Columns(1).HeaderCell.Value = "Bit"
			.Columns(2).HeaderCell.Value = "N."
			.RowHeadersWidth = Microsoft.VisualBasic.Compatibility.VB6.TwipsToPixelsX(Larghezze(0))
			For I = 1 To .ColumnCount
				.Columns(I - 1).SortMode = DataGridViewColumnSortMode.NotSortable
				.Columns(I - 1).Width = Microsoft.VisualBasic.Compatibility.VB6.TwipsToPixelsX(Larghezze(I))
			Next I

			' Il parametro I porta i bit degli elementi da I*8+1 a I*8+8 (bit 0 = primo).
			For I = 0 To UBound(Par)
				Elementi = ""
				For B = 0 To 7
					If (Par(I) And (2 ^ B)) <> 0 Then Elementi = Elementi & " " & Microsoft.VisualBasic.Compatibility.VB6.Format(I * 8 + B + 1, "00")
				Next B
				.Rows.Add(CStr(Par(I)), Convert.ToString(Par(I), 2).PadLeft(8, "0"c), Trim(Elementi))
				.Rows(.RowCount - 1).HeaderCell.Value = "Par" & CStr(I + 1)
			Next I
		End With
	End Sub

End Class
