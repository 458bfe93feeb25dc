<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmSetReport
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
    Public WithEvents _chkRptOpt_15 As System.Windows.Forms.CheckBox
    Public WithEvents _cmdRptOpt_2 As System.Windows.Forms.Button
    Public WithEvents _cmdRptOpt_1 As System.Windows.Forms.Button
    Public WithEvents _cmdRptOpt_0 As System.Windows.Forms.Button
    Public WithEvents _chkRptOpt_14 As System.Windows.Forms.CheckBox
    Public WithEvents _chkRptOpt_13 As System.Windows.Forms.CheckBox
    Public WithEvents _chkRptOpt_12 As System.Windows.Forms.CheckBox
    Public WithEvents _chkRptOpt_11 As System.Windows.Forms.CheckBox
    Public WithEvents _chkRptOpt_10 As System.Windows.Forms.CheckBox
    Public WithEvents _chkRptOpt_9 As System.Windows.Forms.CheckBox
    Public WithEvents _chkRptOpt_8 As System.Windows.Forms.CheckBox
    Public WithEvents _chkRptOpt_7 As System.Windows.Forms.CheckBox
    Public WithEvents _chkRptOpt_6 As System.Windows.Forms.CheckBox
    Public WithEvents _chkRptOpt_5 As System.Windows.Forms.CheckBox
    Public WithEvents _chkRptOpt_4 As System.Windows.Forms.CheckBox
    Public WithEvents _chkRptOpt_3 As System.Windows.Forms.CheckBox
    Public WithEvents _chkRptOpt_2 As System.Windows.Forms.CheckBox
    Public WithEvents _chkRptOpt_1 As System.Windows.Forms.CheckBox
    Public WithEvents _chkRptOpt_0 As System.Windows.Forms.CheckBox
    Public WithEvents fraRptOpt As System.Windows.Forms.GroupBox
    Public WithEvents chkRptOpt As Microsoft.VisualBasic.Compatibility.VB6.CheckBoxArray
    Public WithEvents cmdRptOpt As Microsoft.VisualBasic.Compatibility.VB6.ButtonArray
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSetReport))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.fraRptOpt = New System.Windows.Forms.GroupBox()
        Me._chkRptOpt_15 = New System.Windows.Forms.CheckBox()
        Me._cmdRptOpt_2 = New System.Windows.Forms.Button()
        Me._cmdRptOpt_1 = New System.Windows.Forms.Button()
        Me._cmdRptOpt_0 = New System.Windows.Forms.Button()
        Me._chkRptOpt_14 = New System.Windows.Forms.CheckBox()
        Me._chkRptOpt_13 = New System.Windows.Forms.CheckBox()
        Me._chkRptOpt_12 = New System.Windows.Forms.CheckBox()
        Me._chkRptOpt_11 = New System.Windows.Forms.CheckBox()
        Me._chkRptOpt_10 = New System.Windows.Forms.CheckBox()
        Me._chkRptOpt_9 = New System.Windows.Forms.CheckBox()
        Me._chkRptOpt_8 = New System.Windows.Forms.CheckBox()
        Me._chkRptOpt_7 = New System.Windows.Forms.CheckBox()
        Me._chkRptOpt_6 = New System.Windows.Forms.CheckBox()
        Me._chkRptOpt_5 = New System.Windows.Forms.CheckBox()
        Me._chkRptOpt_4 = New System.Windows.Forms.CheckBox()
        Me._chkRptOpt_3 = New System.Windows.Forms.CheckBox()
        Me._chkRptOpt_2 = New System.Windows.Forms.CheckBox()
        Me._chkRptOpt_1 = New System.Windows.Forms.CheckBox()
        Me._chkRptOpt_0 = New System.Windows.Forms.CheckBox()
        Me.chkRptOpt = New Microsoft.VisualBasic.Compatibility.VB6.CheckBoxArray(Me.components)
        Me.cmdRptOpt = New Microsoft.VisualBasic.Compatibility.VB6.ButtonArray(Me.components)
        Me.fraRptOpt.SuspendLayout()
        CType(Me.chkRptOpt, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmdRptOpt, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'fraRptOpt
        '
        Me.fraRptOpt.BackColor = System.Drawing.SystemColors.Control
        Me.fraRptOpt.Controls.Add(Me._chkRptOpt_15)
        Me.fraRptOpt.Controls.Add(Me._cmdRptOpt_2)
        Me.fraRptOpt.Controls.Add(Me._cmdRptOpt_1)
        Me.fraRptOpt.Controls.Add(Me._cmdRptOpt_0)
        Me.fraRptOpt.Controls.Add(Me._chkRptOpt_14)
        Me.fraRptOpt.Controls.Add(Me._chkRptOpt_13)
        Me.fraRptOpt.Controls.Add(Me._chkRptOpt_12)
        Me.fraRptOpt.Controls.Add(Me._chkRptOpt_11)
        Me.fraRptOpt.Controls.Add(Me._chkRptOpt_10)
        Me.fraRptOpt.Controls.Add(Me._chkRptOpt_9)
        Me.fraRptOpt.Controls.Add(Me._chkRptOpt_8)
        Me.fraRptOpt.Controls.Add(Me._chkRptOpt_7)
        Me.fraRptOpt.Controls.Add(Me._chkRptOpt_6)
        Me.fraRptOpt.Controls.Add(Me._chkRptOpt_5)
        Me.fraRptOpt.Controls.Add(Me._chkRptOpt_4)
        Me.fraRptOpt.Controls.Add(Me._chkRptOpt_3)
        Me.fraRptOpt.Controls.Add(Me._chkRptOpt_2)
        Me.fraRptOpt.Controls.Add(Me._chkRptOpt_1)
        Me.fraRptOpt.Controls.Add(Me._chkRptOpt_0)
        Me.fraRptOpt.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fraRptOpt.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraRptOpt.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraRptOpt.Location = New System.Drawing.Point(0, 0)
        Me.fraRptOpt.Name = "fraRptOpt"
        Me.fraRptOpt.Padding = New System.Windows.Forms.Padding(0)
        Me.fraRptOpt.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraRptOpt.Size = New System.Drawing.Size(398, 261)
        Me.fraRptOpt.TabIndex = 0
        Me.fraRptOpt.TabStop = False
        '
        '_chkRptOpt_15
        '
        Me._chkRptOpt_15.BackColor = System.Drawing.SystemColors.Control
        Me._chkRptOpt_15.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkRptOpt_15.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkRptOpt_15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkRptOpt.SetIndex(Me._chkRptOpt_15, CType(15, Short))
        Me._chkRptOpt_15.Location = New System.Drawing.Point(203, 179)
        Me._chkRptOpt_15.Name = "_chkRptOpt_15"
        Me._chkRptOpt_15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkRptOpt_15.Size = New System.Drawing.Size(191, 19)
        Me._chkRptOpt_15.TabIndex = 19
        Me._chkRptOpt_15.Tag = "1928"
        Me._chkRptOpt_15.Text = "Check1"
        Me._chkRptOpt_15.UseVisualStyleBackColor = False
        '
        '_cmdRptOpt_2
        '
        Me._cmdRptOpt_2.BackColor = System.Drawing.SystemColors.Control
        Me._cmdRptOpt_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdRptOpt_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmdRptOpt_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdRptOpt.SetIndex(Me._cmdRptOpt_2, CType(2, Short))
        Me._cmdRptOpt_2.Location = New System.Drawing.Point(6, 12)
        Me._cmdRptOpt_2.Name = "_cmdRptOpt_2"
        Me._cmdRptOpt_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdRptOpt_2.Size = New System.Drawing.Size(134, 22)
        Me._cmdRptOpt_2.TabIndex = 18
        Me._cmdRptOpt_2.Tag = "1956"
        Me._cmdRptOpt_2.Text = "Seleziona Tutto ***"
        Me._cmdRptOpt_2.UseVisualStyleBackColor = False
        '
        '_cmdRptOpt_1
        '
        Me._cmdRptOpt_1.BackColor = System.Drawing.SystemColors.Control
        Me._cmdRptOpt_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdRptOpt_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmdRptOpt_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdRptOpt.SetIndex(Me._cmdRptOpt_1, CType(1, Short))
        Me._cmdRptOpt_1.Location = New System.Drawing.Point(146, 12)
        Me._cmdRptOpt_1.Name = "_cmdRptOpt_1"
        Me._cmdRptOpt_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdRptOpt_1.Size = New System.Drawing.Size(134, 22)
        Me._cmdRptOpt_1.TabIndex = 17
        Me._cmdRptOpt_1.Tag = "1955"
        Me._cmdRptOpt_1.Text = "Deseleziona tutto ***"
        Me._cmdRptOpt_1.UseVisualStyleBackColor = False
        '
        '_cmdRptOpt_0
        '
        Me._cmdRptOpt_0.BackColor = System.Drawing.SystemColors.Control
        Me._cmdRptOpt_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdRptOpt_0.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me._cmdRptOpt_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmdRptOpt_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdRptOpt.SetIndex(Me._cmdRptOpt_0, CType(0, Short))
        Me._cmdRptOpt_0.Location = New System.Drawing.Point(292, 229)
        Me._cmdRptOpt_0.Name = "_cmdRptOpt_0"
        Me._cmdRptOpt_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdRptOpt_0.Size = New System.Drawing.Size(94, 22)
        Me._cmdRptOpt_0.TabIndex = 16
        Me._cmdRptOpt_0.Tag = "1954"
        Me._cmdRptOpt_0.Text = "&Ok"
        Me._cmdRptOpt_0.UseVisualStyleBackColor = False
        '
        '_chkRptOpt_14
        '
        Me._chkRptOpt_14.BackColor = System.Drawing.SystemColors.Control
        Me._chkRptOpt_14.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkRptOpt_14.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkRptOpt_14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkRptOpt.SetIndex(Me._chkRptOpt_14, CType(14, Short))
        Me._chkRptOpt_14.Location = New System.Drawing.Point(203, 156)
        Me._chkRptOpt_14.Name = "_chkRptOpt_14"
        Me._chkRptOpt_14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkRptOpt_14.Size = New System.Drawing.Size(191, 19)
        Me._chkRptOpt_14.TabIndex = 15
        Me._chkRptOpt_14.Tag = "1342"
        Me._chkRptOpt_14.Text = "Check1"
        Me._chkRptOpt_14.UseVisualStyleBackColor = False
        '
        '_chkRptOpt_13
        '
        Me._chkRptOpt_13.BackColor = System.Drawing.SystemColors.Control
        Me._chkRptOpt_13.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkRptOpt_13.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkRptOpt_13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkRptOpt.SetIndex(Me._chkRptOpt_13, CType(13, Short))
        Me._chkRptOpt_13.Location = New System.Drawing.Point(203, 204)
        Me._chkRptOpt_13.Name = "_chkRptOpt_13"
        Me._chkRptOpt_13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkRptOpt_13.Size = New System.Drawing.Size(191, 19)
        Me._chkRptOpt_13.TabIndex = 14
        Me._chkRptOpt_13.Tag = "1934"
        Me._chkRptOpt_13.Text = "Check1"
        Me._chkRptOpt_13.UseVisualStyleBackColor = False
        '
        '_chkRptOpt_12
        '
        Me._chkRptOpt_12.BackColor = System.Drawing.SystemColors.Control
        Me._chkRptOpt_12.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkRptOpt_12.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkRptOpt_12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkRptOpt.SetIndex(Me._chkRptOpt_12, CType(12, Short))
        Me._chkRptOpt_12.Location = New System.Drawing.Point(6, 204)
        Me._chkRptOpt_12.Name = "_chkRptOpt_12"
        Me._chkRptOpt_12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkRptOpt_12.Size = New System.Drawing.Size(191, 19)
        Me._chkRptOpt_12.TabIndex = 13
        Me._chkRptOpt_12.Tag = "1929"
        Me._chkRptOpt_12.Text = "Check1"
        Me._chkRptOpt_12.UseVisualStyleBackColor = False
        '
        '_chkRptOpt_11
        '
        Me._chkRptOpt_11.BackColor = System.Drawing.SystemColors.Control
        Me._chkRptOpt_11.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkRptOpt_11.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkRptOpt_11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkRptOpt.SetIndex(Me._chkRptOpt_11, CType(11, Short))
        Me._chkRptOpt_11.Location = New System.Drawing.Point(6, 179)
        Me._chkRptOpt_11.Name = "_chkRptOpt_11"
        Me._chkRptOpt_11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkRptOpt_11.Size = New System.Drawing.Size(191, 19)
        Me._chkRptOpt_11.TabIndex = 12
        Me._chkRptOpt_11.Tag = "1414"
        Me._chkRptOpt_11.Text = "Check1"
        Me._chkRptOpt_11.UseVisualStyleBackColor = False
        '
        '_chkRptOpt_10
        '
        Me._chkRptOpt_10.BackColor = System.Drawing.SystemColors.Control
        Me._chkRptOpt_10.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkRptOpt_10.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkRptOpt_10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkRptOpt.SetIndex(Me._chkRptOpt_10, CType(10, Short))
        Me._chkRptOpt_10.Location = New System.Drawing.Point(6, 156)
        Me._chkRptOpt_10.Name = "_chkRptOpt_10"
        Me._chkRptOpt_10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkRptOpt_10.Size = New System.Drawing.Size(191, 19)
        Me._chkRptOpt_10.TabIndex = 11
        Me._chkRptOpt_10.Tag = "1935"
        Me._chkRptOpt_10.Text = "Check1"
        Me._chkRptOpt_10.UseVisualStyleBackColor = False
        '
        '_chkRptOpt_9
        '
        Me._chkRptOpt_9.BackColor = System.Drawing.SystemColors.Control
        Me._chkRptOpt_9.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkRptOpt_9.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkRptOpt_9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkRptOpt.SetIndex(Me._chkRptOpt_9, CType(9, Short))
        Me._chkRptOpt_9.Location = New System.Drawing.Point(6, 133)
        Me._chkRptOpt_9.Name = "_chkRptOpt_9"
        Me._chkRptOpt_9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkRptOpt_9.Size = New System.Drawing.Size(191, 19)
        Me._chkRptOpt_9.TabIndex = 10
        Me._chkRptOpt_9.Tag = "1927"
        Me._chkRptOpt_9.Text = "Check1"
        Me._chkRptOpt_9.UseVisualStyleBackColor = False
        '
        '_chkRptOpt_8
        '
        Me._chkRptOpt_8.BackColor = System.Drawing.SystemColors.Control
        Me._chkRptOpt_8.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkRptOpt_8.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkRptOpt_8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkRptOpt.SetIndex(Me._chkRptOpt_8, CType(8, Short))
        Me._chkRptOpt_8.Location = New System.Drawing.Point(6, 110)
        Me._chkRptOpt_8.Name = "_chkRptOpt_8"
        Me._chkRptOpt_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkRptOpt_8.Size = New System.Drawing.Size(191, 19)
        Me._chkRptOpt_8.TabIndex = 9
        Me._chkRptOpt_8.Tag = "1930"
        Me._chkRptOpt_8.Text = "Check1"
        Me._chkRptOpt_8.UseVisualStyleBackColor = False
        '
        '_chkRptOpt_7
        '
        Me._chkRptOpt_7.BackColor = System.Drawing.SystemColors.Control
        Me._chkRptOpt_7.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkRptOpt_7.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkRptOpt_7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkRptOpt.SetIndex(Me._chkRptOpt_7, CType(7, Short))
        Me._chkRptOpt_7.Location = New System.Drawing.Point(6, 87)
        Me._chkRptOpt_7.Name = "_chkRptOpt_7"
        Me._chkRptOpt_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkRptOpt_7.Size = New System.Drawing.Size(191, 19)
        Me._chkRptOpt_7.TabIndex = 8
        Me._chkRptOpt_7.Tag = "1926"
        Me._chkRptOpt_7.Text = "Check1"
        Me._chkRptOpt_7.UseVisualStyleBackColor = False
        '
        '_chkRptOpt_6
        '
        Me._chkRptOpt_6.BackColor = System.Drawing.SystemColors.Control
        Me._chkRptOpt_6.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkRptOpt_6.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkRptOpt_6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkRptOpt.SetIndex(Me._chkRptOpt_6, CType(6, Short))
        Me._chkRptOpt_6.Location = New System.Drawing.Point(6, 64)
        Me._chkRptOpt_6.Name = "_chkRptOpt_6"
        Me._chkRptOpt_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkRptOpt_6.Size = New System.Drawing.Size(191, 19)
        Me._chkRptOpt_6.TabIndex = 7
        Me._chkRptOpt_6.Tag = "1938"
        Me._chkRptOpt_6.Text = "Check1"
        Me._chkRptOpt_6.UseVisualStyleBackColor = False
        '
        '_chkRptOpt_5
        '
        Me._chkRptOpt_5.BackColor = System.Drawing.SystemColors.Control
        Me._chkRptOpt_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkRptOpt_5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkRptOpt_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkRptOpt.SetIndex(Me._chkRptOpt_5, CType(5, Short))
        Me._chkRptOpt_5.Location = New System.Drawing.Point(6, 41)
        Me._chkRptOpt_5.Name = "_chkRptOpt_5"
        Me._chkRptOpt_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkRptOpt_5.Size = New System.Drawing.Size(191, 19)
        Me._chkRptOpt_5.TabIndex = 6
        Me._chkRptOpt_5.Tag = "1937"
        Me._chkRptOpt_5.Text = "Check1"
        Me._chkRptOpt_5.UseVisualStyleBackColor = False
        '
        '_chkRptOpt_4
        '
        Me._chkRptOpt_4.BackColor = System.Drawing.SystemColors.Control
        Me._chkRptOpt_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkRptOpt_4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkRptOpt_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkRptOpt.SetIndex(Me._chkRptOpt_4, CType(4, Short))
        Me._chkRptOpt_4.Location = New System.Drawing.Point(203, 133)
        Me._chkRptOpt_4.Name = "_chkRptOpt_4"
        Me._chkRptOpt_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkRptOpt_4.Size = New System.Drawing.Size(182, 19)
        Me._chkRptOpt_4.TabIndex = 5
        Me._chkRptOpt_4.Tag = "1925"
        Me._chkRptOpt_4.Text = "Check1"
        Me._chkRptOpt_4.UseVisualStyleBackColor = False
        '
        '_chkRptOpt_3
        '
        Me._chkRptOpt_3.BackColor = System.Drawing.SystemColors.Control
        Me._chkRptOpt_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkRptOpt_3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkRptOpt_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkRptOpt.SetIndex(Me._chkRptOpt_3, CType(3, Short))
        Me._chkRptOpt_3.Location = New System.Drawing.Point(203, 110)
        Me._chkRptOpt_3.Name = "_chkRptOpt_3"
        Me._chkRptOpt_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkRptOpt_3.Size = New System.Drawing.Size(182, 19)
        Me._chkRptOpt_3.TabIndex = 4
        Me._chkRptOpt_3.Tag = "1924"
        Me._chkRptOpt_3.Text = "Check1"
        Me._chkRptOpt_3.UseVisualStyleBackColor = False
        '
        '_chkRptOpt_2
        '
        Me._chkRptOpt_2.BackColor = System.Drawing.SystemColors.Control
        Me._chkRptOpt_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkRptOpt_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkRptOpt_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkRptOpt.SetIndex(Me._chkRptOpt_2, CType(2, Short))
        Me._chkRptOpt_2.Location = New System.Drawing.Point(203, 87)
        Me._chkRptOpt_2.Name = "_chkRptOpt_2"
        Me._chkRptOpt_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkRptOpt_2.Size = New System.Drawing.Size(182, 19)
        Me._chkRptOpt_2.TabIndex = 3
        Me._chkRptOpt_2.Tag = "1923"
        Me._chkRptOpt_2.Text = "Check1"
        Me._chkRptOpt_2.UseVisualStyleBackColor = False
        '
        '_chkRptOpt_1
        '
        Me._chkRptOpt_1.BackColor = System.Drawing.SystemColors.Control
        Me._chkRptOpt_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkRptOpt_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkRptOpt_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkRptOpt.SetIndex(Me._chkRptOpt_1, CType(1, Short))
        Me._chkRptOpt_1.Location = New System.Drawing.Point(203, 64)
        Me._chkRptOpt_1.Name = "_chkRptOpt_1"
        Me._chkRptOpt_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkRptOpt_1.Size = New System.Drawing.Size(182, 19)
        Me._chkRptOpt_1.TabIndex = 2
        Me._chkRptOpt_1.Tag = "1922"
        Me._chkRptOpt_1.Text = "Check1"
        Me._chkRptOpt_1.UseVisualStyleBackColor = False
        '
        '_chkRptOpt_0
        '
        Me._chkRptOpt_0.BackColor = System.Drawing.SystemColors.Control
        Me._chkRptOpt_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkRptOpt_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkRptOpt_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkRptOpt.SetIndex(Me._chkRptOpt_0, CType(0, Short))
        Me._chkRptOpt_0.Location = New System.Drawing.Point(203, 41)
        Me._chkRptOpt_0.Name = "_chkRptOpt_0"
        Me._chkRptOpt_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkRptOpt_0.Size = New System.Drawing.Size(182, 21)
        Me._chkRptOpt_0.TabIndex = 1
        Me._chkRptOpt_0.Tag = "1921"
        Me._chkRptOpt_0.Text = "Check1"
        Me._chkRptOpt_0.UseVisualStyleBackColor = False
        '
        'frmSetReport
        '
        Me.AcceptButton = Me._cmdRptOpt_0
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me._cmdRptOpt_0
        Me.ClientSize = New System.Drawing.Size(398, 261)
        Me.Controls.Add(Me.fraRptOpt)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(1, 1)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSetReport"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Tag = "1036"
        Me.fraRptOpt.ResumeLayout(False)
        CType(Me.chkRptOpt, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmdRptOpt, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
#End Region 
End Class
