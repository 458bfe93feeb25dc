''' <summary>
''' Pairs a display name with an integer value, both fixed at construction; Value exposes the
''' integer through a String property, converted implicitly on read.
''' </summary>
Public Class ComboItem
    Private _Value As Integer
    Private _Name As String

    Public Sub New(ByVal Name As String, ByVal value As Integer)
        Me._Name = Name
        Me._Value = value
    End Sub

    Public ReadOnly Property Name() As String
        Get
            Return Me._Name
        End Get
    End Property

    Public ReadOnly Property Value() As String
        Get
            Return Me._Value
        End Get
    End Property
End Class
