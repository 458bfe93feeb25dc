''' <summary>
''' Implementers receive one state byte through getState, which returns nothing to its caller.
''' </summary>
Public Interface Update
    Sub getState(ByVal st As Byte)
End Interface
