' Stand-in for the outside check cell control library (cellCheck) used by TableConnections:
' one check box filling the cell, with a Boolean value and a CheckedChanged event whose sender
' is the check box, carrying the cell's Tag.
Namespace cellCheck

    Public Class checkCell
        Inherits UserControl

        Public Event CheckedChanged(ch As Boolean, sender As Object, e As EventArgs)
        Private WithEvents chk As New CheckBox With {.Dock = DockStyle.Fill, .CheckAlign = ContentAlignment.MiddleCenter}

        Public Sub New()
            Controls.Add(chk)
        End Sub

        Public Property value As Boolean
            Get
                Return chk.Checked
            End Get
            Set(v As Boolean)
                chk.Checked = v
            End Set
        End Property

        Private Sub chk_CheckedChanged(sender As Object, e As EventArgs) Handles chk.CheckedChanged
            chk.Tag = Me.Tag
            RaiseEvent CheckedChanged(chk.Checked, chk, e)
        End Sub

    End Class

End Namespace
