Partial Class frmDocument
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart6()
		Me.cmdAggiorna.SetIndex(Me._cmdAggiorna_4, CType(4, Short))
		Me._cmdAggiorna_4.Location = New System.Drawing.Point(330, 19)
		Me._cmdAggiorna_4.Name = "_cmdAggiorna_4"
		Me._cmdAggiorna_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cmdAggiorna_4.Size = New System.Drawing.Size(64, 24)
		Me._cmdAggiorna_4.TabIndex = 242
		Me._cmdAggiorna_4.Tag = "1758"
		Me._cmdAggiorna_4.Text = "Leggi **"
		Me._cmdAggiorna_4.UseVisualStyleBackColor = False
		Me._cmdAggiorna_4.Visible = False
		Me._cmdAggiorna_8.BackColor = System.Drawing.SystemColors.Control
		Me._cmdAggiorna_8.Cursor = System.Windows.Forms.Cursors.Default
		Me._cmdAggiorna_8.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._cmdAggiorna_8.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdAggiorna.SetIndex(Me._cmdAggiorna_8, CType(8, Short))
		Me._cmdAggiorna_8.Location = New System.Drawing.Point(210, 102)
		Me._cmdAggiorna_8.Name = "_cmdAggiorna_8"
		Me._cmdAggiorna_8.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cmdAggiorna_8.Size = New System.Drawing.Size(125, 23)
		Me._cmdAggiorna_8.TabIndex = 241
		Me._cmdAggiorna_8.Tag = "1758"
		Me._cmdAggiorna_8.Text = "Leggi **"
		Me._cmdAggiorna_8.UseVisualStyleBackColor = False
		Me._cmdAggiorna_8.Visible = False
		Me._cmdAggiorna_2.BackColor = System.Drawing.SystemColors.Control
		Me._cmdAggiorna_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._cmdAggiorna_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._cmdAggiorna_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdAggiorna.SetIndex(Me._cmdAggiorna_2, CType(2, Short))
		Me._cmdAggiorna_2.Location = New System.Drawing.Point(547, 326)
		Me._cmdAggiorna_2.Name = "_cmdAggiorna_2"
		Me._cmdAggiorna_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cmdAggiorna_2.Size = New System.Drawing.Size(107, 28)
		Me._cmdAggiorna_2.TabIndex = 244
		Me._cmdAggiorna_2.Tag = "1758"
		Me._cmdAggiorna_2.Text = "Leggi **"
		Me._cmdAggiorna_2.UseVisualStyleBackColor = False
		Me._cmdAggiorna_2.Visible = False
		Me._cmdAggiorna_3.BackColor = System.Drawing.SystemColors.Control
		Me._cmdAggiorna_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._cmdAggiorna_3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._cmdAggiorna_3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdAggiorna.SetIndex(Me._cmdAggiorna_3, CType(3, Short))
		Me._cmdAggiorna_3.Location = New System.Drawing.Point(738, 422)
		Me._cmdAggiorna_3.Name = "_cmdAggiorna_3"
		Me._cmdAggiorna_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cmdAggiorna_3.Size = New System.Drawing.Size(107, 28)
		Me._cmdAggiorna_3.TabIndex = 240
		Me._cmdAggiorna_3.Tag = "1758"
		Me._cmdAggiorna_3.Text = "Leggi **"
		Me._cmdAggiorna_3.UseVisualStyleBackColor = False
		Me._cmdAggiorna_3.Visible = False
		Me._cmdAggiorna_18.BackColor = System.Drawing.SystemColors.Control
		Me._cmdAggiorna_18.Cursor = System.Windows.Forms.Cursors.Default
		Me._cmdAggiorna_18.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._cmdAggiorna_18.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdAggiorna.SetIndex(Me._cmdAggiorna_18, CType(18, Short))
		Me._cmdAggiorna_18.Location = New System.Drawing.Point(736, 402)
		Me._cmdAggiorna_18.Name = "_cmdAggiorna_18"
		Me._cmdAggiorna_18.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cmdAggiorna_18.Size = New System.Drawing.Size(107, 28)
		Me._cmdAggiorna_18.TabIndex = 327
		Me._cmdAggiorna_18.Tag = "1758"
		Me._cmdAggiorna_18.Text = "Leggi **"
		Me._cmdAggiorna_18.UseVisualStyleBackColor = False
		Me._cmdAggiorna_18.Visible = False
		Me._cmdAggiorna_9.BackColor = System.Drawing.SystemColors.Control
		Me._cmdAggiorna_9.Cursor = System.Windows.Forms.Cursors.Default
		Me._cmdAggiorna_9.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._cmdAggiorna_9.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdAggiorna.SetIndex(Me._cmdAggiorna_9, CType(9, Short))
		Me._cmdAggiorna_9.Location = New System.Drawing.Point(602, 97)
		Me._cmdAggiorna_9.Name = "_cmdAggiorna_9"
		Me._cmdAggiorna_9.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cmdAggiorna_9.Size = New System.Drawing.Size(107, 28)
		Me._cmdAggiorna_9.TabIndex = 261
		Me._cmdAggiorna_9.Tag = "1758"
		Me._cmdAggiorna_9.Text = "Leggi **"
		Me._cmdAggiorna_9.UseVisualStyleBackColor = False
		Me._cmdAggiorna_9.Visible = False
		Me._cmdAggiorna_17.BackColor = System.Drawing.SystemColors.Control
		Me._cmdAggiorna_17.Cursor = System.Windows.Forms.Cursors.Default
		Me._cmdAggiorna_17.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._cmdAggiorna_17.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdAggiorna.SetIndex(Me._cmdAggiorna_17, CType(17, Short))
		Me._cmdAggiorna_17.Location = New System.Drawing.Point(738, 430)
		Me._cmdAggiorna_17.Name = "_cmdAggiorna_17"
		Me._cmdAggiorna_17.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cmdAggiorna_17.Size = New System.Drawing.Size(107, 28)
		Me._cmdAggiorna_17.TabIndex = 303
		Me._cmdAggiorna_17.Tag = "1758"
		Me._cmdAggiorna_17.Text = "Leggi **"
		Me._cmdAggiorna_17.UseVisualStyleBackColor = False
		Me._cmdAggiorna_17.Visible = False
		Me._cmdAggiorna_14.BackColor = System.Drawing.SystemColors.Control
		Me._cmdAggiorna_14.Cursor = System.Windows.Forms.Cursors.Default
		Me._cmdAggiorna_14.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._cmdAggiorna_14.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdAggiorna.SetIndex(Me._cmdAggiorna_14, CType(14, Short))
		Me._cmdAggiorna_14.Location = New System.Drawing.Point(738, 429)
		Me._cmdAggiorna_14.Name = "_cmdAggiorna_14"
		Me._cmdAggiorna_14.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cmdAggiorna_14.Size = New System.Drawing.Size(107, 28)
		Me._cmdAggiorna_14.TabIndex = 268
		Me._cmdAggiorna_14.Tag = "1758"
		Me._cmdAggiorna_14.Text = "Leggi **"
		Me._cmdAggiorna_14.UseVisualStyleBackColor = False
		Me._cmdAggiorna_14.Visible = False
		Me._cmdAggiorna_13.BackColor = System.Drawing.SystemColors.Control
		Me._cmdAggiorna_13.Cursor = System.Windows.Forms.Cursors.Default
		Me._cmdAggiorna_13.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._cmdAggiorna_13.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdAggiorna.SetIndex(Me._cmdAggiorna_13, CType(13, Short))
		Me._cmdAggiorna_13.Location = New System.Drawing.Point(738, 426)
		Me._cmdAggiorna_13.Name = "_cmdAggiorna_13"
		Me._cmdAggiorna_13.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cmdAggiorna_13.Size = New System.Drawing.Size(107, 28)
		Me._cmdAggiorna_13.TabIndex = 250
		Me._cmdAggiorna_13.Tag = "1758"
		Me._cmdAggiorna_13.Text = "Leggi **"
		Me._cmdAggiorna_13.UseVisualStyleBackColor = False
		Me._cmdAggiorna_12.BackColor = System.Drawing.SystemColors.Control
		Me._cmdAggiorna_12.Cursor = System.Windows.Forms.Cursors.Default
		Me._cmdAggiorna_12.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._cmdAggiorna_12.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdAggiorna.SetIndex(Me._cmdAggiorna_12, CType(12, Short))
		Me._cmdAggiorna_12.Location = New System.Drawing.Point(624, 463)
		Me._cmdAggiorna_12.Name = "_cmdAggiorna_12"
		Me._cmdAggiorna_12.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cmdAggiorna_12.Size = New System.Drawing.Size(107, 28)
		Me._cmdAggiorna_12.TabIndex = 522
		Me._cmdAggiorna_12.Tag = "1758"
		Me._cmdAggiorna_12.Text = "Leggi **"
		Me._cmdAggiorna_12.UseVisualStyleBackColor = False
		Me._cmdAggiorna_12.Visible = False
		Me._cmdAggiorna_0.BackColor = System.Drawing.SystemColors.Control
		Me._cmdAggiorna_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._cmdAggiorna_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._cmdAggiorna_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdAggiorna.SetIndex(Me._cmdAggiorna_0, CType(0, Short))
		Me._cmdAggiorna_0.Location = New System.Drawing.Point(665, 438)
		Me._cmdAggiorna_0.Name = "_cmdAggiorna_0"
		Me._cmdAggiorna_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cmdAggiorna_0.Size = New System.Drawing.Size(107, 28)
		Me._cmdAggiorna_0.TabIndex = 247
		Me._cmdAggiorna_0.Tag = "1758"
		Me._cmdAggiorna_0.Text = "Leggi **"
		Me._cmdAggiorna_0.UseVisualStyleBackColor = False
		Me._cmdAggiorna_0.Visible = False
		Me._cmdAssociaModuloIN_2.BackColor = System.Drawing.SystemColors.Control
		Me._cmdAssociaModuloIN_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._cmdAssociaModuloIN_2.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._cmdAssociaModuloIN_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me._cmdAssociaModuloIN_2.Location = New System.Drawing.Point(246, 301)
		Me._cmdAssociaModuloIN_2.Name = "_cmdAssociaModuloIN_2"
		Me._cmdAssociaModuloIN_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cmdAssociaModuloIN_2.Size = New System.Drawing.Size(41, 24)
		Me._cmdAssociaModuloIN_2.TabIndex = 183
		Me._cmdAssociaModuloIN_2.Tag = ""
		Me._cmdAssociaModuloIN_2.Text = "<-"
		Me._cmdAssociaModuloIN_2.UseVisualStyleBackColor = False
		Me._cmdAssociaModuloIN_1.BackColor = System.Drawing.SystemColors.Control
		Me._cmdAssociaModuloIN_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._cmdAssociaModuloIN_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._cmdAssociaModuloIN_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me._cmdAssociaModuloIN_1.Location = New System.Drawing.Point(240, 19)
		Me._cmdAssociaModuloIN_1.Name = "_cmdAssociaModuloIN_1"
		Me._cmdAssociaModuloIN_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cmdAssociaModuloIN_1.Size = New System.Drawing.Size(84, 23)
		Me._cmdAssociaModuloIN_1.TabIndex = 182
		Me._cmdAssociaModuloIN_1.Tag = "1261"
		Me._cmdAssociaModuloIN_1.Text = "Insrisci **"
		Me._cmdAssociaModuloIN_1.UseVisualStyleBackColor = False
		Me._cmdAssociaModuloIN_1.Visible = False
		Me._cmdAssociaModuloIN_0.BackColor = System.Drawing.SystemColors.Control
		Me._cmdAssociaModuloIN_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._cmdAssociaModuloIN_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._cmdAssociaModuloIN_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me._cmdAssociaModuloIN_0.Location = New System.Drawing.Point(384, 140)
		Me._cmdAssociaModuloIN_0.Name = "_cmdAssociaModuloIN_0"
		Me._cmdAssociaModuloIN_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cmdAssociaModuloIN_0.Size = New System.Drawing.Size(138, 23)
		Me._cmdAssociaModuloIN_0.TabIndex = 181
		Me._cmdAssociaModuloIN_0.Tag = "1260"
		Me._cmdAssociaModuloIN_0.Text = "Mappatura Automatica **"
		Me._cmdAssociaModuloIN_0.UseVisualStyleBackColor = False
		Me._cmdAssociaModuloOUT_0.BackColor = System.Drawing.SystemColors.Control
		Me._cmdAssociaModuloOUT_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._cmdAssociaModuloOUT_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._cmdAssociaModuloOUT_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me._cmdAssociaModuloOUT_0.Location = New System.Drawing.Point(418, 131)
		Me._cmdAssociaModuloOUT_0.Name = "_cmdAssociaModuloOUT_0"
		Me._cmdAssociaModuloOUT_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cmdAssociaModuloOUT_0.Size = New System.Drawing.Size(125, 23)
		Me._cmdAssociaModuloOUT_0.TabIndex = 187
		Me._cmdAssociaModuloOUT_0.Tag = "1260"
		Me._cmdAssociaModuloOUT_0.Text = "Mappatura Automatica **"
		Me._cmdAssociaModuloOUT_0.UseVisualStyleBackColor = False
		Me._cmdAssociaModuloOUT_1.BackColor = System.Drawing.SystemColors.Control
		Me._cmdAssociaModuloOUT_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._cmdAssociaModuloOUT_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._cmdAssociaModuloOUT_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me._cmdAssociaModuloOUT_1.Location = New System.Drawing.Point(290, 30)
		Me._cmdAssociaModuloOUT_1.Name = "_cmdAssociaModuloOUT_1"
		Me._cmdAssociaModuloOUT_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cmdAssociaModuloOUT_1.Size = New System.Drawing.Size(125, 23)
		Me._cmdAssociaModuloOUT_1.TabIndex = 186
		Me._cmdAssociaModuloOUT_1.Tag = "1261"
		Me._cmdAssociaModuloOUT_1.Text = "Insrisci **"
		Me._cmdAssociaModuloOUT_1.UseVisualStyleBackColor = False
		Me._cmdAssociaModuloOUT_1.Visible = False
		Me._cmdAssociaModuloOUT_2.BackColor = System.Drawing.SystemColors.Control
		Me._cmdAssociaModuloOUT_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._cmdAssociaModuloOUT_2.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._cmdAssociaModuloOUT_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me._cmdAssociaModuloOUT_2.Location = New System.Drawing.Point(255, 283)
		Me._cmdAssociaModuloOUT_2.Name = "_cmdAssociaModuloOUT_2"
		Me._cmdAssociaModuloOUT_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cmdAssociaModuloOUT_2.Size = New System.Drawing.Size(41, 25)
		Me._cmdAssociaModuloOUT_2.TabIndex = 185
		Me._cmdAssociaModuloOUT_2.Tag = ""
		Me._cmdAssociaModuloOUT_2.Text = "<-"
		Me._cmdAssociaModuloOUT_2.UseVisualStyleBackColor = False
		Me._cmdCanaliConn_1.BackColor = System.Drawing.SystemColors.Control
		Me._cmdCanaliConn_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._cmdCanaliConn_1.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._cmdCanaliConn_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdCanaliConn.SetIndex(Me._cmdCanaliConn_1, CType(1, Short))
		Me._cmdCanaliConn_1.Location = New System.Drawing.Point(213, 266)
		Me._cmdCanaliConn_1.Name = "_cmdCanaliConn_1"
		Me._cmdCanaliConn_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cmdCanaliConn_1.Size = New System.Drawing.Size(41, 20)
		Me._cmdCanaliConn_1.TabIndex = 495
		Me._cmdCanaliConn_1.Text = "<-"
		Me._cmdCanaliConn_1.UseVisualStyleBackColor = False
		Me._cmdCanaliConn_0.BackColor = System.Drawing.SystemColors.Control
		Me._cmdCanaliConn_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._cmdCanaliConn_0.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._cmdCanaliConn_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdCanaliConn.SetIndex(Me._cmdCanaliConn_0, CType(0, Short))
		Me._cmdCanaliConn_0.Location = New System.Drawing.Point(213, 240)
		Me._cmdCanaliConn_0.Name = "_cmdCanaliConn_0"
		Me._cmdCanaliConn_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cmdCanaliConn_0.Size = New System.Drawing.Size(41, 20)
		Me._cmdCanaliConn_0.TabIndex = 494
		Me._cmdCanaliConn_0.Text = "->"
		Me._cmdCanaliConn_0.UseVisualStyleBackColor = False
		Me._cmdLineeAssociate_1.BackColor = System.Drawing.SystemColors.Control
		Me._cmdLineeAssociate_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._cmdLineeAssociate_1.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._cmdLineeAssociate_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdLineeAssociate.SetIndex(Me._cmdLineeAssociate_1, CType(1, Short))
		Me._cmdLineeAssociate_1.Location = New System.Drawing.Point(212, 273)
		Me._cmdLineeAssociate_1.Name = "_cmdLineeAssociate_1"
		Me._cmdLineeAssociate_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cmdLineeAssociate_1.Size = New System.Drawing.Size(42, 22)
		Me._cmdLineeAssociate_1.TabIndex = 218
		Me._cmdLineeAssociate_1.Text = "->"
		Me._cmdLineeAssociate_1.UseVisualStyleBackColor = False
		Me._cmdLineeAssociate_0.BackColor = System.Drawing.SystemColors.Control
		Me._cmdLineeAssociate_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._cmdLineeAssociate_0.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._cmdLineeAssociate_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdLineeAssociate.SetIndex(Me._cmdLineeAssociate_0, CType(0, Short))
		Me._cmdLineeAssociate_0.Location = New System.Drawing.Point(212, 246)
		Me._cmdLineeAssociate_0.Name = "_cmdLineeAssociate_0"
		Me._cmdLineeAssociate_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cmdLineeAssociate_0.Size = New System.Drawing.Size(42, 21)
		Me._cmdLineeAssociate_0.TabIndex = 203
		Me._cmdLineeAssociate_0.Text = "<-"
		Me._cmdLineeAssociate_0.UseVisualStyleBackColor = False
		Me._cmdModifica_19.BackColor = System.Drawing.SystemColors.Control
		Me._cmdModifica_19.Cursor = System.Windows.Forms.Cursors.Default
		Me._cmdModifica_19.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._cmdModifica_19.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdModifica.SetIndex(Me._cmdModifica_19, CType(19, Short))
		Me._cmdModifica_19.Location = New System.Drawing.Point(728, 429)
		Me._cmdModifica_19.Name = "_cmdModifica_19"
		Me._cmdModifica_19.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cmdModifica_19.Size = New System.Drawing.Size(107, 28)
		Me._cmdModifica_19.TabIndex = 731
		Me._cmdModifica_19.Tag = "1110"
		Me._cmdModifica_19.Text = "Modifica **"
		Me._cmdModifica_19.UseVisualStyleBackColor = False
		Me._cmdModifica_19.Visible = False
		Me._cmdModifica_1.BackColor = System.Drawing.SystemColors.Control
		Me._cmdModifica_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._cmdModifica_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._cmdModifica_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdModifica.SetIndex(Me._cmdModifica_1, CType(1, Short))
		Me._cmdModifica_1.Location = New System.Drawing.Point(725, 557)
		Me._cmdModifica_1.Name = "_cmdModifica_1"
		Me._cmdModifica_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cmdModifica_1.Size = New System.Drawing.Size(107, 28)
		Me._cmdModifica_1.TabIndex = 28
		Me._cmdModifica_1.Tag = "1110"
		Me._cmdModifica_1.Text = "Modifica **"
		Me._cmdModifica_1.UseVisualStyleBackColor = False
		Me._cmdModifica_1.Visible = False
		Me._cmdModifica_16.BackColor = System.Drawing.SystemColors.Control
		Me._cmdModifica_16.Cursor = System.Windows.Forms.Cursors.Default
		Me._cmdModifica_16.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._cmdModifica_16.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdModifica.SetIndex(Me._cmdModifica_16, CType(16, Short))
		Me._cmdModifica_16.Location = New System.Drawing.Point(738, 465)
		Me._cmdModifica_16.Name = "_cmdModifica_16"
		Me._cmdModifica_16.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cmdModifica_16.Size = New System.Drawing.Size(107, 28)
		Me._cmdModifica_16.TabIndex = 300
		Me._cmdModifica_16.Tag = "1110"
		Me._cmdModifica_16.Text = "Modifica **"
		Me._cmdModifica_16.UseVisualStyleBackColor = False
		Me._cmdModifica_16.Visible = False
		Me._cmdModifica_5.BackColor = System.Drawing.SystemColors.Control
		Me._cmdModifica_5.Cursor = System.Windows.Forms.Cursors.Default
		Me._cmdModifica_5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._cmdModifica_5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdModifica.SetIndex(Me._cmdModifica_5, CType(5, Short))
		Me._cmdModifica_5.Location = New System.Drawing.Point(731, 412)
		Me._cmdModifica_5.Name = "_cmdModifica_5"
		Me._cmdModifica_5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cmdModifica_5.Size = New System.Drawing.Size(107, 28)
		Me._cmdModifica_5.TabIndex = 105
		Me._cmdModifica_5.Tag = "1110"
		Me._cmdModifica_5.Text = "Modifica **"
		Me._cmdModifica_5.UseVisualStyleBackColor = False
		Me._cmdModifica_5.Visible = False
		Me._cmdModifica_6.BackColor = System.Drawing.SystemColors.Control
		Me._cmdModifica_6.Cursor = System.Windows.Forms.Cursors.Default
		Me._cmdModifica_6.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._cmdModifica_6.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdModifica.SetIndex(Me._cmdModifica_6, CType(6, Short))
		Me._cmdModifica_6.Location = New System.Drawing.Point(480, 66)
		Me._cmdModifica_6.Name = "_cmdModifica_6"
		Me._cmdModifica_6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cmdModifica_6.Size = New System.Drawing.Size(107, 28)
		Me._cmdModifica_6.TabIndex = 135
		Me._cmdModifica_6.Tag = "1110"
		Me._cmdModifica_6.Text = "Modifica **"
		Me._cmdModifica_6.UseVisualStyleBackColor = False
		Me._cmdModifica_6.Visible = False
		Me._cmdModifica_4.BackColor = System.Drawing.SystemColors.Control
		Me._cmdModifica_4.Cursor = System.Windows.Forms.Cursors.Default
		Me._cmdModifica_4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._cmdModifica_4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdModifica.SetIndex(Me._cmdModifica_4, CType(4, Short))
		Me._cmdModifica_4.Location = New System.Drawing.Point(330, 48)
		Me._cmdModifica_4.Name = "_cmdModifica_4"
		Me._cmdModifica_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cmdModifica_4.Size = New System.Drawing.Size(49, 25)
		Me._cmdModifica_4.TabIndex = 106
		Me._cmdModifica_4.Tag = "1110"
		Me._cmdModifica_4.Text = "Modifica **"
		Me._cmdModifica_4.UseVisualStyleBackColor = False
		Me._cmdModifica_4.Visible = False
		Me._cmdModifica_8.BackColor = System.Drawing.SystemColors.Control
		Me._cmdModifica_8.Cursor = System.Windows.Forms.Cursors.Default
		Me._cmdModifica_8.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._cmdModifica_8.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdModifica.SetIndex(Me._cmdModifica_8, CType(8, Short))
		Me._cmdModifica_8.Location = New System.Drawing.Point(341, 102)
		Me._cmdModifica_8.Name = "_cmdModifica_8"
		Me._cmdModifica_8.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cmdModifica_8.Size = New System.Drawing.Size(125, 23)
		Me._cmdModifica_8.TabIndex = 189
		Me._cmdModifica_8.Tag = "1110"
		Me._cmdModifica_8.Text = "Modifica **"
		Me._cmdModifica_8.UseVisualStyleBackColor = False
		Me._cmdModifica_8.Visible = False
		Me._cmdModifica_2.BackColor = System.Drawing.SystemColors.Control
		Me._cmdModifica_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._cmdModifica_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._cmdModifica_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdModifica.SetIndex(Me._cmdModifica_2, CType(2, Short))
		Me._cmdModifica_2.Location = New System.Drawing.Point(547, 356)
		Me._cmdModifica_2.Name = "_cmdModifica_2"
		Me._cmdModifica_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cmdModifica_2.Size = New System.Drawing.Size(107, 28)
		Me._cmdModifica_2.TabIndex = 49
		Me._cmdModifica_2.Tag = "1110"
		Me._cmdModifica_2.Text = "Modifica **"
		Me._cmdModifica_2.UseVisualStyleBackColor = False
		Me._cmdModifica_2.Visible = False
		Me._cmdModifica_3.BackColor = System.Drawing.SystemColors.Control
		Me._cmdModifica_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._cmdModifica_3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._cmdModifica_3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdModifica.SetIndex(Me._cmdModifica_3, CType(3, Short))
		Me._cmdModifica_3.Location = New System.Drawing.Point(738, 456)
		Me._cmdModifica_3.Name = "_cmdModifica_3"
		Me._cmdModifica_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cmdModifica_3.Size = New System.Drawing.Size(107, 28)
		Me._cmdModifica_3.TabIndex = 53
		Me._cmdModifica_3.Tag = "1110"
		Me._cmdModifica_3.Text = "Modifica **"
		Me._cmdModifica_3.UseVisualStyleBackColor = False
		Me._cmdModifica_3.Visible = False
		Me._cmdModifica_18.BackColor = System.Drawing.SystemColors.Control
		Me._cmdModifica_18.Cursor = System.Windows.Forms.Cursors.Default
		Me._cmdModifica_18.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._cmdModifica_18.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdModifica.SetIndex(Me._cmdModifica_18, CType(18, Short))
		Me._cmdModifica_18.Location = New System.Drawing.Point(736, 434)
		Me._cmdModifica_18.Name = "_cmdModifica_18"
		Me._cmdModifica_18.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cmdModifica_18.Size = New System.Drawing.Size(107, 28)
		Me._cmdModifica_18.TabIndex = 328
		Me._cmdModifica_18.Tag = "1110"
		Me._cmdModifica_18.Text = "Modifica **"
		Me._cmdModifica_18.UseVisualStyleBackColor = False
		Me._cmdModifica_18.Visible = False
		Me._cmdModifica_9.BackColor = System.Drawing.SystemColors.Control
		Me._cmdModifica_9.Cursor = System.Windows.Forms.Cursors.Default
		Me._cmdModifica_9.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._cmdModifica_9.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdModifica.SetIndex(Me._cmdModifica_9, CType(9, Short))
		Me._cmdModifica_9.Location = New System.Drawing.Point(630, 14)
		Me._cmdModifica_9.Name = "_cmdModifica_9"
		Me._cmdModifica_9.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cmdModifica_9.Size = New System.Drawing.Size(107, 28)
		Me._cmdModifica_9.TabIndex = 260
		Me._cmdModifica_9.Tag = "1110"
		Me._cmdModifica_9.Text = "Modifica **"
		Me._cmdModifica_9.UseVisualStyleBackColor = False
		Me._cmdModifica_9.Visible = False
		Me._cmdModifica_17.BackColor = System.Drawing.SystemColors.Control
		Me._cmdModifica_17.Cursor = System.Windows.Forms.Cursors.Default
		Me._cmdModifica_17.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._cmdModifica_17.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdModifica.SetIndex(Me._cmdModifica_17, CType(17, Short))
		Me._cmdModifica_17.Location = New System.Drawing.Point(738, 462)
		Me._cmdModifica_17.Name = "_cmdModifica_17"
		Me._cmdModifica_17.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cmdModifica_17.Size = New System.Drawing.Size(107, 28)
		Me._cmdModifica_17.TabIndex = 302
		Me._cmdModifica_17.Tag = "1110"
		Me._cmdModifica_17.Text = "Modifica **"
		Me._cmdModifica_17.UseVisualStyleBackColor = False
		Me._cmdModifica_17.Visible = False
		Me._cmdModifica_14.BackColor = System.Drawing.SystemColors.Control
		Me._cmdModifica_14.Cursor = System.Windows.Forms.Cursors.Default
		Me._cmdModifica_14.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._cmdModifica_14.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdModifica.SetIndex(Me._cmdModifica_14, CType(14, Short))
		Me._cmdModifica_14.Location = New System.Drawing.Point(738, 463)
		Me._cmdModifica_14.Name = "_cmdModifica_14"
		Me._cmdModifica_14.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cmdModifica_14.Size = New System.Drawing.Size(107, 28)
		Me._cmdModifica_14.TabIndex = 267
		Me._cmdModifica_14.Tag = "1110"
		Me._cmdModifica_14.Text = "Modifica **"
		Me._cmdModifica_14.UseVisualStyleBackColor = False
		Me._cmdModifica_14.Visible = False
		Me._cmdModifica_13.BackColor = System.Drawing.SystemColors.Control
		Me._cmdModifica_13.Cursor = System.Windows.Forms.Cursors.Default
		Me._cmdModifica_13.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._cmdModifica_13.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdModifica.SetIndex(Me._cmdModifica_13, CType(13, Short))
		Me._cmdModifica_13.Location = New System.Drawing.Point(738, 460)
		Me._cmdModifica_13.Name = "_cmdModifica_13"
		Me._cmdModifica_13.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cmdModifica_13.Size = New System.Drawing.Size(107, 28)
		Me._cmdModifica_13.TabIndex = 251
		Me._cmdModifica_13.Tag = "1110"
		Me._cmdModifica_13.Text = "Modifica **"
		Me._cmdModifica_13.UseVisualStyleBackColor = False
		Me._cmdModifica_13.Visible = False
		Me._cmdModifica_7.BackColor = System.Drawing.SystemColors.Control
		Me._cmdModifica_7.Cursor = System.Windows.Forms.Cursors.Default
		Me._cmdModifica_7.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._cmdModifica_7.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdModifica.SetIndex(Me._cmdModifica_7, CType(7, Short))
		Me._cmdModifica_7.Location = New System.Drawing.Point(470, 396)
		Me._cmdModifica_7.Name = "_cmdModifica_7"
		Me._cmdModifica_7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cmdModifica_7.Size = New System.Drawing.Size(107, 28)
		Me._cmdModifica_7.TabIndex = 165
		Me._cmdModifica_7.Tag = "1110"
		Me._cmdModifica_7.Text = "Modifica **"
		Me._cmdModifica_7.UseVisualStyleBackColor = False
		Me._cmdModifica_7.Visible = False
		Me._cmdModifica_12.BackColor = System.Drawing.SystemColors.Control
		Me._cmdModifica_12.Cursor = System.Windows.Forms.Cursors.Default
		Me._cmdModifica_12.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._cmdModifica_12.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdModifica.SetIndex(Me._cmdModifica_12, CType(12, Short))
		Me._cmdModifica_12.Location = New System.Drawing.Point(738, 463)
		Me._cmdModifica_12.Name = "_cmdModifica_12"
		Me._cmdModifica_12.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cmdModifica_12.Size = New System.Drawing.Size(107, 28)
		Me._cmdModifica_12.TabIndex = 236
		Me._cmdModifica_12.Tag = "1110"
		Me._cmdModifica_12.Text = "Modifica **"
		Me._cmdModifica_12.UseVisualStyleBackColor = False
		Me._cmdModifica_12.Visible = False
		Me._cmdUtentePartizioni_3.BackColor = System.Drawing.SystemColors.Control
		Me._cmdUtentePartizioni_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._cmdUtentePartizioni_3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._cmdUtentePartizioni_3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdUtentePartizioni.SetIndex(Me._cmdUtentePartizioni_3, CType(3, Short))
		Me._cmdUtentePartizioni_3.Location = New System.Drawing.Point(307, 224)
		Me._cmdUtentePartizioni_3.Name = "_cmdUtentePartizioni_3"
		Me._cmdUtentePartizioni_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cmdUtentePartizioni_3.Size = New System.Drawing.Size(33, 20)
		Me._cmdUtentePartizioni_3.TabIndex = 464
		Me._cmdUtentePartizioni_3.Text = "◄"
		Me._cmdUtentePartizioni_3.UseVisualStyleBackColor = False
		Me._cmdUtentePartizioni_0.BackColor = System.Drawing.SystemColors.Control
		Me._cmdUtentePartizioni_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._cmdUtentePartizioni_0.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._cmdUtentePartizioni_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdUtentePartizioni.SetIndex(Me._cmdUtentePartizioni_0, CType(0, Short))
		Me._cmdUtentePartizioni_0.Location = New System.Drawing.Point(307, 72)
		Me._cmdUtentePartizioni_0.Name = "_cmdUtentePartizioni_0"
		Me._cmdUtentePartizioni_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cmdUtentePartizioni_0.Size = New System.Drawing.Size(33, 20)
		Me._cmdUtentePartizioni_0.TabIndex = 459
		Me._cmdUtentePartizioni_0.Text = "►"
		Me._cmdUtentePartizioni_0.UseVisualStyleBackColor = False
		Me._cmdUtentePartizioni_1.BackColor = System.Drawing.SystemColors.Control
		Me._cmdUtentePartizioni_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._cmdUtentePartizioni_1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._cmdUtentePartizioni_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdUtentePartizioni.SetIndex(Me._cmdUtentePartizioni_1, CType(1, Short))
		Me._cmdUtentePartizioni_1.Location = New System.Drawing.Point(307, 98)
		Me._cmdUtentePartizioni_1.Name = "_cmdUtentePartizioni_1"
		Me._cmdUtentePartizioni_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cmdUtentePartizioni_1.Size = New System.Drawing.Size(33, 20)
		Me._cmdUtentePartizioni_1.TabIndex = 458
		Me._cmdUtentePartizioni_1.Text = "◄"
		Me._cmdUtentePartizioni_1.UseVisualStyleBackColor = False
		Me._cmdUtentePartizioni_2.BackColor = System.Drawing.SystemColors.Control
		Me._cmdUtentePartizioni_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._cmdUtentePartizioni_2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._cmdUtentePartizioni_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdUtentePartizioni.SetIndex(Me._cmdUtentePartizioni_2, CType(2, Short))
		Me._cmdUtentePartizioni_2.Location = New System.Drawing.Point(307, 198)
		Me._cmdUtentePartizioni_2.Name = "_cmdUtentePartizioni_2"
		Me._cmdUtentePartizioni_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cmdUtentePartizioni_2.Size = New System.Drawing.Size(33, 20)
		Me._cmdUtentePartizioni_2.TabIndex = 456
		Me._cmdUtentePartizioni_2.Text = "►"
		Me._cmdUtentePartizioni_2.UseVisualStyleBackColor = False
		Me._cmdUtenteUscita_1.BackColor = System.Drawing.SystemColors.Control
		Me._cmdUtenteUscita_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._cmdUtenteUscita_1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._cmdUtenteUscita_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdUtenteUscita.SetIndex(Me._cmdUtenteUscita_1, CType(1, Short))
		Me._cmdUtenteUscita_1.Location = New System.Drawing.Point(305, 118)
		Me._cmdUtenteUscita_1.Name = "_cmdUtenteUscita_1"
		Me._cmdUtenteUscita_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cmdUtenteUscita_1.Size = New System.Drawing.Size(36, 21)
		Me._cmdUtenteUscita_1.TabIndex = 472
		Me._cmdUtenteUscita_1.Text = "◄"
		Me._cmdUtenteUscita_1.UseVisualStyleBackColor = False
		Me._cmdUtenteUscita_0.BackColor = System.Drawing.SystemColors.Control
		Me._cmdUtenteUscita_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._cmdUtenteUscita_0.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._cmdUtenteUscita_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdUtenteUscita.SetIndex(Me._cmdUtenteUscita_0, CType(0, Short))
		Me._cmdUtenteUscita_0.Location = New System.Drawing.Point(305, 85)
		Me._cmdUtenteUscita_0.Name = "_cmdUtenteUscita_0"
		Me._cmdUtenteUscita_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cmdUtenteUscita_0.Size = New System.Drawing.Size(36, 21)
		Me._cmdUtenteUscita_0.TabIndex = 471
		Me._cmdUtenteUscita_0.Text = "►"
		Me._cmdUtenteUscita_0.UseVisualStyleBackColor = False
		Me._cmdled_0.BackColor = System.Drawing.SystemColors.Control
		Me._cmdled_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._cmdled_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._cmdled_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdled.SetIndex(Me._cmdled_0, CType(0, Short))
		Me._cmdled_0.Location = New System.Drawing.Point(96, 10)
		Me._cmdled_0.Name = "_cmdled_0"
		Me._cmdled_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cmdled_0.Size = New System.Drawing.Size(73, 23)
		Me._cmdled_0.TabIndex = 552
		Me._cmdled_0.TabStop = False
		Me._cmdled_0.Text = "LED 1"
		Me._cmdled_0.UseVisualStyleBackColor = False
		Me._cmdled_1.BackColor = System.Drawing.SystemColors.Control
		Me._cmdled_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._cmdled_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._cmdled_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdled.SetIndex(Me._cmdled_1, CType(1, Short))
		Me._cmdled_1.Location = New System.Drawing.Point(175, 10)
		Me._cmdled_1.Name = "_cmdled_1"
		Me._cmdled_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cmdled_1.Size = New System.Drawing.Size(73, 23)
		Me._cmdled_1.TabIndex = 551
		Me._cmdled_1.TabStop = False
		Me._cmdled_1.Text = "LED 2"
		Me._cmdled_1.UseVisualStyleBackColor = False
		Me._cmdled_4.BackColor = System.Drawing.SystemColors.Control
		Me._cmdled_4.Cursor = System.Windows.Forms.Cursors.Default
		Me._cmdled_4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._cmdled_4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdled.SetIndex(Me._cmdled_4, CType(4, Short))
		Me._cmdled_4.Location = New System.Drawing.Point(21, 10)
		Me._cmdled_4.Name = "_cmdled_4"
		Me._cmdled_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cmdled_4.Size = New System.Drawing.Size(69, 23)
		Me._cmdled_4.TabIndex = 550
		Me._cmdled_4.Tag = "1072"
		Me._cmdled_4.Text = "Tastiera*"
		Me._cmdled_4.UseVisualStyleBackColor = False
		Me._cmdled_3.BackColor = System.Drawing.SystemColors.Control
		Me._cmdled_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._cmdled_3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._cmdled_3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdled.SetIndex(Me._cmdled_3, CType(3, Short))
		Me._cmdled_3.Location = New System.Drawing.Point(327, 10)
		Me._cmdled_3.Name = "_cmdled_3"
		Me._cmdled_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cmdled_3.Size = New System.Drawing.Size(71, 23)
		Me._cmdled_3.TabIndex = 549
		Me._cmdled_3.TabStop = False
		Me._cmdled_3.Text = "LED 4"
		Me._cmdled_3.UseVisualStyleBackColor = False
		Me._cmdled_2.BackColor = System.Drawing.SystemColors.Control
		Me._cmdled_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._cmdled_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._cmdled_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdled.SetIndex(Me._cmdled_2, CType(2, Short))
		Me._cmdled_2.Location = New System.Drawing.Point(254, 10)
		Me._cmdled_2.Name = "_cmdled_2"
		Me._cmdled_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cmdled_2.Size = New System.Drawing.Size(68, 23)
		Me._cmdled_2.TabIndex = 548
		Me._cmdled_2.TabStop = False
		Me._cmdled_2.Text = "LED 3"
		Me._cmdled_2.UseVisualStyleBackColor = False
		Me._frAUtente_2.BackColor = System.Drawing.SystemColors.Control
		Me._frAUtente_2.Controls.Add(Me.DownUtentePartizioneNew)
		Me._frAUtente_2.Controls.Add(Me.UpUtentePartizioneNew)
		Me._frAUtente_2.Controls.Add(Me._lstUtentePartizioni_2)
		Me._frAUtente_2.Controls.Add(Me._cmdUtentePartizioni_3)
		Me._frAUtente_2.Controls.Add(Me._lstUtentePartizioni_0)
		Me._frAUtente_2.Controls.Add(Me._lstUtentePartizioni_1)
		Me._frAUtente_2.Controls.Add(Me._cmdUtentePartizioni_0)
		Me._frAUtente_2.Controls.Add(Me._cmdUtentePartizioni_1)
		Me._frAUtente_2.Controls.Add(Me._cmdUtentePartizioni_2)
		Me._frAUtente_2.Controls.Add(Me._UpDownUtentePartizioni_0)
		Me._frAUtente_2.Controls.Add(Me._UpDownUtentePartizioni_1)
		Me._frAUtente_2.Controls.Add(Me._lblUtenti_10)
		Me._frAUtente_2.Controls.Add(Me._lblUtenti_4)
		Me._frAUtente_2.Controls.Add(Me._lblUtenti_5)
		Me._frAUtente_2.Dock = System.Windows.Forms.DockStyle.Fill
		Me._frAUtente_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._frAUtente_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.frAUtente.SetIndex(Me._frAUtente_2, CType(2, Short))
		Me._frAUtente_2.Location = New System.Drawing.Point(3, 3)
		Me._frAUtente_2.Name = "_frAUtente_2"
		Me._frAUtente_2.Padding = New System.Windows.Forms.Padding(0)
		Me._frAUtente_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._frAUtente_2.Size = New System.Drawing.Size(659, 300)
		Me._frAUtente_2.TabIndex = 455
		Me._frAUtente_2.TabStop = False
		Me._frAUtente_2.Tag = "1269"
		Me._frAUtente_2.Text = "Frame2"
		Me.DownUtentePartizioneNew.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.DownUtentePartizioneNew.Location = New System.Drawing.Point(311, 158)
		Me.DownUtentePartizioneNew.Margin = New System.Windows.Forms.Padding(0)
		Me.DownUtentePartizioneNew.Name = "DownUtentePartizioneNew"
		Me.DownUtentePartizioneNew.Size = New System.Drawing.Size(22, 21)
		Me.DownUtentePartizioneNew.TabIndex = 479
		Me.DownUtentePartizioneNew.Text = "▼"
		Me.DownUtentePartizioneNew.UseVisualStyleBackColor = True
		Me.UpUtentePartizioneNew.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.UpUtentePartizioneNew.Location = New System.Drawing.Point(311, 136)
		Me.UpUtentePartizioneNew.Margin = New System.Windows.Forms.Padding(0)
		Me.UpUtentePartizioneNew.Name = "UpUtentePartizioneNew"
		Me.UpUtentePartizioneNew.Size = New System.Drawing.Size(22, 21)
		Me.UpUtentePartizioneNew.TabIndex = 478
		Me.UpUtentePartizioneNew.Text = "▲"
		Me.UpUtentePartizioneNew.UseVisualStyleBackColor = True
		Me._lstUtentePartizioni_2.BackColor = System.Drawing.SystemColors.Window
		Me._lstUtentePartizioni_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._lstUtentePartizioni_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lstUtentePartizioni_2.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lstUtentePartizioni.SetIndex(Me._lstUtentePartizioni_2, CType(2, Short))
		Me._lstUtentePartizioni_2.ItemHeight = 16
		Me._lstUtentePartizioni_2.Location = New System.Drawing.Point(346, 166)
		Me._lstUtentePartizioni_2.Name = "_lstUtentePartizioni_2"
		Me._lstUtentePartizioni_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lstUtentePartizioni_2.Size = New System.Drawing.Size(257, 100)
		Me._lstUtentePartizioni_2.TabIndex = 465
		Me._lstUtentePartizioni_0.BackColor = System.Drawing.SystemColors.Window
		Me._lstUtentePartizioni_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._lstUtentePartizioni_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lstUtentePartizioni_0.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lstUtentePartizioni.SetIndex(Me._lstUtentePartizioni_0, CType(0, Short))
		Me._lstUtentePartizioni_0.ItemHeight = 16
		Me._lstUtentePartizioni_0.Location = New System.Drawing.Point(43, 40)
		Me._lstUtentePartizioni_0.Name = "_lstUtentePartizioni_0"
		Me._lstUtentePartizioni_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lstUtentePartizioni_0.Size = New System.Drawing.Size(257, 228)
		Me._lstUtentePartizioni_0.TabIndex = 461
		Me._lstUtentePartizioni_1.BackColor = System.Drawing.SystemColors.Window
		Me._lstUtentePartizioni_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._lstUtentePartizioni_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lstUtentePartizioni_1.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lstUtentePartizioni.SetIndex(Me._lstUtentePartizioni_1, CType(1, Short))
		Me._lstUtentePartizioni_1.ItemHeight = 16
		Me._lstUtentePartizioni_1.Location = New System.Drawing.Point(346, 39)
		Me._lstUtentePartizioni_1.Name = "_lstUtentePartizioni_1"
		Me._lstUtentePartizioni_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lstUtentePartizioni_1.Size = New System.Drawing.Size(257, 100)
		Me._lstUtentePartizioni_1.TabIndex = 460
		Me._UpDownUtentePartizioni_0.Location = New System.Drawing.Point(610, 72)
		Me._UpDownUtentePartizioni_0.Margin = New System.Windows.Forms.Padding(4)
		Me._UpDownUtentePartizioni_0.Maximum = 100
		Me._UpDownUtentePartizioni_0.Minimum = 0
		Me._UpDownUtentePartizioni_0.Name = "_UpDownUtentePartizioni_0"
		Me._UpDownUtentePartizioni_0.Size = New System.Drawing.Size(21, 41)
		Me._UpDownUtentePartizioni_0.TabIndex = 457
		Me._UpDownUtentePartizioni_0.Value = 0
		Me._UpDownUtentePartizioni_1.Location = New System.Drawing.Point(610, 201)
		Me._UpDownUtentePartizioni_1.Margin = New System.Windows.Forms.Padding(4)
		Me._UpDownUtentePartizioni_1.Maximum = 100
		Me._UpDownUtentePartizioni_1.Minimum = 0
		Me._UpDownUtentePartizioni_1.Name = "_UpDownUtentePartizioni_1"
		Me._UpDownUtentePartizioni_1.Size = New System.Drawing.Size(21, 37)
		Me._UpDownUtentePartizioni_1.TabIndex = 466
		Me._UpDownUtentePartizioni_1.Value = 0
		Me._lblUtenti_10.AutoSize = True
		Me._lblUtenti_10.BackColor = System.Drawing.SystemColors.Control
		Me._lblUtenti_10.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblUtenti_10.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblUtenti_10.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblUtenti.SetIndex(Me._lblUtenti_10, CType(10, Short))
		Me._lblUtenti_10.Location = New System.Drawing.Point(343, 146)
		Me._lblUtenti_10.Name = "_lblUtenti_10"
		Me._lblUtenti_10.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblUtenti_10.Size = New System.Drawing.Size(136, 16)
		Me._lblUtenti_10.TabIndex = 467
		Me._lblUtenti_10.Tag = "1857"
		Me._lblUtenti_10.Text = "Partizioni dell'area **"
		Me._lblUtenti_4.AutoSize = True
		Me._lblUtenti_4.BackColor = System.Drawing.SystemColors.Control
		Me._lblUtenti_4.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblUtenti_4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblUtenti_4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblUtenti.SetIndex(Me._lblUtenti_4, CType(4, Short))
		Me._lblUtenti_4.Location = New System.Drawing.Point(43, 20)
		Me._lblUtenti_4.Name = "_lblUtenti_4"
		Me._lblUtenti_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblUtenti_4.Size = New System.Drawing.Size(136, 16)
		Me._lblUtenti_4.TabIndex = 463
		Me._lblUtenti_4.Tag = "1337"
		Me._lblUtenti_4.Text = "Partizioni dell'area **"
		Me._lblUtenti_5.AutoSize = True
		Me._lblUtenti_5.BackColor = System.Drawing.SystemColors.Control
		Me._lblUtenti_5.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblUtenti_5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblUtenti_5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblUtenti.SetIndex(Me._lblUtenti_5, CType(5, Short))
		Me._lblUtenti_5.Location = New System.Drawing.Point(343, 20)
		Me._lblUtenti_5.Name = "_lblUtenti_5"
		Me._lblUtenti_5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblUtenti_5.Size = New System.Drawing.Size(136, 16)
		Me._lblUtenti_5.TabIndex = 462
		Me._lblUtenti_5.Tag = "1338"
		Me._lblUtenti_5.Text = "Partizioni dell'area **"
		Me._frAUtente_1.BackColor = System.Drawing.SystemColors.Control
		Me.frAUtente.SetIndex(Me._frAUtente_1, CType(1, Short))
		Me._frAUtente_1.Location = New System.Drawing.Point(0, 0)
		Me._frAUtente_1.Name = "_frAUtente_1"
		Me._frAUtente_1.Size = New System.Drawing.Size(200, 100)
		Me._frAUtente_1.TabIndex = 0
		Me._frAUtente_1.TabStop = False
		Me._frAUtente_0.BackColor = System.Drawing.SystemColors.Control
		Me._frAUtente_0.Controls.Add(Me.TableLayoutPanelUtente)
		Me._frAUtente_0.Controls.Add(Me._chkoptUtente_13)
		Me._frAUtente_0.Controls.Add(Me._chkoptUtente_12)
		Me._frAUtente_0.Controls.Add(Me._chkoptUtente_11)
		Me._frAUtente_0.Controls.Add(Me._chkoptUtente_6)
		Me._frAUtente_0.Controls.Add(Me._chkUtentiAbiSet_7)
		Me._frAUtente_0.Controls.Add(Me._chkUtentiAbiSet_6)
		Me._frAUtente_0.Controls.Add(Me._chkUtentiAbiSet_5)
		Me._frAUtente_0.Controls.Add(Me._chkUtentiAbiSet_4)
		Me._frAUtente_0.Controls.Add(Me._chkUtentiAbiSet_3)
		Me._frAUtente_0.Controls.Add(Me._chkUtentiAbiSet_2)
		Me._frAUtente_0.Controls.Add(Me._chkUtentiAbiSet_1)
		Me._frAUtente_0.Controls.Add(Me._chkUtentiAbiSet_0)
		Me._frAUtente_0.Controls.Add(Me._dtpValidita_0)
		Me._frAUtente_0.Controls.Add(Me._chkoptUtente_2)
		Me._frAUtente_0.Controls.Add(Me._chkoptUtente_1)
		Me._frAUtente_0.Controls.Add(Me._fraAttUser_1)
		Me._frAUtente_0.Controls.Add(Me._fraAttUser_0)
		Me._frAUtente_0.Controls.Add(Me._dtpValidita_1)
		Me._frAUtente_0.Controls.Add(Me._dtpValidita_2)
		Me._frAUtente_0.Controls.Add(Me._dtpValidita_3)
		Me._frAUtente_0.Controls.Add(Me.lblUtentiAbiSet)
		Me._frAUtente_0.Controls.Add(Me._lblUtenti_13)
		Me._frAUtente_0.Controls.Add(Me._lblUtenti_9)
		Me._frAUtente_0.Controls.Add(Me._lblUtenti_8)
		Me._frAUtente_0.Controls.Add(Me._lblUtenti_7)
		Me._frAUtente_0.Dock = System.Windows.Forms.DockStyle.Fill
		Me._frAUtente_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._frAUtente_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.frAUtente.SetIndex(Me._frAUtente_0, CType(0, Short))
		Me._frAUtente_0.Location = New System.Drawing.Point(3, 3)
		Me._frAUtente_0.Name = "_frAUtente_0"
		Me._frAUtente_0.Padding = New System.Windows.Forms.Padding(0)
		Me._frAUtente_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._frAUtente_0.Size = New System.Drawing.Size(659, 300)
		Me._frAUtente_0.TabIndex = 432
		Me._frAUtente_0.TabStop = False
		Me._frAUtente_0.Tag = "1849"
		Me._frAUtente_0.Text = "Frame1"
		Me.TableLayoutPanelUtente.ColumnCount = 4
		Me.TableLayoutPanelUtente.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 45.7971!))
		Me.TableLayoutPanelUtente.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 9.565217!))
		Me.TableLayoutPanelUtente.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 32.46377!))
		Me.TableLayoutPanelUtente.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 11.88406!))
		Me.TableLayoutPanelUtente.Controls.Add(Me._lblUtenti_6, 0, 0)
		Me.TableLayoutPanelUtente.Controls.Add(Me._txtUtenti_6, 1, 0)
		Me.TableLayoutPanelUtente.Controls.Add(Me._txtUtenti_7, 3, 0)
		Me.TableLayoutPanelUtente.Controls.Add(Me.chkUtenteAbilitato, 0, 1)
	End Sub
#End Region 
End Class
