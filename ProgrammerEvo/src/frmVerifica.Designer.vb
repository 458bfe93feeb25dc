<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmVerifica
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub
    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Public WithEvents _lblOperatore_0 As System.Windows.Forms.Label
    Public WithEvents _lblOperatore_1 As System.Windows.Forms.Label
    Public WithEvents _txtOperatore_0 As System.Windows.Forms.TextBox
    Public WithEvents _txtOperatore_1 As System.Windows.Forms.TextBox
    Public WithEvents cmdOK As System.Windows.Forms.Button
    Public WithEvents cmdAnnulla As System.Windows.Forms.Button
    Public WithEvents txtOperatore As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me._lblOperatore_0 = New System.Windows.Forms.Label()
        Me._lblOperatore_1 = New System.Windows.Forms.Label()
        Me._txtOperatore_0 = New System.Windows.Forms.TextBox()
        Me._txtOperatore_1 = New System.Windows.Forms.TextBox()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.cmdAnnulla = New System.Windows.Forms.Button()
        Me.txtOperatore = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(components)
        CType(Me.txtOperatore, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        '_lblOperatore_0, _lblOperatore_1
        '
        Me._lblOperatore_0.Location = New System.Drawing.Point(12, 15)
        Me._lblOperatore_0.Name = "_lblOperatore_0"
        Me._lblOperatore_0.Size = New System.Drawing.Size(90, 17)
        Me._lblOperatore_0.Tag = "2064"
        Me._lblOperatore_0.Text = "Operatore"
        Me._lblOperatore_1.Location = New System.Drawing.Point(12, 44)
        Me._lblOperatore_1.Name = "_lblOperatore_1"
        Me._lblOperatore_1.Size = New System.Drawing.Size(90, 17)
        Me._lblOperatore_1.Tag = "2065"
        Me._lblOperatore_1.Text = "Password"
        '
        '_txtOperatore_0: nome, _txtOperatore_1: password
        '
        Me._txtOperatore_0.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me._txtOperatore_0.Location = New System.Drawing.Point(108, 12)
        Me._txtOperatore_0.Name = "_txtOperatore_0"
        Me._txtOperatore_0.Size = New System.Drawing.Size(170, 20)
        Me._txtOperatore_0.TabIndex = 0
        Me.txtOperatore.SetIndex(Me._txtOperatore_0, CType(0, Short))
        Me._txtOperatore_1.Location = New System.Drawing.Point(108, 41)
        Me._txtOperatore_1.Name = "_txtOperatore_1"
        Me._txtOperatore_1.PasswordChar = ChrW(42)
        Me._txtOperatore_1.Size = New System.Drawing.Size(170, 20)
        Me._txtOperatore_1.TabIndex = 1
        Me.txtOperatore.SetIndex(Me._txtOperatore_1, CType(1, Short))
        '
        'cmdOK, cmdAnnulla
        '
        Me.cmdOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.cmdOK.Location = New System.Drawing.Point(108, 74)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(82, 24)
        Me.cmdOK.TabIndex = 2
        Me.cmdOK.Text = "OK"
        Me.cmdAnnulla.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdAnnulla.Location = New System.Drawing.Point(196, 74)
        Me.cmdAnnulla.Name = "cmdAnnulla"
        Me.cmdAnnulla.Size = New System.Drawing.Size(82, 24)
        Me.cmdAnnulla.TabIndex = 3
        Me.cmdAnnulla.Tag = "2063"
        Me.cmdAnnulla.Text = "Annulla"
        '
        'frmVerifica
        '
        Me.AcceptButton = Me.cmdOK
        Me.CancelButton = Me.cmdAnnulla
        Me.ClientSize = New System.Drawing.Size(292, 110)
        Me.Controls.Add(Me._lblOperatore_0)
        Me.Controls.Add(Me._lblOperatore_1)
        Me.Controls.Add(Me._txtOperatore_0)
        Me.Controls.Add(Me._txtOperatore_1)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.cmdAnnulla)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmVerifica"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Tag = "2066"
        Me.Text = "Accesso operatore"
        CType(Me.txtOperatore, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
#End Region
End Class
