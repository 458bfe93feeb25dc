''' <summary>
''' Converts an action and parameter pair to and from a two-byte array, action first.
''' </summary>
Public Structure CTastoTelecomando
    Public Action As Byte
    Public Param As Byte

    Public Function ToByteArray() As Byte()
        Dim byteData(1) As Byte
        byteData(0) = Action
        byteData(1) = Param

        Return byteData
    End Function


    ''' <summary>
    ''' Reads only indices 0 and 1, and a shorter array throws.
    ''' </summary>
    Public Sub FromByteArray(ByVal a() As Byte)
        Action = a(0)
        Param = a(1)
    End Sub
End Structure
