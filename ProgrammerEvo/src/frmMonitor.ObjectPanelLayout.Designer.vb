Partial Class frmMonitor
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart15()
		_fraStato_4.Controls.Add(_ObjFrame_20)
		_fraStato_4.Controls.Add(_ObjFrame_19)
		_fraStato_4.Controls.Add(_ObjFrame_18)
		_fraStato_4.Controls.Add(_ObjFrame_17)
		_fraStato_4.Controls.Add(_ObjFrame_16)
		_fraStato_4.Controls.Add(_ObjFrame_15)
		_fraStato_4.Controls.Add(_ObjFrame_14)
		_fraStato_4.Controls.Add(_ObjFrame_13)
		_fraStato_4.Controls.Add(_ObjFrame_12)
		_fraStato_4.Controls.Add(_ObjFrame_11)
		_fraStato_4.Controls.Add(_ObjFrame_10)
		_fraStato_4.Controls.Add(_ObjFrame_9)
		_fraStato_4.Controls.Add(_ObjFrame_8)
		_fraStato_4.Controls.Add(_ObjFrame_7)
		_fraStato_4.Controls.Add(_ObjFrame_6)
		_fraStato_4.Controls.Add(_ObjFrame_5)
		_fraStato_4.Controls.Add(_ObjFrame_4)
		_fraStato_4.Controls.Add(_ObjFrame_3)
		_fraStato_4.Controls.Add(_ObjFrame_2)
		_fraStato_4.Controls.Add(_ObjFrame_1)
		_fraStato_4.Controls.Add(_ObjFrame_0)
		_fraStato_4.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		_fraStato_4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraStato.SetIndex(_fraStato_4, CType(4, Short))
		_fraStato_4.Location = New System.Drawing.Point(627, 187)
		_fraStato_4.Name = "_fraStato_4"
		_fraStato_4.Padding = New System.Windows.Forms.Padding(0)
		_fraStato_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		_fraStato_4.Size = New System.Drawing.Size(601, 402)
		_fraStato_4.TabIndex = 14
		_fraStato_4.TabStop = False
		_fraStato_4.Text = "Frame4"
		Me.ZoneRangeSSCommand.SetIndex(_ZoneRangeSSCommand_1_, CType(1, Short))
		_ZoneRangeSSCommand_1_.Location = New System.Drawing.Point(95, 16)
		_ZoneRangeSSCommand_1_.Name = "_ZoneRangeSSCommand_1_"
		_ZoneRangeSSCommand_1_.Size = New System.Drawing.Size(77, 24)
		_ZoneRangeSSCommand_1_.TabIndex = 1
		_ZoneRangeSSCommand_1_.Text = "1 ÷ 100"
		_ZoneRangeSSCommand_1_.UseVisualStyleBackColor = True
		_ObjFrame_63.BackColor = System.Drawing.SystemColors.Control
		_ObjFrame_63.Controls.Add(ShapeContainer12)
		_ObjFrame_63.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		_ObjFrame_63.ForeColor = System.Drawing.SystemColors.ControlText
		Me.ObjFrame.SetIndex(_ObjFrame_63, CType(63, Short))
		_ObjFrame_63.Location = New System.Drawing.Point(520, 334)
		_ObjFrame_63.Name = "_ObjFrame_63"
		_ObjFrame_63.Padding = New System.Windows.Forms.Padding(0)
		_ObjFrame_63.RightToLeft = System.Windows.Forms.RightToLeft.No
		_ObjFrame_63.Size = New System.Drawing.Size(67, 40)
		_ObjFrame_63.TabIndex = 116
		_ObjFrame_63.TabStop = False
		_ObjFrame_63.Text = "Zona 1"
		_ObjFrame_63.Visible = False
		Me.ZoneRangeSSCommand.SetIndex(_ZoneRangeSSCommand_0_, CType(0, Short))
		_ZoneRangeSSCommand_0_.Location = New System.Drawing.Point(5, 16)
		_ZoneRangeSSCommand_0_.Name = "_ZoneRangeSSCommand_0_"
		_ZoneRangeSSCommand_0_.Size = New System.Drawing.Size(77, 24)
		_ZoneRangeSSCommand_0_.TabIndex = 0
		_ZoneRangeSSCommand_0_.Text = "1 ÷ 100"
		_ZoneRangeSSCommand_0_.UseVisualStyleBackColor = True
		_ObjFrame_62.BackColor = System.Drawing.SystemColors.Control
		_ObjFrame_62.Controls.Add(ShapeContainer13)
		_ObjFrame_62.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		_ObjFrame_62.ForeColor = System.Drawing.SystemColors.ControlText
		Me.ObjFrame.SetIndex(_ObjFrame_62, CType(62, Short))
		_ObjFrame_62.Location = New System.Drawing.Point(447, 334)
		_ObjFrame_62.Name = "_ObjFrame_62"
		_ObjFrame_62.Padding = New System.Windows.Forms.Padding(0)
		_ObjFrame_62.RightToLeft = System.Windows.Forms.RightToLeft.No
		_ObjFrame_62.Size = New System.Drawing.Size(67, 40)
		_ObjFrame_62.TabIndex = 115
		_ObjFrame_62.TabStop = False
		_ObjFrame_62.Text = "Zona 1"
		_ObjFrame_62.Visible = False
		_ObjFrame_61.BackColor = System.Drawing.SystemColors.Control
		_ObjFrame_61.Controls.Add(ShapeContainer14)
		_ObjFrame_61.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		_ObjFrame_61.ForeColor = System.Drawing.SystemColors.ControlText
		Me.ObjFrame.SetIndex(_ObjFrame_61, CType(61, Short))
		_ObjFrame_61.Location = New System.Drawing.Point(374, 334)
		_ObjFrame_61.Name = "_ObjFrame_61"
		_ObjFrame_61.Padding = New System.Windows.Forms.Padding(0)
		_ObjFrame_61.RightToLeft = System.Windows.Forms.RightToLeft.No
		_ObjFrame_61.Size = New System.Drawing.Size(67, 40)
		_ObjFrame_61.TabIndex = 114
		_ObjFrame_61.TabStop = False
		_ObjFrame_61.Text = "Zona 1"
		_ObjFrame_61.Visible = False
		_ObjFrame_60.BackColor = System.Drawing.SystemColors.Control
		_ObjFrame_60.Controls.Add(ShapeContainer15)
		_ObjFrame_60.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		_ObjFrame_60.ForeColor = System.Drawing.SystemColors.ControlText
		Me.ObjFrame.SetIndex(_ObjFrame_60, CType(60, Short))
		_ObjFrame_60.Location = New System.Drawing.Point(300, 334)
		_ObjFrame_60.Name = "_ObjFrame_60"
		_ObjFrame_60.Padding = New System.Windows.Forms.Padding(0)
		_ObjFrame_60.RightToLeft = System.Windows.Forms.RightToLeft.No
		_ObjFrame_60.Size = New System.Drawing.Size(67, 40)
		_ObjFrame_60.TabIndex = 113
		_ObjFrame_60.TabStop = False
		_ObjFrame_60.Text = "Zona 1"
		_ObjFrame_60.Visible = False
		_ObjFrame_59.BackColor = System.Drawing.SystemColors.Control
		_ObjFrame_59.Controls.Add(ShapeContainer16)
		_ObjFrame_59.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		_ObjFrame_59.ForeColor = System.Drawing.SystemColors.ControlText
		Me.ObjFrame.SetIndex(_ObjFrame_59, CType(59, Short))
		_ObjFrame_59.Location = New System.Drawing.Point(227, 334)
		_ObjFrame_59.Name = "_ObjFrame_59"
		_ObjFrame_59.Padding = New System.Windows.Forms.Padding(0)
		_ObjFrame_59.RightToLeft = System.Windows.Forms.RightToLeft.No
		_ObjFrame_59.Size = New System.Drawing.Size(67, 40)
		_ObjFrame_59.TabIndex = 112
		_ObjFrame_59.TabStop = False
		_ObjFrame_59.Text = "Zona 1"
		_ObjFrame_59.Visible = False
		_ObjFrame_58.BackColor = System.Drawing.SystemColors.Control
		_ObjFrame_58.Controls.Add(ShapeContainer17)
		_ObjFrame_58.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		_ObjFrame_58.ForeColor = System.Drawing.SystemColors.ControlText
		Me.ObjFrame.SetIndex(_ObjFrame_58, CType(58, Short))
		_ObjFrame_58.Location = New System.Drawing.Point(154, 334)
		_ObjFrame_58.Name = "_ObjFrame_58"
		_ObjFrame_58.Padding = New System.Windows.Forms.Padding(0)
		_ObjFrame_58.RightToLeft = System.Windows.Forms.RightToLeft.No
		_ObjFrame_58.Size = New System.Drawing.Size(67, 40)
		_ObjFrame_58.TabIndex = 111
		_ObjFrame_58.TabStop = False
		_ObjFrame_58.Text = "Zona 1"
		_ObjFrame_58.Visible = False
		_ObjFrame_57.BackColor = System.Drawing.SystemColors.Control
		_ObjFrame_57.Controls.Add(ShapeContainer18)
		_ObjFrame_57.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		_ObjFrame_57.ForeColor = System.Drawing.SystemColors.ControlText
		Me.ObjFrame.SetIndex(_ObjFrame_57, CType(57, Short))
		_ObjFrame_57.Location = New System.Drawing.Point(80, 334)
		_ObjFrame_57.Name = "_ObjFrame_57"
		_ObjFrame_57.Padding = New System.Windows.Forms.Padding(0)
		_ObjFrame_57.RightToLeft = System.Windows.Forms.RightToLeft.No
		_ObjFrame_57.Size = New System.Drawing.Size(67, 40)
		_ObjFrame_57.TabIndex = 110
		_ObjFrame_57.TabStop = False
		_ObjFrame_57.Text = "Zona 1"
		_ObjFrame_57.Visible = False
		_ObjFrame_56.BackColor = System.Drawing.SystemColors.Control
		_ObjFrame_56.Controls.Add(ShapeContainer19)
		_ObjFrame_56.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		_ObjFrame_56.ForeColor = System.Drawing.SystemColors.ControlText
		Me.ObjFrame.SetIndex(_ObjFrame_56, CType(56, Short))
		_ObjFrame_56.Location = New System.Drawing.Point(7, 334)
		_ObjFrame_56.Name = "_ObjFrame_56"
		_ObjFrame_56.Padding = New System.Windows.Forms.Padding(0)
		_ObjFrame_56.RightToLeft = System.Windows.Forms.RightToLeft.No
		_ObjFrame_56.Size = New System.Drawing.Size(67, 40)
		_ObjFrame_56.TabIndex = 109
		_ObjFrame_56.TabStop = False
		_ObjFrame_56.Text = "Zona 1"
		_ObjFrame_56.Visible = False
		_ObjFrame_55.BackColor = System.Drawing.SystemColors.Control
		_ObjFrame_55.Controls.Add(ShapeContainer20)
		_ObjFrame_55.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		_ObjFrame_55.ForeColor = System.Drawing.SystemColors.ControlText
		Me.ObjFrame.SetIndex(_ObjFrame_55, CType(55, Short))
		_ObjFrame_55.Location = New System.Drawing.Point(520, 294)
		_ObjFrame_55.Name = "_ObjFrame_55"
		_ObjFrame_55.Padding = New System.Windows.Forms.Padding(0)
		_ObjFrame_55.RightToLeft = System.Windows.Forms.RightToLeft.No
		_ObjFrame_55.Size = New System.Drawing.Size(67, 40)
		_ObjFrame_55.TabIndex = 108
		_ObjFrame_55.TabStop = False
		_ObjFrame_55.Text = "Zona 1"
		_ObjFrame_55.Visible = False
		_ObjFrame_54.BackColor = System.Drawing.SystemColors.Control
		_ObjFrame_54.Controls.Add(ShapeContainer21)
		_ObjFrame_54.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		_ObjFrame_54.ForeColor = System.Drawing.SystemColors.ControlText
		Me.ObjFrame.SetIndex(_ObjFrame_54, CType(54, Short))
		_ObjFrame_54.Location = New System.Drawing.Point(447, 294)
		_ObjFrame_54.Name = "_ObjFrame_54"
		_ObjFrame_54.Padding = New System.Windows.Forms.Padding(0)
		_ObjFrame_54.RightToLeft = System.Windows.Forms.RightToLeft.No
		_ObjFrame_54.Size = New System.Drawing.Size(67, 40)
		_ObjFrame_54.TabIndex = 107
		_ObjFrame_54.TabStop = False
		_ObjFrame_54.Text = "Zona 1"
		_ObjFrame_54.Visible = False
		_ObjFrame_53.BackColor = System.Drawing.SystemColors.Control
		_ObjFrame_53.Controls.Add(ShapeContainer22)
		_ObjFrame_53.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		_ObjFrame_53.ForeColor = System.Drawing.SystemColors.ControlText
		Me.ObjFrame.SetIndex(_ObjFrame_53, CType(53, Short))
		_ObjFrame_53.Location = New System.Drawing.Point(374, 294)
		_ObjFrame_53.Name = "_ObjFrame_53"
		_ObjFrame_53.Padding = New System.Windows.Forms.Padding(0)
		_ObjFrame_53.RightToLeft = System.Windows.Forms.RightToLeft.No
		_ObjFrame_53.Size = New System.Drawing.Size(67, 40)
		_ObjFrame_53.TabIndex = 106
		_ObjFrame_53.TabStop = False
		_ObjFrame_53.Text = "Zona 1"
		_ObjFrame_53.Visible = False
		_ObjFrame_52.BackColor = System.Drawing.SystemColors.Control
		_ObjFrame_52.Controls.Add(ShapeContainer23)
		_ObjFrame_52.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		_ObjFrame_52.ForeColor = System.Drawing.SystemColors.ControlText
		Me.ObjFrame.SetIndex(_ObjFrame_52, CType(52, Short))
		_ObjFrame_52.Location = New System.Drawing.Point(300, 294)
		_ObjFrame_52.Name = "_ObjFrame_52"
		_ObjFrame_52.Padding = New System.Windows.Forms.Padding(0)
		_ObjFrame_52.RightToLeft = System.Windows.Forms.RightToLeft.No
		_ObjFrame_52.Size = New System.Drawing.Size(67, 40)
		_ObjFrame_52.TabIndex = 105
		_ObjFrame_52.TabStop = False
		_ObjFrame_52.Text = "Zona 1"
		_ObjFrame_52.Visible = False
		_ObjFrame_51.BackColor = System.Drawing.SystemColors.Control
		_ObjFrame_51.Controls.Add(ShapeContainer24)
		_ObjFrame_51.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		_ObjFrame_51.ForeColor = System.Drawing.SystemColors.ControlText
		Me.ObjFrame.SetIndex(_ObjFrame_51, CType(51, Short))
		_ObjFrame_51.Location = New System.Drawing.Point(227, 294)
		_ObjFrame_51.Name = "_ObjFrame_51"
		_ObjFrame_51.Padding = New System.Windows.Forms.Padding(0)
		_ObjFrame_51.RightToLeft = System.Windows.Forms.RightToLeft.No
		_ObjFrame_51.Size = New System.Drawing.Size(67, 40)
		_ObjFrame_51.TabIndex = 104
		_ObjFrame_51.TabStop = False
		_ObjFrame_51.Text = "Zona 1"
		_ObjFrame_51.Visible = False
		_ObjFrame_50.BackColor = System.Drawing.SystemColors.Control
		_ObjFrame_50.Controls.Add(ShapeContainer25)
		_ObjFrame_50.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		_ObjFrame_50.ForeColor = System.Drawing.SystemColors.ControlText
		Me.ObjFrame.SetIndex(_ObjFrame_50, CType(50, Short))
		_ObjFrame_50.Location = New System.Drawing.Point(154, 294)
		_ObjFrame_50.Name = "_ObjFrame_50"
		_ObjFrame_50.Padding = New System.Windows.Forms.Padding(0)
		_ObjFrame_50.RightToLeft = System.Windows.Forms.RightToLeft.No
		_ObjFrame_50.Size = New System.Drawing.Size(67, 40)
		_ObjFrame_50.TabIndex = 103
		_ObjFrame_50.TabStop = False
		_ObjFrame_50.Text = "Zona 1"
		_ObjFrame_50.Visible = False
		_ObjFrame_49.BackColor = System.Drawing.SystemColors.Control
		_ObjFrame_49.Controls.Add(ShapeContainer26)
		_ObjFrame_49.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		_ObjFrame_49.ForeColor = System.Drawing.SystemColors.ControlText
		Me.ObjFrame.SetIndex(_ObjFrame_49, CType(49, Short))
		_ObjFrame_49.Location = New System.Drawing.Point(80, 294)
		_ObjFrame_49.Name = "_ObjFrame_49"
		_ObjFrame_49.Padding = New System.Windows.Forms.Padding(0)
		_ObjFrame_49.RightToLeft = System.Windows.Forms.RightToLeft.No
		_ObjFrame_49.Size = New System.Drawing.Size(67, 40)
		_ObjFrame_49.TabIndex = 102
		_ObjFrame_49.TabStop = False
		_ObjFrame_49.Text = "Zona 1"
		_ObjFrame_49.Visible = False
		_ObjFrame_48.BackColor = System.Drawing.SystemColors.Control
		_ObjFrame_48.Controls.Add(ShapeContainer27)
		_ObjFrame_48.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		_ObjFrame_48.ForeColor = System.Drawing.SystemColors.ControlText
		Me.ObjFrame.SetIndex(_ObjFrame_48, CType(48, Short))
		_ObjFrame_48.Location = New System.Drawing.Point(7, 294)
		_ObjFrame_48.Name = "_ObjFrame_48"
		_ObjFrame_48.Padding = New System.Windows.Forms.Padding(0)
		_ObjFrame_48.RightToLeft = System.Windows.Forms.RightToLeft.No
		_ObjFrame_48.Size = New System.Drawing.Size(67, 40)
		_ObjFrame_48.TabIndex = 101
		_ObjFrame_48.TabStop = False
		_ObjFrame_48.Text = "Zona 1"
		_ObjFrame_48.Visible = False
		_ObjFrame_47.BackColor = System.Drawing.SystemColors.Control
		_ObjFrame_47.Controls.Add(ShapeContainer28)
		_ObjFrame_47.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		_ObjFrame_47.ForeColor = System.Drawing.SystemColors.ControlText
		Me.ObjFrame.SetIndex(_ObjFrame_47, CType(47, Short))
		_ObjFrame_47.Location = New System.Drawing.Point(520, 254)
		_ObjFrame_47.Name = "_ObjFrame_47"
		_ObjFrame_47.Padding = New System.Windows.Forms.Padding(0)
		_ObjFrame_47.RightToLeft = System.Windows.Forms.RightToLeft.No
		_ObjFrame_47.Size = New System.Drawing.Size(67, 40)
		_ObjFrame_47.TabIndex = 100
		_ObjFrame_47.TabStop = False
		_ObjFrame_47.Text = "Zona 1"
		_ObjFrame_47.Visible = False
		_ObjFrame_46.BackColor = System.Drawing.SystemColors.Control
		_ObjFrame_46.Controls.Add(ShapeContainer29)
		_ObjFrame_46.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		_ObjFrame_46.ForeColor = System.Drawing.SystemColors.ControlText
		Me.ObjFrame.SetIndex(_ObjFrame_46, CType(46, Short))
		_ObjFrame_46.Location = New System.Drawing.Point(447, 254)
		_ObjFrame_46.Name = "_ObjFrame_46"
		_ObjFrame_46.Padding = New System.Windows.Forms.Padding(0)
		_ObjFrame_46.RightToLeft = System.Windows.Forms.RightToLeft.No
		_ObjFrame_46.Size = New System.Drawing.Size(67, 40)
		_ObjFrame_46.TabIndex = 99
		_ObjFrame_46.TabStop = False
		_ObjFrame_46.Text = "Zona 1"
		_ObjFrame_46.Visible = False
		_ObjFrame_45.BackColor = System.Drawing.SystemColors.Control
		_ObjFrame_45.Controls.Add(ShapeContainer30)
		_ObjFrame_45.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		_ObjFrame_45.ForeColor = System.Drawing.SystemColors.ControlText
		Me.ObjFrame.SetIndex(_ObjFrame_45, CType(45, Short))
		_ObjFrame_45.Location = New System.Drawing.Point(374, 254)
		_ObjFrame_45.Name = "_ObjFrame_45"
		_ObjFrame_45.Padding = New System.Windows.Forms.Padding(0)
		_ObjFrame_45.RightToLeft = System.Windows.Forms.RightToLeft.No
		_ObjFrame_45.Size = New System.Drawing.Size(67, 40)
		_ObjFrame_45.TabIndex = 98
		_ObjFrame_45.TabStop = False
		_ObjFrame_45.Text = "Zona 1"
		_ObjFrame_45.Visible = False
		_ObjFrame_44.BackColor = System.Drawing.SystemColors.Control
		_ObjFrame_44.Controls.Add(ShapeContainer31)
		_ObjFrame_44.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		_ObjFrame_44.ForeColor = System.Drawing.SystemColors.ControlText
		Me.ObjFrame.SetIndex(_ObjFrame_44, CType(44, Short))
		_ObjFrame_44.Location = New System.Drawing.Point(300, 254)
		_ObjFrame_44.Name = "_ObjFrame_44"
		_ObjFrame_44.Padding = New System.Windows.Forms.Padding(0)
		_ObjFrame_44.RightToLeft = System.Windows.Forms.RightToLeft.No
		_ObjFrame_44.Size = New System.Drawing.Size(67, 40)
		_ObjFrame_44.TabIndex = 97
		_ObjFrame_44.TabStop = False
		_ObjFrame_44.Text = "Zona 1"
		_ObjFrame_44.Visible = False
		_ObjFrame_43.BackColor = System.Drawing.SystemColors.Control
		_ObjFrame_43.Controls.Add(ShapeContainer32)
		_ObjFrame_43.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		_ObjFrame_43.ForeColor = System.Drawing.SystemColors.ControlText
		Me.ObjFrame.SetIndex(_ObjFrame_43, CType(43, Short))
		_ObjFrame_43.Location = New System.Drawing.Point(227, 254)
		_ObjFrame_43.Name = "_ObjFrame_43"
		_ObjFrame_43.Padding = New System.Windows.Forms.Padding(0)
		_ObjFrame_43.RightToLeft = System.Windows.Forms.RightToLeft.No
		_ObjFrame_43.Size = New System.Drawing.Size(67, 40)
		_ObjFrame_43.TabIndex = 96
		_ObjFrame_43.TabStop = False
		_ObjFrame_43.Text = "Zona 1"
		_ObjFrame_43.Visible = False
		_ObjFrame_42.BackColor = System.Drawing.SystemColors.Control
		_ObjFrame_42.Controls.Add(ShapeContainer33)
		_ObjFrame_42.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		_ObjFrame_42.ForeColor = System.Drawing.SystemColors.ControlText
		Me.ObjFrame.SetIndex(_ObjFrame_42, CType(42, Short))
		_ObjFrame_42.Location = New System.Drawing.Point(154, 254)
		_ObjFrame_42.Name = "_ObjFrame_42"
		_ObjFrame_42.Padding = New System.Windows.Forms.Padding(0)
		_ObjFrame_42.RightToLeft = System.Windows.Forms.RightToLeft.No
		_ObjFrame_42.Size = New System.Drawing.Size(67, 40)
		_ObjFrame_42.TabIndex = 95
		_ObjFrame_42.TabStop = False
		_ObjFrame_42.Text = "Zona 1"
		_ObjFrame_42.Visible = False
		_ObjFrame_41.BackColor = System.Drawing.SystemColors.Control
		_ObjFrame_41.Controls.Add(ShapeContainer34)
		_ObjFrame_41.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		_ObjFrame_41.ForeColor = System.Drawing.SystemColors.ControlText
		Me.ObjFrame.SetIndex(_ObjFrame_41, CType(41, Short))
		_ObjFrame_41.Location = New System.Drawing.Point(80, 254)
		_ObjFrame_41.Name = "_ObjFrame_41"
		_ObjFrame_41.Padding = New System.Windows.Forms.Padding(0)
		_ObjFrame_41.RightToLeft = System.Windows.Forms.RightToLeft.No
		_ObjFrame_41.Size = New System.Drawing.Size(67, 40)
		_ObjFrame_41.TabIndex = 94
		_ObjFrame_41.TabStop = False
		_ObjFrame_41.Text = "Zona 1"
		_ObjFrame_41.Visible = False
		_ObjFrame_40.BackColor = System.Drawing.SystemColors.Control
		_ObjFrame_40.Controls.Add(ShapeContainer35)
		_ObjFrame_40.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		_ObjFrame_40.ForeColor = System.Drawing.SystemColors.ControlText
		Me.ObjFrame.SetIndex(_ObjFrame_40, CType(40, Short))
		_ObjFrame_40.Location = New System.Drawing.Point(7, 254)
		_ObjFrame_40.Name = "_ObjFrame_40"
		_ObjFrame_40.Padding = New System.Windows.Forms.Padding(0)
		_ObjFrame_40.RightToLeft = System.Windows.Forms.RightToLeft.No
		_ObjFrame_40.Size = New System.Drawing.Size(67, 40)
		_ObjFrame_40.TabIndex = 93
		_ObjFrame_40.TabStop = False
		_ObjFrame_40.Text = "Zona 1"
		_ObjFrame_40.Visible = False
		_ObjFrame_39.BackColor = System.Drawing.SystemColors.Control
		_ObjFrame_39.Controls.Add(ShapeContainer36)
		_ObjFrame_39.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		_ObjFrame_39.ForeColor = System.Drawing.SystemColors.ControlText
		Me.ObjFrame.SetIndex(_ObjFrame_39, CType(39, Short))
		_ObjFrame_39.Location = New System.Drawing.Point(520, 214)
		_ObjFrame_39.Name = "_ObjFrame_39"
		_ObjFrame_39.Padding = New System.Windows.Forms.Padding(0)
		_ObjFrame_39.RightToLeft = System.Windows.Forms.RightToLeft.No
		_ObjFrame_39.Size = New System.Drawing.Size(67, 40)
		_ObjFrame_39.TabIndex = 92
		_ObjFrame_39.TabStop = False
		_ObjFrame_39.Text = "Zona 1"
		_ObjFrame_39.Visible = False
		_ObjFrame_38.BackColor = System.Drawing.SystemColors.Control
		_ObjFrame_38.Controls.Add(ShapeContainer37)
		_ObjFrame_38.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		_ObjFrame_38.ForeColor = System.Drawing.SystemColors.ControlText
		Me.ObjFrame.SetIndex(_ObjFrame_38, CType(38, Short))
		_ObjFrame_38.Location = New System.Drawing.Point(448, 214)
		_ObjFrame_38.Name = "_ObjFrame_38"
		_ObjFrame_38.Padding = New System.Windows.Forms.Padding(0)
		_ObjFrame_38.RightToLeft = System.Windows.Forms.RightToLeft.No
		_ObjFrame_38.Size = New System.Drawing.Size(67, 40)
		_ObjFrame_38.TabIndex = 91
		_ObjFrame_38.TabStop = False
		_ObjFrame_38.Text = "Zona 1"
		_ObjFrame_38.Visible = False
		_ObjFrame_37.BackColor = System.Drawing.SystemColors.Control
		_ObjFrame_37.Controls.Add(ShapeContainer38)
		_ObjFrame_37.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		_ObjFrame_37.ForeColor = System.Drawing.SystemColors.ControlText
		Me.ObjFrame.SetIndex(_ObjFrame_37, CType(37, Short))
		_ObjFrame_37.Location = New System.Drawing.Point(374, 214)
		_ObjFrame_37.Name = "_ObjFrame_37"
		_ObjFrame_37.Padding = New System.Windows.Forms.Padding(0)
		_ObjFrame_37.RightToLeft = System.Windows.Forms.RightToLeft.No
		_ObjFrame_37.Size = New System.Drawing.Size(67, 40)
		_ObjFrame_37.TabIndex = 90
		_ObjFrame_37.TabStop = False
		_ObjFrame_37.Text = "Zona 1"
		_ObjFrame_37.Visible = False
		_ObjFrame_36.BackColor = System.Drawing.SystemColors.Control
		_ObjFrame_36.Controls.Add(ShapeContainer39)
		_ObjFrame_36.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		_ObjFrame_36.ForeColor = System.Drawing.SystemColors.ControlText
		Me.ObjFrame.SetIndex(_ObjFrame_36, CType(36, Short))
		_ObjFrame_36.Location = New System.Drawing.Point(300, 214)
		_ObjFrame_36.Name = "_ObjFrame_36"
		_ObjFrame_36.Padding = New System.Windows.Forms.Padding(0)
		_ObjFrame_36.RightToLeft = System.Windows.Forms.RightToLeft.No
		_ObjFrame_36.Size = New System.Drawing.Size(67, 40)
		_ObjFrame_36.TabIndex = 89
		_ObjFrame_36.TabStop = False
		_ObjFrame_36.Text = "Zona 1"
		_ObjFrame_36.Visible = False
		_ObjFrame_35.BackColor = System.Drawing.SystemColors.Control
		_ObjFrame_35.Controls.Add(ShapeContainer40)
		_ObjFrame_35.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		_ObjFrame_35.ForeColor = System.Drawing.SystemColors.ControlText
		Me.ObjFrame.SetIndex(_ObjFrame_35, CType(35, Short))
		_ObjFrame_35.Location = New System.Drawing.Point(227, 214)
		_ObjFrame_35.Name = "_ObjFrame_35"
		_ObjFrame_35.Padding = New System.Windows.Forms.Padding(0)
		_ObjFrame_35.RightToLeft = System.Windows.Forms.RightToLeft.No
		_ObjFrame_35.Size = New System.Drawing.Size(67, 40)
		_ObjFrame_35.TabIndex = 88
		_ObjFrame_35.TabStop = False
		_ObjFrame_35.Text = "Zona 1"
		_ObjFrame_35.Visible = False
		_ObjFrame_34.BackColor = System.Drawing.SystemColors.Control
		_ObjFrame_34.Controls.Add(ShapeContainer41)
		_ObjFrame_34.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		_ObjFrame_34.ForeColor = System.Drawing.SystemColors.ControlText
		Me.ObjFrame.SetIndex(_ObjFrame_34, CType(34, Short))
		_ObjFrame_34.Location = New System.Drawing.Point(154, 214)
		_ObjFrame_34.Name = "_ObjFrame_34"
		_ObjFrame_34.Padding = New System.Windows.Forms.Padding(0)
		_ObjFrame_34.RightToLeft = System.Windows.Forms.RightToLeft.No
		_ObjFrame_34.Size = New System.Drawing.Size(67, 40)
		_ObjFrame_34.TabIndex = 87
		_ObjFrame_34.TabStop = False
		_ObjFrame_34.Text = "Zona 1"
		_ObjFrame_34.Visible = False
		_ObjFrame_33.BackColor = System.Drawing.SystemColors.Control
		_ObjFrame_33.Controls.Add(ShapeContainer42)
		_ObjFrame_33.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		_ObjFrame_33.ForeColor = System.Drawing.SystemColors.ControlText
		Me.ObjFrame.SetIndex(_ObjFrame_33, CType(33, Short))
		_ObjFrame_33.Location = New System.Drawing.Point(80, 214)
		_ObjFrame_33.Name = "_ObjFrame_33"
		_ObjFrame_33.Padding = New System.Windows.Forms.Padding(0)
		_ObjFrame_33.RightToLeft = System.Windows.Forms.RightToLeft.No
		_ObjFrame_33.Size = New System.Drawing.Size(67, 40)
		_ObjFrame_33.TabIndex = 86
		_ObjFrame_33.TabStop = False
		_ObjFrame_33.Text = "Zona 1"
		_ObjFrame_33.Visible = False
		_ObjFrame_32.BackColor = System.Drawing.SystemColors.Control
		_ObjFrame_32.Controls.Add(ShapeContainer43)
		_ObjFrame_32.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		_ObjFrame_32.ForeColor = System.Drawing.SystemColors.ControlText
		Me.ObjFrame.SetIndex(_ObjFrame_32, CType(32, Short))
		_ObjFrame_32.Location = New System.Drawing.Point(7, 214)
		_ObjFrame_32.Name = "_ObjFrame_32"
		_ObjFrame_32.Padding = New System.Windows.Forms.Padding(0)
		_ObjFrame_32.RightToLeft = System.Windows.Forms.RightToLeft.No
		_ObjFrame_32.Size = New System.Drawing.Size(67, 40)
		_ObjFrame_32.TabIndex = 85
		_ObjFrame_32.TabStop = False
		_ObjFrame_32.Text = "Zona 1"
		_ObjFrame_32.Visible = False
		_ObjFrame_31.BackColor = System.Drawing.SystemColors.Control
		_ObjFrame_31.Controls.Add(ShapeContainer44)
		_ObjFrame_31.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		_ObjFrame_31.ForeColor = System.Drawing.SystemColors.ControlText
		Me.ObjFrame.SetIndex(_ObjFrame_31, CType(31, Short))
		_ObjFrame_31.Location = New System.Drawing.Point(520, 174)
		_ObjFrame_31.Name = "_ObjFrame_31"
		_ObjFrame_31.Padding = New System.Windows.Forms.Padding(0)
		_ObjFrame_31.RightToLeft = System.Windows.Forms.RightToLeft.No
		_ObjFrame_31.Size = New System.Drawing.Size(67, 40)
		_ObjFrame_31.TabIndex = 81
		_ObjFrame_31.TabStop = False
		_ObjFrame_31.Text = "Zona 1"
		_ObjFrame_31.Visible = False
		_ObjFrame_30.BackColor = System.Drawing.SystemColors.Control
		_ObjFrame_30.Controls.Add(ShapeContainer45)
		_ObjFrame_30.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		_ObjFrame_30.ForeColor = System.Drawing.SystemColors.ControlText
		Me.ObjFrame.SetIndex(_ObjFrame_30, CType(30, Short))
		_ObjFrame_30.Location = New System.Drawing.Point(448, 174)
		_ObjFrame_30.Name = "_ObjFrame_30"
		_ObjFrame_30.Padding = New System.Windows.Forms.Padding(0)
		_ObjFrame_30.RightToLeft = System.Windows.Forms.RightToLeft.No
		_ObjFrame_30.Size = New System.Drawing.Size(67, 40)
		_ObjFrame_30.TabIndex = 80
		_ObjFrame_30.TabStop = False
		_ObjFrame_30.Text = "Zona 1"
		_ObjFrame_30.Visible = False
		_ObjFrame_29.BackColor = System.Drawing.SystemColors.Control
		_ObjFrame_29.Controls.Add(ShapeContainer46)
		_ObjFrame_29.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		_ObjFrame_29.ForeColor = System.Drawing.SystemColors.ControlText
		Me.ObjFrame.SetIndex(_ObjFrame_29, CType(29, Short))
		_ObjFrame_29.Location = New System.Drawing.Point(374, 174)
		_ObjFrame_29.Name = "_ObjFrame_29"
		_ObjFrame_29.Padding = New System.Windows.Forms.Padding(0)
		_ObjFrame_29.RightToLeft = System.Windows.Forms.RightToLeft.No
		_ObjFrame_29.Size = New System.Drawing.Size(67, 40)
		_ObjFrame_29.TabIndex = 79
		_ObjFrame_29.TabStop = False
		_ObjFrame_29.Text = "Zona 1"
		_ObjFrame_29.Visible = False
		_ObjFrame_28.BackColor = System.Drawing.SystemColors.Control
		_ObjFrame_28.Controls.Add(ShapeContainer47)
		_ObjFrame_28.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		_ObjFrame_28.ForeColor = System.Drawing.SystemColors.ControlText
		Me.ObjFrame.SetIndex(_ObjFrame_28, CType(28, Short))
		_ObjFrame_28.Location = New System.Drawing.Point(300, 174)
		_ObjFrame_28.Name = "_ObjFrame_28"
		_ObjFrame_28.Padding = New System.Windows.Forms.Padding(0)
		_ObjFrame_28.RightToLeft = System.Windows.Forms.RightToLeft.No
		_ObjFrame_28.Size = New System.Drawing.Size(67, 40)
		_ObjFrame_28.TabIndex = 78
		_ObjFrame_28.TabStop = False
		_ObjFrame_28.Text = "Zona 1"
		_ObjFrame_28.Visible = False
		_ObjFrame_27.BackColor = System.Drawing.SystemColors.Control
		_ObjFrame_27.Controls.Add(ShapeContainer48)
		_ObjFrame_27.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		_ObjFrame_27.ForeColor = System.Drawing.SystemColors.ControlText
		Me.ObjFrame.SetIndex(_ObjFrame_27, CType(27, Short))
		_ObjFrame_27.Location = New System.Drawing.Point(227, 174)
		_ObjFrame_27.Name = "_ObjFrame_27"
		_ObjFrame_27.Padding = New System.Windows.Forms.Padding(0)
		_ObjFrame_27.RightToLeft = System.Windows.Forms.RightToLeft.No
		_ObjFrame_27.Size = New System.Drawing.Size(67, 40)
		_ObjFrame_27.TabIndex = 77
		_ObjFrame_27.TabStop = False
		_ObjFrame_27.Text = "Zona 1"
		_ObjFrame_27.Visible = False
		_ObjFrame_26.BackColor = System.Drawing.SystemColors.Control
		_ObjFrame_26.Controls.Add(ShapeContainer49)
		_ObjFrame_26.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		_ObjFrame_26.ForeColor = System.Drawing.SystemColors.ControlText
		Me.ObjFrame.SetIndex(_ObjFrame_26, CType(26, Short))
		_ObjFrame_26.Location = New System.Drawing.Point(154, 174)
		_ObjFrame_26.Name = "_ObjFrame_26"
		_ObjFrame_26.Padding = New System.Windows.Forms.Padding(0)
		_ObjFrame_26.RightToLeft = System.Windows.Forms.RightToLeft.No
		_ObjFrame_26.Size = New System.Drawing.Size(67, 40)
		_ObjFrame_26.TabIndex = 76
		_ObjFrame_26.TabStop = False
		_ObjFrame_26.Text = "Zona 1"
		_ObjFrame_26.Visible = False
		_ObjFrame_25.BackColor = System.Drawing.SystemColors.Control
		_ObjFrame_25.Controls.Add(ShapeContainer50)
		_ObjFrame_25.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		_ObjFrame_25.ForeColor = System.Drawing.SystemColors.ControlText
		Me.ObjFrame.SetIndex(_ObjFrame_25, CType(25, Short))
		_ObjFrame_25.Location = New System.Drawing.Point(80, 174)
		_ObjFrame_25.Name = "_ObjFrame_25"
		_ObjFrame_25.Padding = New System.Windows.Forms.Padding(0)
		_ObjFrame_25.RightToLeft = System.Windows.Forms.RightToLeft.No
		_ObjFrame_25.Size = New System.Drawing.Size(67, 40)
		_ObjFrame_25.TabIndex = 75
		_ObjFrame_25.TabStop = False
		_ObjFrame_25.Text = "Zona 1"
		_ObjFrame_25.Visible = False
		_ObjFrame_24.BackColor = System.Drawing.SystemColors.Control
		_ObjFrame_24.Controls.Add(ShapeContainer51)
		_ObjFrame_24.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		_ObjFrame_24.ForeColor = System.Drawing.SystemColors.ControlText
		Me.ObjFrame.SetIndex(_ObjFrame_24, CType(24, Short))
		_ObjFrame_24.Location = New System.Drawing.Point(7, 174)
		_ObjFrame_24.Name = "_ObjFrame_24"
		_ObjFrame_24.Padding = New System.Windows.Forms.Padding(0)
		_ObjFrame_24.RightToLeft = System.Windows.Forms.RightToLeft.No
		_ObjFrame_24.Size = New System.Drawing.Size(67, 40)
		_ObjFrame_24.TabIndex = 74
		_ObjFrame_24.TabStop = False
		_ObjFrame_24.Text = "Zona 1"
		_ObjFrame_24.Visible = False
		_ObjFrame_23.BackColor = System.Drawing.SystemColors.Control
		_ObjFrame_23.Controls.Add(ShapeContainer52)
		_ObjFrame_23.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		_ObjFrame_23.ForeColor = System.Drawing.SystemColors.ControlText
		Me.ObjFrame.SetIndex(_ObjFrame_23, CType(23, Short))
		_ObjFrame_23.Location = New System.Drawing.Point(520, 134)
		_ObjFrame_23.Name = "_ObjFrame_23"
		_ObjFrame_23.Padding = New System.Windows.Forms.Padding(0)
		_ObjFrame_23.RightToLeft = System.Windows.Forms.RightToLeft.No
		_ObjFrame_23.Size = New System.Drawing.Size(67, 40)
		_ObjFrame_23.TabIndex = 73
		_ObjFrame_23.TabStop = False
		_ObjFrame_23.Text = "Zona 1"
		_ObjFrame_23.Visible = False
		_ObjFrame_22.BackColor = System.Drawing.SystemColors.Control
		_ObjFrame_22.Controls.Add(ShapeContainer53)
		_ObjFrame_22.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		_ObjFrame_22.ForeColor = System.Drawing.SystemColors.ControlText
		Me.ObjFrame.SetIndex(_ObjFrame_22, CType(22, Short))
		_ObjFrame_22.Location = New System.Drawing.Point(447, 134)
		_ObjFrame_22.Name = "_ObjFrame_22"
		_ObjFrame_22.Padding = New System.Windows.Forms.Padding(0)
		_ObjFrame_22.RightToLeft = System.Windows.Forms.RightToLeft.No
		_ObjFrame_22.Size = New System.Drawing.Size(67, 40)
		_ObjFrame_22.TabIndex = 72
		_ObjFrame_22.TabStop = False
		_ObjFrame_22.Text = "Zona 1"
		_ObjFrame_22.Visible = False
		_ObjFrame_21.BackColor = System.Drawing.SystemColors.Control
		_ObjFrame_21.Controls.Add(ShapeContainer54)
		_ObjFrame_21.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		_ObjFrame_21.ForeColor = System.Drawing.SystemColors.ControlText
		Me.ObjFrame.SetIndex(_ObjFrame_21, CType(21, Short))
		_ObjFrame_21.Location = New System.Drawing.Point(374, 134)
		_ObjFrame_21.Name = "_ObjFrame_21"
		_ObjFrame_21.Padding = New System.Windows.Forms.Padding(0)
		_ObjFrame_21.RightToLeft = System.Windows.Forms.RightToLeft.No
		_ObjFrame_21.Size = New System.Drawing.Size(67, 40)
		_ObjFrame_21.TabIndex = 71
		_ObjFrame_21.TabStop = False
		_ObjFrame_21.Text = "Zona 1"
		_ObjFrame_21.Visible = False
		_ObjFrame_20.BackColor = System.Drawing.SystemColors.Control
		_ObjFrame_20.Controls.Add(ShapeContainer55)
		_ObjFrame_20.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		_ObjFrame_20.ForeColor = System.Drawing.SystemColors.ControlText
		Me.ObjFrame.SetIndex(_ObjFrame_20, CType(20, Short))
		_ObjFrame_20.Location = New System.Drawing.Point(300, 134)
		_ObjFrame_20.Name = "_ObjFrame_20"
		_ObjFrame_20.Padding = New System.Windows.Forms.Padding(0)
		_ObjFrame_20.RightToLeft = System.Windows.Forms.RightToLeft.No
		_ObjFrame_20.Size = New System.Drawing.Size(67, 40)
		_ObjFrame_20.TabIndex = 70
		_ObjFrame_20.TabStop = False
		_ObjFrame_20.Text = "Zona 1"
		_ObjFrame_20.Visible = False
		_ObjFrame_19.BackColor = System.Drawing.SystemColors.Control
		_ObjFrame_19.Controls.Add(ShapeContainer56)
		_ObjFrame_19.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		_ObjFrame_19.ForeColor = System.Drawing.SystemColors.ControlText
		Me.ObjFrame.SetIndex(_ObjFrame_19, CType(19, Short))
		_ObjFrame_19.Location = New System.Drawing.Point(227, 134)
		_ObjFrame_19.Name = "_ObjFrame_19"
		_ObjFrame_19.Padding = New System.Windows.Forms.Padding(0)
		_ObjFrame_19.RightToLeft = System.Windows.Forms.RightToLeft.No
		_ObjFrame_19.Size = New System.Drawing.Size(67, 40)
		_ObjFrame_19.TabIndex = 69
		_ObjFrame_19.TabStop = False
		_ObjFrame_19.Text = "Zona 1"
		_ObjFrame_19.Visible = False
		_ObjFrame_18.BackColor = System.Drawing.SystemColors.Control
		_ObjFrame_18.Controls.Add(ShapeContainer57)
		_ObjFrame_18.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		_ObjFrame_18.ForeColor = System.Drawing.SystemColors.ControlText
		Me.ObjFrame.SetIndex(_ObjFrame_18, CType(18, Short))
		_ObjFrame_18.Location = New System.Drawing.Point(154, 134)
		_ObjFrame_18.Name = "_ObjFrame_18"
		_ObjFrame_18.Padding = New System.Windows.Forms.Padding(0)
		_ObjFrame_18.RightToLeft = System.Windows.Forms.RightToLeft.No
		_ObjFrame_18.Size = New System.Drawing.Size(67, 40)
		_ObjFrame_18.TabIndex = 68
		_ObjFrame_18.TabStop = False
		_ObjFrame_18.Text = "Zona 1"
		_ObjFrame_18.Visible = False
		_ObjFrame_17.BackColor = System.Drawing.SystemColors.Control
		_ObjFrame_17.Controls.Add(ShapeContainer58)
		_ObjFrame_17.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		_ObjFrame_17.ForeColor = System.Drawing.SystemColors.ControlText
		Me.ObjFrame.SetIndex(_ObjFrame_17, CType(17, Short))
		_ObjFrame_17.Location = New System.Drawing.Point(80, 134)
		_ObjFrame_17.Name = "_ObjFrame_17"
		_ObjFrame_17.Padding = New System.Windows.Forms.Padding(0)
		_ObjFrame_17.RightToLeft = System.Windows.Forms.RightToLeft.No
		_ObjFrame_17.Size = New System.Drawing.Size(67, 40)
		_ObjFrame_17.TabIndex = 67
		_ObjFrame_17.TabStop = False
		_ObjFrame_17.Text = "Zona 1"
		_ObjFrame_17.Visible = False
		_ObjFrame_16.BackColor = System.Drawing.SystemColors.Control
		_ObjFrame_16.Controls.Add(ShapeContainer59)
		_ObjFrame_16.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		_ObjFrame_16.ForeColor = System.Drawing.SystemColors.ControlText
		Me.ObjFrame.SetIndex(_ObjFrame_16, CType(16, Short))
		_ObjFrame_16.Location = New System.Drawing.Point(7, 134)
		_ObjFrame_16.Name = "_ObjFrame_16"
		_ObjFrame_16.Padding = New System.Windows.Forms.Padding(0)
		_ObjFrame_16.RightToLeft = System.Windows.Forms.RightToLeft.No
		_ObjFrame_16.Size = New System.Drawing.Size(67, 40)
		_ObjFrame_16.TabIndex = 66
		_ObjFrame_16.TabStop = False
		_ObjFrame_16.Text = "Zona 1"
		_ObjFrame_16.Visible = False
		_ObjFrame_15.BackColor = System.Drawing.SystemColors.Control
		_ObjFrame_15.Controls.Add(ShapeContainer60)
		_ObjFrame_15.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		_ObjFrame_15.ForeColor = System.Drawing.SystemColors.ControlText
		Me.ObjFrame.SetIndex(_ObjFrame_15, CType(15, Short))
		_ObjFrame_15.Location = New System.Drawing.Point(520, 94)
		_ObjFrame_15.Name = "_ObjFrame_15"
		_ObjFrame_15.Padding = New System.Windows.Forms.Padding(0)
		_ObjFrame_15.RightToLeft = System.Windows.Forms.RightToLeft.No
		_ObjFrame_15.Size = New System.Drawing.Size(67, 40)
		_ObjFrame_15.TabIndex = 65
		_ObjFrame_15.TabStop = False
		_ObjFrame_15.Text = "Zona 1"
		_ObjFrame_15.Visible = False
		_ObjFrame_14.BackColor = System.Drawing.SystemColors.Control
		_ObjFrame_14.Controls.Add(ShapeContainer61)
		_ObjFrame_14.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		_ObjFrame_14.ForeColor = System.Drawing.SystemColors.ControlText
		Me.ObjFrame.SetIndex(_ObjFrame_14, CType(14, Short))
		_ObjFrame_14.Location = New System.Drawing.Point(447, 94)
		_ObjFrame_14.Name = "_ObjFrame_14"
		_ObjFrame_14.Padding = New System.Windows.Forms.Padding(0)
		_ObjFrame_14.RightToLeft = System.Windows.Forms.RightToLeft.No
		_ObjFrame_14.Size = New System.Drawing.Size(67, 40)
		_ObjFrame_14.TabIndex = 64
		_ObjFrame_14.TabStop = False
		_ObjFrame_14.Text = "Zona 1"
		_ObjFrame_14.Visible = False
		_ObjFrame_13.BackColor = System.Drawing.SystemColors.Control
		_ObjFrame_13.Controls.Add(ShapeContainer62)
		_ObjFrame_13.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		_ObjFrame_13.ForeColor = System.Drawing.SystemColors.ControlText
		Me.ObjFrame.SetIndex(_ObjFrame_13, CType(13, Short))
		_ObjFrame_13.Location = New System.Drawing.Point(374, 94)
		_ObjFrame_13.Name = "_ObjFrame_13"
		_ObjFrame_13.Padding = New System.Windows.Forms.Padding(0)
		_ObjFrame_13.RightToLeft = System.Windows.Forms.RightToLeft.No
		_ObjFrame_13.Size = New System.Drawing.Size(67, 40)
		_ObjFrame_13.TabIndex = 63
		_ObjFrame_13.TabStop = False
		_ObjFrame_13.Text = "Zona 1"
		_ObjFrame_13.Visible = False
		_ObjFrame_12.BackColor = System.Drawing.SystemColors.Control
		_ObjFrame_12.Controls.Add(ShapeContainer63)
		_ObjFrame_12.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		_ObjFrame_12.ForeColor = System.Drawing.SystemColors.ControlText
		Me.ObjFrame.SetIndex(_ObjFrame_12, CType(12, Short))
		_ObjFrame_12.Location = New System.Drawing.Point(300, 94)
		_ObjFrame_12.Name = "_ObjFrame_12"
		_ObjFrame_12.Padding = New System.Windows.Forms.Padding(0)
		_ObjFrame_12.RightToLeft = System.Windows.Forms.RightToLeft.No
		_ObjFrame_12.Size = New System.Drawing.Size(67, 40)
		_ObjFrame_12.TabIndex = 62
		_ObjFrame_12.TabStop = False
		_ObjFrame_12.Text = "Zona 1"
		_ObjFrame_12.Visible = False
		_ObjFrame_11.BackColor = System.Drawing.SystemColors.Control
		_ObjFrame_11.Controls.Add(ShapeContainer64)
		_ObjFrame_11.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		_ObjFrame_11.ForeColor = System.Drawing.SystemColors.ControlText
		Me.ObjFrame.SetIndex(_ObjFrame_11, CType(11, Short))
		_ObjFrame_11.Location = New System.Drawing.Point(227, 94)
		_ObjFrame_11.Name = "_ObjFrame_11"
		_ObjFrame_11.Padding = New System.Windows.Forms.Padding(0)
		_ObjFrame_11.RightToLeft = System.Windows.Forms.RightToLeft.No
		_ObjFrame_11.Size = New System.Drawing.Size(67, 40)
		_ObjFrame_11.TabIndex = 61
		_ObjFrame_11.TabStop = False
		_ObjFrame_11.Text = "Zona 1"
		_ObjFrame_11.Visible = False
		_ObjFrame_10.BackColor = System.Drawing.SystemColors.Control
		_ObjFrame_10.Controls.Add(ShapeContainer65)
		_ObjFrame_10.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		_ObjFrame_10.ForeColor = System.Drawing.SystemColors.ControlText
		Me.ObjFrame.SetIndex(_ObjFrame_10, CType(10, Short))
		_ObjFrame_10.Location = New System.Drawing.Point(154, 94)
		_ObjFrame_10.Name = "_ObjFrame_10"
		_ObjFrame_10.Padding = New System.Windows.Forms.Padding(0)
		_ObjFrame_10.RightToLeft = System.Windows.Forms.RightToLeft.No
		_ObjFrame_10.Size = New System.Drawing.Size(67, 40)
		_ObjFrame_10.TabIndex = 60
		_ObjFrame_10.TabStop = False
		_ObjFrame_10.Text = "Zona 1"
		_ObjFrame_10.Visible = False
		_ObjFrame_9.BackColor = System.Drawing.SystemColors.Control
		_ObjFrame_9.Controls.Add(ShapeContainer66)
		_ObjFrame_9.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		_ObjFrame_9.ForeColor = System.Drawing.SystemColors.ControlText
		Me.ObjFrame.SetIndex(_ObjFrame_9, CType(9, Short))
		_ObjFrame_9.Location = New System.Drawing.Point(80, 94)
		_ObjFrame_9.Name = "_ObjFrame_9"
		_ObjFrame_9.Padding = New System.Windows.Forms.Padding(0)
		_ObjFrame_9.RightToLeft = System.Windows.Forms.RightToLeft.No
		_ObjFrame_9.Size = New System.Drawing.Size(67, 40)
		_ObjFrame_9.TabIndex = 59
		_ObjFrame_9.TabStop = False
		_ObjFrame_9.Text = "Zona 1"
		_ObjFrame_9.Visible = False
		_ObjFrame_8.BackColor = System.Drawing.SystemColors.Control
		_ObjFrame_8.Controls.Add(ShapeContainer67)
	End Sub
#End Region 
End Class
