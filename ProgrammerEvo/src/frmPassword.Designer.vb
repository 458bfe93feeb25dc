<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPassword
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
		Form_Initialize_Renamed()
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
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents _cmdOperatore_1 As System.Windows.Forms.Button
	Public WithEvents _cmdOperatore_0 As System.Windows.Forms.Button
	Public WithEvents _txtPwd_1 As System.Windows.Forms.TextBox
	Public WithEvents _txtPwd_0 As System.Windows.Forms.TextBox
	Public WithEvents _lblPassword_1 As System.Windows.Forms.Label
	Public WithEvents _lblPassword_0 As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
    Public WithEvents cmdOperatore As Microsoft.VisualBasic.Compatibility.VB6.ButtonArray
    Public WithEvents lblPassword As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
    Public WithEvents txtPwd As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPassword))
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me._cmdOperatore_1 = New System.Windows.Forms.Button()
		Me._cmdOperatore_0 = New System.Windows.Forms.Button()
		Me._txtPwd_1 = New System.Windows.Forms.TextBox()
		Me._txtPwd_0 = New System.Windows.Forms.TextBox()
		Me._lblPassword_1 = New System.Windows.Forms.Label()
		Me._lblPassword_0 = New System.Windows.Forms.Label()
		Me.cmdOperatore = New Microsoft.VisualBasic.Compatibility.VB6.ButtonArray(components)
		Me.lblPassword = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(components)
		Me.txtPwd = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(components)
		CType(Me.cmdOperatore, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lblPassword, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.txtPwd, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'_cmdOperatore_1
		'
		Me._cmdOperatore_1.BackColor = System.Drawing.SystemColors.Control
		Me._cmdOperatore_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._cmdOperatore_1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._cmdOperatore_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdOperatore.SetIndex(Me._cmdOperatore_1, CType(1, Short))
		Me._cmdOperatore_1.Location = New System.Drawing.Point(42, 63)
		Me._cmdOperatore_1.Name = "_cmdOperatore_1"
		Me._cmdOperatore_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cmdOperatore_1.Size = New System.Drawing.Size(55, 22)
		Me._cmdOperatore_1.TabIndex = 5
		Me._cmdOperatore_1.Tag = "1011"
		Me._cmdOperatore_1.Text = "&Chiudi"
		Me._cmdOperatore_1.UseVisualStyleBackColor = False
		'
		'_cmdOperatore_0
		'
		Me._cmdOperatore_0.BackColor = System.Drawing.SystemColors.Control
		Me._cmdOperatore_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._cmdOperatore_0.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._cmdOperatore_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdOperatore.SetIndex(Me._cmdOperatore_0, CType(0, Short))
		Me._cmdOperatore_0.Location = New System.Drawing.Point(107, 63)
		Me._cmdOperatore_0.Name = "_cmdOperatore_0"
		Me._cmdOperatore_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cmdOperatore_0.Size = New System.Drawing.Size(140, 22)
		Me._cmdOperatore_0.TabIndex = 4
		Me._cmdOperatore_0.Tag = "1883"
		Me._cmdOperatore_0.Text = "&Modifica password"
		Me._cmdOperatore_0.UseVisualStyleBackColor = False
		'
		'_txtPwd_1
		'
		Me._txtPwd_1.AcceptsReturn = True
		Me._txtPwd_1.BackColor = System.Drawing.SystemColors.Window
		Me._txtPwd_1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtPwd_1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtPwd_1.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtPwd_1.ImeMode = System.Windows.Forms.ImeMode.Disable
		Me.txtPwd.SetIndex(Me._txtPwd_1, CType(1, Short))
		Me._txtPwd_1.Location = New System.Drawing.Point(107, 33)
		Me._txtPwd_1.MaxLength = 10
		Me._txtPwd_1.Name = "_txtPwd_1"
		Me._txtPwd_1.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
		Me._txtPwd_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtPwd_1.Size = New System.Drawing.Size(140, 22)
		Me._txtPwd_1.TabIndex = 1
		Me._txtPwd_1.Text = "MMMMMMMMMM"
		'
		'_txtPwd_0
		'
		Me._txtPwd_0.AcceptsReturn = True
		Me._txtPwd_0.BackColor = System.Drawing.SystemColors.Window
		Me._txtPwd_0.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtPwd_0.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtPwd_0.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtPwd_0.ImeMode = System.Windows.Forms.ImeMode.Disable
		Me.txtPwd.SetIndex(Me._txtPwd_0, CType(0, Short))
		Me._txtPwd_0.Location = New System.Drawing.Point(107, 3)
		Me._txtPwd_0.MaxLength = 10
		Me._txtPwd_0.Name = "_txtPwd_0"
		Me._txtPwd_0.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
		Me._txtPwd_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtPwd_0.Size = New System.Drawing.Size(140, 22)
		Me._txtPwd_0.TabIndex = 0
		Me._txtPwd_0.Text = "MMMMMMMMMM"
		'
		'_lblPassword_1
		'
		Me._lblPassword_1.BackColor = System.Drawing.SystemColors.Control
		Me._lblPassword_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblPassword_1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblPassword_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblPassword.SetIndex(Me._lblPassword_1, CType(1, Short))
		Me._lblPassword_1.Location = New System.Drawing.Point(7, 38)
		Me._lblPassword_1.Name = "_lblPassword_1"
		Me._lblPassword_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblPassword_1.Size = New System.Drawing.Size(102, 17)
		Me._lblPassword_1.TabIndex = 3
		Me._lblPassword_1.Tag = "1870"
		Me._lblPassword_1.Text = "Verifica Password"
		'
		'_lblPassword_0
		'
		Me._lblPassword_0.BackColor = System.Drawing.SystemColors.Control
		Me._lblPassword_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblPassword_0.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblPassword_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblPassword.SetIndex(Me._lblPassword_0, CType(0, Short))
		Me._lblPassword_0.Location = New System.Drawing.Point(7, 7)
		Me._lblPassword_0.Name = "_lblPassword_0"
		Me._lblPassword_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblPassword_0.Size = New System.Drawing.Size(194, 17)
		Me._lblPassword_0.TabIndex = 2
		Me._lblPassword_0.Tag = "1820"
		Me._lblPassword_0.Text = "Password"
		'
		'frmPassword
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(254, 91)
		Me.ControlBox = False
		Me.Controls.Add(Me._cmdOperatore_1)
		Me.Controls.Add(Me._cmdOperatore_0)
		Me.Controls.Add(Me._txtPwd_1)
		Me.Controls.Add(Me._txtPwd_0)
		Me.Controls.Add(Me._lblPassword_1)
		Me.Controls.Add(Me._lblPassword_0)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.Location = New System.Drawing.Point(3, 29)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmPassword"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
		Me.Tag = "1820"
		Me.Text = "Form1"
		CType(Me.cmdOperatore, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.lblPassword, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.txtPwd, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
#End Region 
End Class
