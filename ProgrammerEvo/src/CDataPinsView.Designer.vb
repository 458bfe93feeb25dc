Public Class CDataPinsView
    Inherits DataGridView


    Default Public Property PinValue(ByVal row As Integer) As String

        Get
            Try
                PinValue = Rows(row).Cells(0).Value
            Catch ex As Exception
                PinValue = ""
            End Try

        End Get

        Set(ByVal value As String)
            Try
                Rows(row).Cells(0).Value = value
            Catch ex As Exception

            End Try
        End Set

    End Property


    Public Property curPos() As Integer
        Get
            If IsNothing(Me.CurrentRow) Then Return 0
            Return CurrentRow.Index
        End Get
        Set(ByVal value As Integer)
            Try
                Me.CurrentCell = Me.Item(0, value)
            Catch ex As Exception

            End Try
        End Set
    End Property

    Public Property curValue() As String
        Get
            Return PinValue(curPos)
        End Get
        Set(ByVal value As String)
            PinValue(curPos) = value
        End Set
    End Property

End Class
