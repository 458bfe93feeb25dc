''' <summary>
''' Pairs display text with an integer; list controls show Name through ToString.
''' </summary>
Public Class ListBoxItem
    Public Property Name As String
    Public Property Data As Integer
    Public Overrides Function ToString() As String
        Return Name
    End Function
End Class
