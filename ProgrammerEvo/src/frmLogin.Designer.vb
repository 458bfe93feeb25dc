<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmLogin
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
    ' This call is required by the Windows Form Designer.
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
	Public WithEvents cmbTipoInterfaccia As System.Windows.Forms.ComboBox
	Public WithEvents cmbTipoUSer As System.Windows.Forms.ComboBox
	Public WithEvents txtLogin As System.Windows.Forms.TextBox
	Public WithEvents _lblLogin_2 As System.Windows.Forms.Label
	Public WithEvents _lblLogin_1 As System.Windows.Forms.Label
	Public WithEvents _lblLogin_0 As System.Windows.Forms.Label
	Public WithEvents lblLogin As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
	Public WithEvents ssCmdNumeri As Microsoft.VisualBasic.Compatibility.VB6.ButtonArray
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmLogin))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmbTipoInterfaccia = New System.Windows.Forms.ComboBox()
        Me.cmbTipoUSer = New System.Windows.Forms.ComboBox()
        Me.txtLogin = New System.Windows.Forms.TextBox()
        Me._lblLogin_2 = New System.Windows.Forms.Label()
        Me._lblLogin_1 = New System.Windows.Forms.Label()
        Me._lblLogin_0 = New System.Windows.Forms.Label()
        Me.lblLogin = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.ssCmdNumeri = New Microsoft.VisualBasic.Compatibility.VB6.ButtonArray(Me.components)
        Me.Button11 = New System.Windows.Forms.Button()
        Me.Button10 = New System.Windows.Forms.Button()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button12 = New System.Windows.Forms.Button()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        CType(Me.lblLogin, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ssCmdNumeri, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmbTipoInterfaccia
        '
        Me.cmbTipoInterfaccia.BackColor = System.Drawing.SystemColors.Window
        Me.cmbTipoInterfaccia.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbTipoInterfaccia.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTipoInterfaccia.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbTipoInterfaccia.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbTipoInterfaccia.Location = New System.Drawing.Point(7, 121)
        Me.cmbTipoInterfaccia.Name = "cmbTipoInterfaccia"
        Me.cmbTipoInterfaccia.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbTipoInterfaccia.Size = New System.Drawing.Size(187, 22)
        Me.cmbTipoInterfaccia.TabIndex = 2
        '
        'cmbTipoUSer
        '
        Me.cmbTipoUSer.BackColor = System.Drawing.SystemColors.Window
        Me.cmbTipoUSer.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbTipoUSer.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTipoUSer.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbTipoUSer.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbTipoUSer.Location = New System.Drawing.Point(5, 75)
        Me.cmbTipoUSer.Name = "cmbTipoUSer"
        Me.cmbTipoUSer.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbTipoUSer.Size = New System.Drawing.Size(187, 22)
        Me.cmbTipoUSer.TabIndex = 1
        '
        'txtLogin
        '
        Me.txtLogin.AcceptsReturn = True
        Me.txtLogin.BackColor = System.Drawing.SystemColors.Window
        Me.txtLogin.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtLogin.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLogin.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.txtLogin.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtLogin.Location = New System.Drawing.Point(5, 26)
        Me.txtLogin.MaxLength = 7
        Me.txtLogin.Name = "txtLogin"
        Me.txtLogin.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtLogin.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLogin.Size = New System.Drawing.Size(187, 26)
        Me.txtLogin.TabIndex = 0
        '
        '_lblLogin_2
        '
        Me._lblLogin_2.BackColor = System.Drawing.SystemColors.Control
        Me._lblLogin_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblLogin_2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblLogin_2.ForeColor = System.Drawing.Color.Black
        Me.lblLogin.SetIndex(Me._lblLogin_2, CType(2, Short))
        Me._lblLogin_2.Location = New System.Drawing.Point(5, 101)
        Me._lblLogin_2.Name = "_lblLogin_2"
        Me._lblLogin_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblLogin_2.Size = New System.Drawing.Size(187, 17)
        Me._lblLogin_2.TabIndex = 17
        Me._lblLogin_2.Tag = "1339"
        Me._lblLogin_2.Text = "Tipo Sessione"
        '
        '_lblLogin_1
        '
        Me._lblLogin_1.BackColor = System.Drawing.SystemColors.Control
        Me._lblLogin_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblLogin_1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblLogin_1.ForeColor = System.Drawing.Color.Black
        Me.lblLogin.SetIndex(Me._lblLogin_1, CType(1, Short))
        Me._lblLogin_1.Location = New System.Drawing.Point(5, 55)
        Me._lblLogin_1.Name = "_lblLogin_1"
        Me._lblLogin_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblLogin_1.Size = New System.Drawing.Size(187, 17)
        Me._lblLogin_1.TabIndex = 16
        Me._lblLogin_1.Tag = "1310"
        Me._lblLogin_1.Text = "Tipo Utente"
        '
        '_lblLogin_0
        '
        Me._lblLogin_0.BackColor = System.Drawing.SystemColors.Control
        Me._lblLogin_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblLogin_0.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblLogin_0.ForeColor = System.Drawing.Color.Black
        Me.lblLogin.SetIndex(Me._lblLogin_0, CType(0, Short))
        Me._lblLogin_0.Location = New System.Drawing.Point(4, 6)
        Me._lblLogin_0.Name = "_lblLogin_0"
        Me._lblLogin_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblLogin_0.Size = New System.Drawing.Size(187, 17)
        Me._lblLogin_0.TabIndex = 15
        Me._lblLogin_0.Tag = "1309"
        Me._lblLogin_0.Text = "Codice Utente"
        '
        'Button11
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.Button11, 2)
        Me.Button11.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button11.ForeColor = System.Drawing.Color.Black
        Me.ssCmdNumeri.SetIndex(Me.Button11, CType(11, Short))
        Me.Button11.Location = New System.Drawing.Point(46, 87)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(79, 22)
        Me.Button11.TabIndex = 10
        Me.Button11.Text = "C"
        Me.Button11.UseVisualStyleBackColor = True
        '
        'Button10
        '
        Me.Button10.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button10.ForeColor = System.Drawing.Color.Black
        Me.ssCmdNumeri.SetIndex(Me.Button10, CType(10, Short))
        Me.Button10.Location = New System.Drawing.Point(3, 87)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(34, 22)
        Me.Button10.TabIndex = 9
        Me.Button10.Text = "0"
        Me.Button10.UseVisualStyleBackColor = True
        '
        'Button9
        '
        Me.Button9.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button9.ForeColor = System.Drawing.Color.Black
        Me.ssCmdNumeri.SetIndex(Me.Button9, CType(9, Short))
        Me.Button9.Location = New System.Drawing.Point(89, 59)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(36, 22)
        Me.Button9.TabIndex = 8
        Me.Button9.Text = "9"
        Me.Button9.UseVisualStyleBackColor = True
        '
        'Button8
        '
        Me.Button8.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button8.ForeColor = System.Drawing.Color.Black
        Me.ssCmdNumeri.SetIndex(Me.Button8, CType(8, Short))
        Me.Button8.Location = New System.Drawing.Point(46, 59)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(34, 22)
        Me.Button8.TabIndex = 7
        Me.Button8.Text = "8"
        Me.Button8.UseVisualStyleBackColor = True
        '
        'Button7
        '
        Me.Button7.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button7.ForeColor = System.Drawing.Color.Black
        Me.ssCmdNumeri.SetIndex(Me.Button7, CType(7, Short))
        Me.Button7.Location = New System.Drawing.Point(3, 59)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(34, 22)
        Me.Button7.TabIndex = 6
        Me.Button7.Text = "7"
        Me.Button7.UseVisualStyleBackColor = True
        '
        'Button6
        '
        Me.Button6.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button6.ForeColor = System.Drawing.Color.Black
        Me.ssCmdNumeri.SetIndex(Me.Button6, CType(6, Short))
        Me.Button6.Location = New System.Drawing.Point(89, 31)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(36, 22)
        Me.Button6.TabIndex = 5
        Me.Button6.Text = "6"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button5.ForeColor = System.Drawing.Color.Black
        Me.ssCmdNumeri.SetIndex(Me.Button5, CType(5, Short))
        Me.Button5.Location = New System.Drawing.Point(46, 31)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(34, 22)
        Me.Button5.TabIndex = 4
        Me.Button5.Text = "5"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button4.ForeColor = System.Drawing.Color.Black
        Me.ssCmdNumeri.SetIndex(Me.Button4, CType(4, Short))
        Me.Button4.Location = New System.Drawing.Point(3, 31)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(34, 22)
        Me.Button4.TabIndex = 3
        Me.Button4.Text = "4"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button3.ForeColor = System.Drawing.Color.Black
        Me.ssCmdNumeri.SetIndex(Me.Button3, CType(3, Short))
        Me.Button3.Location = New System.Drawing.Point(89, 3)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(36, 22)
        Me.Button3.TabIndex = 2
        Me.Button3.Text = "3"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.ForeColor = System.Drawing.Color.Black
        Me.ssCmdNumeri.SetIndex(Me.Button2, CType(2, Short))
        Me.Button2.Location = New System.Drawing.Point(46, 3)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(34, 22)
        Me.Button2.TabIndex = 1
        Me.Button2.Text = "2"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.ForeColor = System.Drawing.Color.Black
        Me.ssCmdNumeri.SetIndex(Me.Button1, CType(1, Short))
        Me.Button1.Location = New System.Drawing.Point(3, 3)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(34, 22)
        Me.Button1.TabIndex = 0
        Me.Button1.Text = "1"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button12
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.Button12, 3)
        Me.Button12.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button12.ForeColor = System.Drawing.Color.Black
        Me.ssCmdNumeri.SetIndex(Me.Button12, CType(12, Short))
        Me.Button12.Location = New System.Drawing.Point(3, 115)
        Me.Button12.Name = "Button12"
        Me.Button12.Size = New System.Drawing.Size(122, 23)
        Me.Button12.TabIndex = 11
        Me.Button12.Text = "OK"
        Me.Button12.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33334!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33334!))
        Me.TableLayoutPanel1.Controls.Add(Me.Button11, 1, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.Button10, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.Button9, 2, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Button8, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Button7, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Button6, 2, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Button5, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Button4, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Button3, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Button2, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Button1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Button12, 0, 4)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(198, 6)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 5
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 18.18182!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 18.18182!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 18.18182!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 18.18182!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 27.27273!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(131, 158)
        Me.TableLayoutPanel1.TabIndex = 18
        '
        'frmLogin
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(328, 152)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.cmbTipoInterfaccia)
        Me.Controls.Add(Me.cmbTipoUSer)
        Me.Controls.Add(Me.txtLogin)
        Me.Controls.Add(Me._lblLogin_2)
        Me.Controls.Add(Me._lblLogin_1)
        Me.Controls.Add(Me._lblLogin_0)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(3, 29)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmLogin"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Tag = "1844"
        CType(Me.lblLogin, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ssCmdNumeri, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
	Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
	Friend WithEvents Button11 As System.Windows.Forms.Button
	Friend WithEvents Button10 As System.Windows.Forms.Button
	Friend WithEvents Button9 As System.Windows.Forms.Button
	Friend WithEvents Button8 As System.Windows.Forms.Button
	Friend WithEvents Button7 As System.Windows.Forms.Button
	Friend WithEvents Button6 As System.Windows.Forms.Button
	Friend WithEvents Button5 As System.Windows.Forms.Button
	Friend WithEvents Button4 As System.Windows.Forms.Button
	Friend WithEvents Button3 As System.Windows.Forms.Button
	Friend WithEvents Button2 As System.Windows.Forms.Button
	Friend WithEvents Button1 As System.Windows.Forms.Button
	Friend WithEvents Button12 As System.Windows.Forms.Button
#End Region
End Class
