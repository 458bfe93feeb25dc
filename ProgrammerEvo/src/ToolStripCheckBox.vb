''' <summary>
''' Voce di ToolStrip che ospita una CheckBox (chkModem della barra di connessione).
''' </summary>
Public Class ToolStripCheckBox
    Inherits System.Windows.Forms.ToolStripControlHost

    Public Event CheckStateChanged As EventHandler

    Public Sub New()
        ' The hosted control is always a new CheckBox, so the cast in CheckBoxControl cannot fail.
        MyBase.New(New System.Windows.Forms.CheckBox)
        CheckBoxControl.BackColor = System.Drawing.Color.Transparent
        ' The event is re-raised with Me as sender, so handlers receive this ToolStrip item rather
        ' than the inner CheckBox.
        AddHandler CheckBoxControl.CheckStateChanged, Sub(sender As Object, e As EventArgs) RaiseEvent CheckStateChanged(Me, e)
    End Sub

    Public ReadOnly Property CheckBoxControl() As System.Windows.Forms.CheckBox
        Get
            Return CType(Control, System.Windows.Forms.CheckBox)
        End Get
    End Property

    Public Property Checked() As Boolean
        Get
            Return CheckBoxControl.Checked
        End Get
        Set(ByVal value As Boolean)
            ' A change made through this setter also raises CheckStateChanged via the handler
            ' wired in the constructor.
            CheckBoxControl.Checked = value
        End Set
    End Property
End Class
