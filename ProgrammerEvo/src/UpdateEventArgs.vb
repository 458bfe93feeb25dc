''' <summary>
''' Carries one state byte as event data; the EventArgs property stores and returns it without
''' checks.
''' </summary>
Public Class UpdateEventArgs
    Inherits System.EventArgs


    Private currState As Byte

    Public Property EventArgs() As Byte
        Get
            Return currState
        End Get


        Set(ByVal value As Byte)
            currState = value
        End Set
    End Property
End Class
