Option Strict On
Option Explicit On
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmOperatori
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
	Public WithEvents _CmdOp_4 As System.Windows.Forms.Button
	Public WithEvents treeOperatore As System.Windows.Forms.TreeView
	Public WithEvents _CmdOp_3 As System.Windows.Forms.Button
	Public WithEvents _CmdOp_2 As System.Windows.Forms.Button
	Public WithEvents _CmdOp_1 As System.Windows.Forms.Button
	Public WithEvents _CmdOp_0 As System.Windows.Forms.Button
	Public WithEvents CmdOp As Microsoft.VisualBasic.Compatibility.VB6.ButtonArray
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmOperatori))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me._CmdOp_4 = New System.Windows.Forms.Button()
        Me.treeOperatore = New System.Windows.Forms.TreeView()
        Me._CmdOp_3 = New System.Windows.Forms.Button()
        Me._CmdOp_2 = New System.Windows.Forms.Button()
        Me._CmdOp_1 = New System.Windows.Forms.Button()
        Me._CmdOp_0 = New System.Windows.Forms.Button()
        Me.CmdOp = New Microsoft.VisualBasic.Compatibility.VB6.ButtonArray(Me.components)
        CType(Me.CmdOp, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        '_CmdOp_4
        '
        Me._CmdOp_4.BackColor = System.Drawing.SystemColors.Control
        Me._CmdOp_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._CmdOp_4.Enabled = False
        Me._CmdOp_4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._CmdOp_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdOp.SetIndex(Me._CmdOp_4, CType(4, Short))
        Me._CmdOp_4.Location = New System.Drawing.Point(284, 128)
        Me._CmdOp_4.Name = "_CmdOp_4"
        Me._CmdOp_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._CmdOp_4.Size = New System.Drawing.Size(100, 21)
        Me._CmdOp_4.TabIndex = 5
        Me._CmdOp_4.Tag = "1829"
        Me._CmdOp_4.Text = "Proprietà*"
        Me._CmdOp_4.UseVisualStyleBackColor = False
        '
        'treeOperatore
        '
        Me.treeOperatore.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.treeOperatore.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.treeOperatore.Location = New System.Drawing.Point(7, 7)
        Me.treeOperatore.Name = "treeOperatore"
        Me.treeOperatore.Size = New System.Drawing.Size(269, 294)
        Me.treeOperatore.TabIndex = 4
        '
        '_CmdOp_3
        '
        Me._CmdOp_3.BackColor = System.Drawing.SystemColors.Control
        Me._CmdOp_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._CmdOp_3.Enabled = False
        Me._CmdOp_3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._CmdOp_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdOp.SetIndex(Me._CmdOp_3, CType(3, Short))
        Me._CmdOp_3.Location = New System.Drawing.Point(284, 98)
        Me._CmdOp_3.Name = "_CmdOp_3"
        Me._CmdOp_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._CmdOp_3.Size = New System.Drawing.Size(100, 24)
        Me._CmdOp_3.TabIndex = 3
        Me._CmdOp_3.Tag = "1883"
        Me._CmdOp_3.Text = "Proprietà*"
        Me._CmdOp_3.UseVisualStyleBackColor = False
        '
        '_CmdOp_2
        '
        Me._CmdOp_2.BackColor = System.Drawing.SystemColors.Control
        Me._CmdOp_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._CmdOp_2.Enabled = False
        Me._CmdOp_2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._CmdOp_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdOp.SetIndex(Me._CmdOp_2, CType(2, Short))
        Me._CmdOp_2.Location = New System.Drawing.Point(284, 52)
        Me._CmdOp_2.Name = "_CmdOp_2"
        Me._CmdOp_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._CmdOp_2.Size = New System.Drawing.Size(100, 40)
        Me._CmdOp_2.TabIndex = 2
        Me._CmdOp_2.Tag = "1828"
        Me._CmdOp_2.Text = "Elimina Operatore*"
        Me._CmdOp_2.UseVisualStyleBackColor = False
        '
        '_CmdOp_1
        '
        Me._CmdOp_1.BackColor = System.Drawing.SystemColors.Control
        Me._CmdOp_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._CmdOp_1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._CmdOp_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdOp.SetIndex(Me._CmdOp_1, CType(1, Short))
        Me._CmdOp_1.Location = New System.Drawing.Point(284, 7)
        Me._CmdOp_1.Name = "_CmdOp_1"
        Me._CmdOp_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._CmdOp_1.Size = New System.Drawing.Size(100, 39)
        Me._CmdOp_1.TabIndex = 1
        Me._CmdOp_1.Tag = "1827"
        Me._CmdOp_1.Text = "Aggiungi Operatore*"
        Me._CmdOp_1.UseVisualStyleBackColor = False
        '
        '_CmdOp_0
        '
        Me._CmdOp_0.BackColor = System.Drawing.SystemColors.Control
        Me._CmdOp_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._CmdOp_0.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._CmdOp_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdOp.SetIndex(Me._CmdOp_0, CType(0, Short))
        Me._CmdOp_0.Location = New System.Drawing.Point(284, 279)
        Me._CmdOp_0.Name = "_CmdOp_0"
        Me._CmdOp_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._CmdOp_0.Size = New System.Drawing.Size(102, 22)
        Me._CmdOp_0.TabIndex = 0
        Me._CmdOp_0.Tag = "1830"
        Me._CmdOp_0.Text = "Chiudi*"
        Me._CmdOp_0.UseVisualStyleBackColor = False
        '
        'frmOperatori
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(386, 303)
        Me.ControlBox = False
        Me.Controls.Add(Me._CmdOp_4)
        Me.Controls.Add(Me.treeOperatore)
        Me.Controls.Add(Me._CmdOp_3)
        Me.Controls.Add(Me._CmdOp_2)
        Me.Controls.Add(Me._CmdOp_1)
        Me.Controls.Add(Me._CmdOp_0)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(3, 22)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmOperatori"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Tag = "1826"
        Me.Text = "Gestione Operatori"
        CType(Me.CmdOp, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
#End Region 
End Class
