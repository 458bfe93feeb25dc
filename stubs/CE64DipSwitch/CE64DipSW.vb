' Stand-in for the panel maker's DIP switch control library (CE64DipSwitch): a row of eight
' DIP switches showing the bits of a bus address (switch 1 = bit 0, ON when the bit is set).
Namespace CE64DipSwitch

    Public Class CE64DipSW
        Inherits System.Windows.Forms.UserControl

        Private mIndirizzo As Byte

        Public Sub New()
            DoubleBuffered = True
        End Sub

        Public Property Indirizzo As Byte
            Get
                Return mIndirizzo
            End Get
            Set(value As Byte)
                mIndirizzo = value
                Invalidate()
            End Set
        End Property

        Protected Overrides Sub OnPaint(e As System.Windows.Forms.PaintEventArgs)
            MyBase.OnPaint(e)
            Dim g As System.Drawing.Graphics = e.Graphics
            Dim w As Integer = (ClientSize.Width - 4) \ 8, h As Integer = ClientSize.Height - 2 * Font.Height
            g.DrawString("ON", Font, System.Drawing.Brushes.Black, 0, 0)
            For i As Integer = 0 To 7
                Dim r As New System.Drawing.Rectangle(2 + i * w + 2, Font.Height, w - 4, h)
                g.FillRectangle(System.Drawing.Brushes.White, r)
                g.DrawRectangle(System.Drawing.Pens.Black, r)
                Dim su As Boolean = (mIndirizzo And (1 << i)) <> 0
                g.FillRectangle(System.Drawing.Brushes.DimGray, r.X + 2, If(su, r.Y + 2, r.Y + r.Height \ 2), r.Width - 3, r.Height \ 2 - 1)
                g.DrawString(CStr(i + 1), Font, System.Drawing.Brushes.Black, r.X, r.Bottom)
            Next
        End Sub

    End Class

End Namespace

Namespace ucs

    Public Module ce64dipswitch

        ' No panel model of the program (Pelromex.Utils.PanelModel) carries a VPS board on the main board.
        Public Function Has_VPS_Onboard(ByVal modello As Integer) As Boolean
            Return False
        End Function

    End Module

End Namespace
