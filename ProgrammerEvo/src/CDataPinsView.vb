''' <summary>
''' Pins grid of the module pages: one row per terminal.
''' </summary>
Partial Public Class CDataPinsView
    ''' <summary>
    ''' The text of pin row, as PinValue gives it (DataGridView.Item takes a column and a row).
    ''' </summary>
    Public Overloads ReadOnly Property Item(ByVal row As Integer) As String
        Get
            Return PinValue(row)
        End Get
    End Property
End Class
