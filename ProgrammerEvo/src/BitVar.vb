Option Explicit On
Public Class BitVar
    Private mSize As Integer
    Private mArray() As Byte
    Public Sub New(ByVal size As Integer)
        ' Size is given in bits and rounded up to whole bytes, e.g. 10 bits gives Ceiling(1.25) =
        ' 2 bytes.
        Me.mSize = CInt(System.Math.Ceiling(size / 8))
        ReDim Me.mArray(Me.mSize - 1)
        Array.Clear(Me.mArray, 0, Me.mArray.Length)
    End Sub
    Public Function IsBitSet(ByVal pos As Integer) As Boolean
        ' Positions past the last byte read as unset instead of raising an error; bit 11 reads
        ' byte 1 with mask 2^3 = 8.
        If pos \ 8 >= Me.mSize Then Return False
        Return (CInt(Me.mArray(pos \ 8)) And CInt(System.Math.Pow(2, pos Mod 8))) <> 0
    End Function
    Public Sub ClearBit(ByVal pos As Integer)
        ' Out-of-range positions are silently ignored, as in SetBit.
        If pos \ 8 >= Me.mSize Then Return
        Me.mArray(pos \ 8) = CByte((CInt(Me.mArray(pos \ 8)) And (Not System.Math.Pow(2, CInt(pos Mod 8)))))
    End Sub
    Public Sub SetBit(ByVal pos As Integer)
        If pos \ 8 >= Me.mSize Then Return
        Me.mArray(pos \ 8) = CByte(CInt(Me.mArray(pos \ 8)) Or CInt(System.Math.Pow(2, CInt(pos Mod 8))))
    End Sub
    Public Sub clear()
        Array.Clear(Me.mArray, 0, Me.mArray.Length)
    End Sub
    Public Property val As Byte()
        Get
            ' Returns the internal array itself, so the caller's edits change the bits.
            Return Me.mArray
        End Get
        Set(ByVal value As Byte())
            Me.mArray = Nothing
            ' mSize becomes the byte count of the given array, whose bytes are copied in.
            Me.mSize = value.Length
            ReDim Me.mArray(Me.mSize - 1)
            System.Array.Copy(value, Me.mArray, Me.mArray.Length)
        End Set
    End Property
End Class
