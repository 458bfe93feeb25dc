Partial Class frmDocument
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart10()
		Me._lblcanale_9.Size = New System.Drawing.Size(134, 18)
		Me._lblcanale_9.TabIndex = 517
		Me._lblcanale_9.Tag = "1411"
		Me._lblcanale_9.Text = "Label1"
		Me._lblcanale_9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		Me._txtCanale_9.AcceptsReturn = True
		Me._txtCanale_9.BackColor = System.Drawing.SystemColors.Window
		Me._txtCanale_9.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtCanale_9.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtCanale_9.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtCanale.SetIndex(_txtCanale_9, CType(9, Short))
		Me._txtCanale_9.Location = New System.Drawing.Point(150, 13)
		Me._txtCanale_9.MaxLength = 1
		Me._txtCanale_9.Name = "_txtCanale_9"
		Me._txtCanale_9.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtCanale_9.Size = New System.Drawing.Size(54, 23)
		Me._txtCanale_9.TabIndex = 518
		Me._txtCanale_9.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.Frame2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left, System.Windows.Forms.AnchorStyles)
		Me.Frame2.BackColor = System.Drawing.SystemColors.Control
		Me.Frame2.Controls.Add(Me._tabNumeri0)
		Me.Frame2.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame2.Location = New System.Drawing.Point(442, 70)
		Me.Frame2.Name = "Frame2"
		Me.Frame2.Padding = New System.Windows.Forms.Padding(0)
		Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame2.Size = New System.Drawing.Size(221, 284)
		Me.Frame2.TabIndex = 601
		Me.Frame2.TabStop = False
		Me.Frame2.Tag = "1775"
		Me.Frame2.Text = "Frame2"
		Me._tabNumeri0.AllowUserToAddRows = False
		Me._tabNumeri0.AllowUserToDeleteRows = False
		Me._tabNumeri0.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
		Me._tabNumeri0.Location = New System.Drawing.Point(3, 16)
		Me._tabNumeri0.Name = "_tabNumeri0"
		Me._tabNumeri0.ReadOnly = True
		Me._tabNumeri0.RowHeadersWidth = 51
		Me._tabNumeri0.Size = New System.Drawing.Size(216, 261)
		Me._tabNumeri0.TabIndex = 0
		Me.fraCodRapporto.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left, System.Windows.Forms.AnchorStyles)
		Me.fraCodRapporto.BackColor = System.Drawing.SystemColors.Control
		Me.fraCodRapporto.Controls.Add(Me._txtCR_8)
		Me.fraCodRapporto.Controls.Add(Me._txtCR_7)
		Me.fraCodRapporto.Controls.Add(Me._txtCR_6)
		Me.fraCodRapporto.Controls.Add(Me._txtCR_5)
		Me.fraCodRapporto.Controls.Add(Me._txtCR_4)
		Me.fraCodRapporto.Controls.Add(Me._txtCR_3)
		Me.fraCodRapporto.Controls.Add(Me._txtCR_2)
		Me.fraCodRapporto.Controls.Add(Me._txtCR_1)
		Me.fraCodRapporto.Controls.Add(Me._txtCR_0)
		Me.fraCodRapporto.Controls.Add(Me._lblCR_8)
		Me.fraCodRapporto.Controls.Add(Me._lblCR_7)
		Me.fraCodRapporto.Controls.Add(Me._lblCR_6)
		Me.fraCodRapporto.Controls.Add(Me._lblCR_5)
		Me.fraCodRapporto.Controls.Add(Me._lblCR_4)
		Me.fraCodRapporto.Controls.Add(Me._lblCR_3)
		Me.fraCodRapporto.Controls.Add(Me._lblCR_2)
		Me.fraCodRapporto.Controls.Add(Me._lblCR_1)
		Me.fraCodRapporto.Controls.Add(Me._lblCR_0)
		Me.fraCodRapporto.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.fraCodRapporto.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraCodRapporto.Location = New System.Drawing.Point(6, 69)
		Me.fraCodRapporto.Name = "fraCodRapporto"
		Me.fraCodRapporto.Padding = New System.Windows.Forms.Padding(0)
		Me.fraCodRapporto.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraCodRapporto.Size = New System.Drawing.Size(211, 285)
		Me.fraCodRapporto.TabIndex = 497
		Me.fraCodRapporto.TabStop = False
		Me.fraCodRapporto.Tag = "1408"
		Me.fraCodRapporto.Text = "Frame1"
		Me._txtCR_8.AcceptsReturn = True
		Me._txtCR_8.BackColor = System.Drawing.SystemColors.Window
		Me._txtCR_8.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtCR_8.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtCR_8.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtCR.SetIndex(_txtCR_8, CType(8, Short))
		Me._txtCR_8.Location = New System.Drawing.Point(143, 257)
		Me._txtCR_8.MaxLength = 3
		Me._txtCR_8.Name = "_txtCR_8"
		Me._txtCR_8.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtCR_8.Size = New System.Drawing.Size(54, 23)
		Me._txtCR_8.TabIndex = 515
		Me._txtCR_8.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me._txtCR_7.AcceptsReturn = True
		Me._txtCR_7.BackColor = System.Drawing.SystemColors.Window
		Me._txtCR_7.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtCR_7.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtCR_7.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtCR.SetIndex(_txtCR_7, CType(7, Short))
		Me._txtCR_7.Location = New System.Drawing.Point(143, 227)
		Me._txtCR_7.MaxLength = 3
		Me._txtCR_7.Name = "_txtCR_7"
		Me._txtCR_7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtCR_7.Size = New System.Drawing.Size(54, 23)
		Me._txtCR_7.TabIndex = 514
		Me._txtCR_7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me._txtCR_6.AcceptsReturn = True
		Me._txtCR_6.BackColor = System.Drawing.SystemColors.Window
		Me._txtCR_6.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtCR_6.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtCR_6.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtCR.SetIndex(_txtCR_6, CType(6, Short))
		Me._txtCR_6.Location = New System.Drawing.Point(143, 197)
		Me._txtCR_6.MaxLength = 3
		Me._txtCR_6.Name = "_txtCR_6"
		Me._txtCR_6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtCR_6.Size = New System.Drawing.Size(54, 23)
		Me._txtCR_6.TabIndex = 513
		Me._txtCR_6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me._txtCR_5.AcceptsReturn = True
		Me._txtCR_5.BackColor = System.Drawing.SystemColors.Window
		Me._txtCR_5.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtCR_5.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtCR_5.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtCR.SetIndex(_txtCR_5, CType(5, Short))
		Me._txtCR_5.Location = New System.Drawing.Point(143, 167)
		Me._txtCR_5.MaxLength = 3
		Me._txtCR_5.Name = "_txtCR_5"
		Me._txtCR_5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtCR_5.Size = New System.Drawing.Size(54, 23)
		Me._txtCR_5.TabIndex = 512
		Me._txtCR_5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me._txtCR_4.AcceptsReturn = True
		Me._txtCR_4.BackColor = System.Drawing.SystemColors.Window
		Me._txtCR_4.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtCR_4.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtCR_4.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtCR.SetIndex(_txtCR_4, CType(4, Short))
		Me._txtCR_4.Location = New System.Drawing.Point(143, 137)
		Me._txtCR_4.MaxLength = 3
		Me._txtCR_4.Name = "_txtCR_4"
		Me._txtCR_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtCR_4.Size = New System.Drawing.Size(54, 23)
		Me._txtCR_4.TabIndex = 511
		Me._txtCR_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me._txtCR_3.AcceptsReturn = True
		Me._txtCR_3.BackColor = System.Drawing.SystemColors.Window
		Me._txtCR_3.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtCR_3.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtCR_3.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtCR.SetIndex(_txtCR_3, CType(3, Short))
		Me._txtCR_3.Location = New System.Drawing.Point(143, 107)
		Me._txtCR_3.MaxLength = 3
		Me._txtCR_3.Name = "_txtCR_3"
		Me._txtCR_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtCR_3.Size = New System.Drawing.Size(54, 23)
		Me._txtCR_3.TabIndex = 510
		Me._txtCR_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me._txtCR_2.AcceptsReturn = True
		Me._txtCR_2.BackColor = System.Drawing.SystemColors.Window
		Me._txtCR_2.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtCR_2.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtCR_2.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtCR.SetIndex(_txtCR_2, CType(2, Short))
		Me._txtCR_2.Location = New System.Drawing.Point(143, 77)
		Me._txtCR_2.MaxLength = 3
		Me._txtCR_2.Name = "_txtCR_2"
		Me._txtCR_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtCR_2.Size = New System.Drawing.Size(54, 23)
		Me._txtCR_2.TabIndex = 509
		Me._txtCR_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me._txtCR_1.AcceptsReturn = True
		Me._txtCR_1.BackColor = System.Drawing.SystemColors.Window
		Me._txtCR_1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtCR_1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtCR_1.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtCR.SetIndex(_txtCR_1, CType(1, Short))
		Me._txtCR_1.Location = New System.Drawing.Point(143, 50)
		Me._txtCR_1.MaxLength = 3
		Me._txtCR_1.Name = "_txtCR_1"
		Me._txtCR_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtCR_1.Size = New System.Drawing.Size(54, 23)
		Me._txtCR_1.TabIndex = 508
		Me._txtCR_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me._txtCR_0.AcceptsReturn = True
		Me._txtCR_0.BackColor = System.Drawing.SystemColors.Window
		Me._txtCR_0.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtCR_0.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtCR_0.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtCR.SetIndex(_txtCR_0, CType(0, Short))
		Me._txtCR_0.Location = New System.Drawing.Point(143, 17)
		Me._txtCR_0.MaxLength = 3
		Me._txtCR_0.Name = "_txtCR_0"
		Me._txtCR_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtCR_0.Size = New System.Drawing.Size(54, 23)
		Me._txtCR_0.TabIndex = 507
		Me._txtCR_0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me._lblCR_8.AutoSize = True
		Me._lblCR_8.BackColor = System.Drawing.SystemColors.Control
		Me._lblCR_8.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblCR_8.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblCR_8.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblCR.SetIndex(_lblCR_8, CType(8, Short))
		Me._lblCR_8.Location = New System.Drawing.Point(7, 260)
		Me._lblCR_8.Name = "_lblCR_8"
		Me._lblCR_8.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblCR_8.Size = New System.Drawing.Size(55, 16)
		Me._lblCR_8.TabIndex = 506
		Me._lblCR_8.Tag = "1535"
		Me._lblCR_8.Text = "CR 09 :"
		Me._lblCR_7.AutoSize = True
		Me._lblCR_7.BackColor = System.Drawing.SystemColors.Control
		Me._lblCR_7.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblCR_7.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblCR_7.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblCR.SetIndex(_lblCR_7, CType(7, Short))
		Me._lblCR_7.Location = New System.Drawing.Point(7, 230)
		Me._lblCR_7.Name = "_lblCR_7"
		Me._lblCR_7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblCR_7.Size = New System.Drawing.Size(55, 16)
		Me._lblCR_7.TabIndex = 505
		Me._lblCR_7.Tag = "1534"
		Me._lblCR_7.Text = "CR 08 :"
		Me._lblCR_6.AutoSize = True
		Me._lblCR_6.BackColor = System.Drawing.SystemColors.Control
		Me._lblCR_6.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblCR_6.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblCR_6.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblCR.SetIndex(_lblCR_6, CType(6, Short))
		Me._lblCR_6.Location = New System.Drawing.Point(7, 200)
		Me._lblCR_6.Name = "_lblCR_6"
		Me._lblCR_6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblCR_6.Size = New System.Drawing.Size(55, 16)
		Me._lblCR_6.TabIndex = 504
		Me._lblCR_6.Tag = "1533"
		Me._lblCR_6.Text = "CR 07 :"
		Me._lblCR_5.AutoSize = True
		Me._lblCR_5.BackColor = System.Drawing.SystemColors.Control
		Me._lblCR_5.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblCR_5.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblCR_5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblCR.SetIndex(_lblCR_5, CType(5, Short))
		Me._lblCR_5.Location = New System.Drawing.Point(7, 170)
		Me._lblCR_5.Name = "_lblCR_5"
		Me._lblCR_5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblCR_5.Size = New System.Drawing.Size(55, 16)
		Me._lblCR_5.TabIndex = 503
		Me._lblCR_5.Tag = "1532"
		Me._lblCR_5.Text = "CR 06 :"
		Me._lblCR_4.AutoSize = True
		Me._lblCR_4.BackColor = System.Drawing.SystemColors.Control
		Me._lblCR_4.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblCR_4.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblCR_4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblCR.SetIndex(_lblCR_4, CType(4, Short))
		Me._lblCR_4.Location = New System.Drawing.Point(7, 140)
		Me._lblCR_4.Name = "_lblCR_4"
		Me._lblCR_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblCR_4.Size = New System.Drawing.Size(55, 16)
		Me._lblCR_4.TabIndex = 502
		Me._lblCR_4.Tag = "1531"
		Me._lblCR_4.Text = "CR 05 :"
		Me._lblCR_3.AutoSize = True
		Me._lblCR_3.BackColor = System.Drawing.SystemColors.Control
		Me._lblCR_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblCR_3.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblCR_3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblCR.SetIndex(_lblCR_3, CType(3, Short))
		Me._lblCR_3.Location = New System.Drawing.Point(7, 110)
		Me._lblCR_3.Name = "_lblCR_3"
		Me._lblCR_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblCR_3.Size = New System.Drawing.Size(55, 16)
		Me._lblCR_3.TabIndex = 501
		Me._lblCR_3.Tag = "1530"
		Me._lblCR_3.Text = "CR 04 :"
		Me._lblCR_2.AutoSize = True
		Me._lblCR_2.BackColor = System.Drawing.SystemColors.Control
		Me._lblCR_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblCR_2.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblCR_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblCR.SetIndex(_lblCR_2, CType(2, Short))
		Me._lblCR_2.Location = New System.Drawing.Point(7, 80)
		Me._lblCR_2.Name = "_lblCR_2"
		Me._lblCR_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblCR_2.Size = New System.Drawing.Size(55, 16)
		Me._lblCR_2.TabIndex = 500
		Me._lblCR_2.Tag = "1529"
		Me._lblCR_2.Text = "CR 03 :"
		Me._lblCR_1.AutoSize = True
		Me._lblCR_1.BackColor = System.Drawing.SystemColors.Control
		Me._lblCR_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblCR_1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblCR_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblCR.SetIndex(_lblCR_1, CType(1, Short))
		Me._lblCR_1.Location = New System.Drawing.Point(7, 50)
		Me._lblCR_1.Name = "_lblCR_1"
		Me._lblCR_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblCR_1.Size = New System.Drawing.Size(55, 16)
		Me._lblCR_1.TabIndex = 499
		Me._lblCR_1.Tag = "1528"
		Me._lblCR_1.Text = "CR 02 :"
		Me._lblCR_0.AutoSize = True
		Me._lblCR_0.BackColor = System.Drawing.SystemColors.Control
		Me._lblCR_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblCR_0.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblCR_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblCR.SetIndex(_lblCR_0, CType(0, Short))
		Me._lblCR_0.Location = New System.Drawing.Point(7, 20)
		Me._lblCR_0.Name = "_lblCR_0"
		Me._lblCR_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblCR_0.Size = New System.Drawing.Size(55, 16)
		Me._lblCR_0.TabIndex = 498
		Me._lblCR_0.Tag = "1527"
		Me._lblCR_0.Text = "CR 01 :"
		Me.dtpOraTest.CustomFormat = "HH:mm"
		Me.dtpOraTest.Format = System.Windows.Forms.DateTimePickerFormat.Custom
		Me.dtpOraTest.Location = New System.Drawing.Point(136, 43)
		Me.dtpOraTest.Name = "dtpOraTest"
		Me.dtpOraTest.ShowUpDown = True
		Me.dtpOraTest.Size = New System.Drawing.Size(112, 23)
		Me.dtpOraTest.TabIndex = 496
		Me.cmbUMInt.BackColor = System.Drawing.SystemColors.Window
		Me.cmbUMInt.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmbUMInt.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cmbUMInt.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmbUMInt.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cmbUMInt.Items.AddRange(New Object(){"Giorni", "Ore"})
		Me.cmbUMInt.Location = New System.Drawing.Point(184, 19)
		Me.cmbUMInt.Name = "cmbUMInt"
		Me.cmbUMInt.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmbUMInt.Size = New System.Drawing.Size(64, 24)
		Me.cmbUMInt.TabIndex = 376
		Me._txtCanale_13.AcceptsReturn = True
		Me._txtCanale_13.BackColor = System.Drawing.SystemColors.Window
		Me._txtCanale_13.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtCanale_13.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtCanale_13.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtCanale.SetIndex(_txtCanale_13, CType(13, Short))
		Me._txtCanale_13.Location = New System.Drawing.Point(619, 42)
		Me._txtCanale_13.MaxLength = 1
		Me._txtCanale_13.Name = "_txtCanale_13"
		Me._txtCanale_13.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtCanale_13.Size = New System.Drawing.Size(42, 23)
		Me._txtCanale_13.TabIndex = 374
		Me._txtCanale_13.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me.cmbFormato.BackColor = System.Drawing.SystemColors.Window
		Me.cmbFormato.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmbFormato.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cmbFormato.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmbFormato.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cmbFormato.Items.AddRange(New Object(){"Fast Format", "Contact ID"})
		Me.cmbFormato.Location = New System.Drawing.Point(371, 19)
		Me.cmbFormato.Name = "cmbFormato"
		Me.cmbFormato.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmbFormato.Size = New System.Drawing.Size(104, 24)
		Me.cmbFormato.TabIndex = 373
		Me.chkOptcanale.BackColor = System.Drawing.SystemColors.Control
		Me.chkOptcanale.CheckAlign = System.Drawing.ContentAlignment.TopRight
		Me.chkOptcanale.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkOptcanale.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkOptcanale.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkOptcanale.Location = New System.Drawing.Point(484, 19)
		Me.chkOptcanale.Name = "chkOptcanale"
		Me.chkOptcanale.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkOptcanale.Size = New System.Drawing.Size(177, 17)
		Me.chkOptcanale.TabIndex = 372
		Me.chkOptcanale.Tag = "1440"
		Me.chkOptcanale.Text = "Check1"
		Me.chkOptcanale.TextAlign = System.Drawing.ContentAlignment.TopLeft
		Me.chkOptcanale.UseVisualStyleBackColor = False
		Me._txtCanale_11.AcceptsReturn = True
		Me._txtCanale_11.BackColor = System.Drawing.SystemColors.Window
		Me._txtCanale_11.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtCanale_11.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtCanale_11.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtCanale.SetIndex(_txtCanale_11, CType(11, Short))
		Me._txtCanale_11.Location = New System.Drawing.Point(371, 44)
		Me._txtCanale_11.MaxLength = 4
		Me._txtCanale_11.Name = "_txtCanale_11"
		Me._txtCanale_11.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtCanale_11.Size = New System.Drawing.Size(104, 23)
		Me._txtCanale_11.TabIndex = 371
		Me._txtCanale_11.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me._txtCanale_7.AcceptsReturn = True
		Me._txtCanale_7.BackColor = System.Drawing.SystemColors.Window
		Me._txtCanale_7.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtCanale_7.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtCanale_7.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtCanale.SetIndex(_txtCanale_7, CType(7, Short))
		Me._txtCanale_7.Location = New System.Drawing.Point(136, 19)
		Me._txtCanale_7.MaxLength = 3
		Me._txtCanale_7.Name = "_txtCanale_7"
		Me._txtCanale_7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtCanale_7.Size = New System.Drawing.Size(42, 23)
		Me._txtCanale_7.TabIndex = 366
		Me._lblcanale_13.BackColor = System.Drawing.SystemColors.Control
		Me._lblcanale_13.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblcanale_13.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblcanale_13.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblcanale.SetIndex(_lblcanale_13, CType(13, Short))
		Me._lblcanale_13.Location = New System.Drawing.Point(481, 45)
		Me._lblcanale_13.Name = "_lblcanale_13"
		Me._lblcanale_13.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblcanale_13.Size = New System.Drawing.Size(132, 20)
		Me._lblcanale_13.TabIndex = 375
		Me._lblcanale_13.Tag = "1392"
		Me._lblcanale_13.Text = "Label1"
		Me._lblcanale_12.BackColor = System.Drawing.SystemColors.Control
		Me._lblcanale_12.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblcanale_12.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblcanale_12.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblcanale.SetIndex(_lblcanale_12, CType(12, Short))
		Me._lblcanale_12.Location = New System.Drawing.Point(266, 22)
		Me._lblcanale_12.Name = "_lblcanale_12"
		Me._lblcanale_12.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblcanale_12.Size = New System.Drawing.Size(131, 17)
		Me._lblcanale_12.TabIndex = 370
		Me._lblcanale_12.Tag = "1391"
		Me._lblcanale_12.Text = "Protocollo :*"
		Me._lblcanale_11.BackColor = System.Drawing.SystemColors.Control
		Me._lblcanale_11.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblcanale_11.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblcanale_11.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblcanale.SetIndex(_lblcanale_11, CType(11, Short))
		Me._lblcanale_11.Location = New System.Drawing.Point(266, 47)
		Me._lblcanale_11.Name = "_lblcanale_11"
		Me._lblcanale_11.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblcanale_11.Size = New System.Drawing.Size(131, 19)
		Me._lblcanale_11.TabIndex = 369
		Me._lblcanale_11.Tag = "1409"
		Me._lblcanale_11.Text = "Label1"
		Me._lblcanale_8.BackColor = System.Drawing.SystemColors.Control
		Me._lblcanale_8.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblcanale_8.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblcanale_8.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblcanale.SetIndex(_lblcanale_8, CType(8, Short))
		Me._lblcanale_8.Location = New System.Drawing.Point(7, 45)
		Me._lblcanale_8.Name = "_lblcanale_8"
		Me._lblcanale_8.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblcanale_8.Size = New System.Drawing.Size(123, 21)
		Me._lblcanale_8.TabIndex = 368
		Me._lblcanale_8.Tag = "1406"
		Me._lblcanale_8.Text = "Label1"
		Me._lblcanale_7.BackColor = System.Drawing.SystemColors.Control
		Me._lblcanale_7.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblcanale_7.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblcanale_7.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblcanale.SetIndex(_lblcanale_7, CType(7, Short))
		Me._lblcanale_7.Location = New System.Drawing.Point(7, 20)
		Me._lblcanale_7.Name = "_lblcanale_7"
		Me._lblcanale_7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblcanale_7.Size = New System.Drawing.Size(123, 21)
		Me._lblcanale_7.TabIndex = 367
		Me._lblcanale_7.Tag = "1405"
		Me._lblcanale_7.Text = "Label1"
		Me._fraUscita_10.BackColor = System.Drawing.SystemColors.Control
		Me._fraUscita_10.Controls.Add(Me._txtRitAtt_5)
		Me._fraUscita_10.Controls.Add(Me._txtRitAtt_4)
		Me._fraUscita_10.Controls.Add(Me._txtRitAtt_3)
		Me._fraUscita_10.Controls.Add(Me._lblRitAtt_5)
		Me._fraUscita_10.Controls.Add(Me._lblRitAtt_4)
		Me._fraUscita_10.Controls.Add(Me._lblRitAtt_3)
		Me._fraUscita_10.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._fraUscita_10.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraUscita.SetIndex(_fraUscita_10, CType(10, Short))
		Me._fraUscita_10.Location = New System.Drawing.Point(450, 99)
		Me._fraUscita_10.Name = "_fraUscita_10"
		Me._fraUscita_10.Padding = New System.Windows.Forms.Padding(0)
		Me._fraUscita_10.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._fraUscita_10.Size = New System.Drawing.Size(113, 47)
		Me._fraUscita_10.TabIndex = 568
		Me._fraUscita_10.TabStop = False
		Me._fraUscita_10.Tag = "1173"
		Me._fraUscita_10.Text = "Tempo Att**"
		Me._fraUscita_10.Visible = False
		Me._txtRitAtt_5.AcceptsReturn = True
		Me._txtRitAtt_5.BackColor = System.Drawing.SystemColors.Window
		Me._txtRitAtt_5.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtRitAtt_5.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtRitAtt_5.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtRitAtt.SetIndex(_txtRitAtt_5, CType(5, Short))
		Me._txtRitAtt_5.Location = New System.Drawing.Point(4, 17)
		Me._txtRitAtt_5.MaxLength = 0
		Me._txtRitAtt_5.Name = "_txtRitAtt_5"
		Me._txtRitAtt_5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtRitAtt_5.Size = New System.Drawing.Size(20, 23)
		Me._txtRitAtt_5.TabIndex = 562
		Me._txtRitAtt_5.Text = "0"
		Me._txtRitAtt_5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me._txtRitAtt_4.AcceptsReturn = True
		Me._txtRitAtt_4.BackColor = System.Drawing.SystemColors.Window
		Me._txtRitAtt_4.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtRitAtt_4.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtRitAtt_4.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtRitAtt.SetIndex(_txtRitAtt_4, CType(4, Short))
		Me._txtRitAtt_4.Location = New System.Drawing.Point(39, 17)
		Me._txtRitAtt_4.MaxLength = 0
		Me._txtRitAtt_4.Name = "_txtRitAtt_4"
		Me._txtRitAtt_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtRitAtt_4.Size = New System.Drawing.Size(20, 23)
		Me._txtRitAtt_4.TabIndex = 563
		Me._txtRitAtt_4.Text = "0"
		Me._txtRitAtt_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me._txtRitAtt_3.AcceptsReturn = True
		Me._txtRitAtt_3.BackColor = System.Drawing.SystemColors.Window
		Me._txtRitAtt_3.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtRitAtt_3.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtRitAtt_3.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtRitAtt.SetIndex(_txtRitAtt_3, CType(3, Short))
		Me._txtRitAtt_3.Location = New System.Drawing.Point(76, 17)
		Me._txtRitAtt_3.MaxLength = 0
		Me._txtRitAtt_3.Name = "_txtRitAtt_3"
		Me._txtRitAtt_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtRitAtt_3.Size = New System.Drawing.Size(20, 23)
		Me._txtRitAtt_3.TabIndex = 564
		Me._txtRitAtt_3.Text = "0"
		Me._txtRitAtt_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me._lblRitAtt_5.BackColor = System.Drawing.SystemColors.Control
		Me._lblRitAtt_5.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblRitAtt_5.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblRitAtt_5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblRitAtt.SetIndex(_lblRitAtt_5, CType(5, Short))
		Me._lblRitAtt_5.Location = New System.Drawing.Point(24, 20)
		Me._lblRitAtt_5.Name = "_lblRitAtt_5"
		Me._lblRitAtt_5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblRitAtt_5.Size = New System.Drawing.Size(14, 20)
		Me._lblRitAtt_5.TabIndex = 571
		Me._lblRitAtt_5.Tag = "1985"
		Me._lblRitAtt_5.Text = "h"
		Me._lblRitAtt_4.BackColor = System.Drawing.SystemColors.Control
		Me._lblRitAtt_4.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblRitAtt_4.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblRitAtt_4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblRitAtt.SetIndex(_lblRitAtt_4, CType(4, Short))
		Me._lblRitAtt_4.Location = New System.Drawing.Point(59, 20)
		Me._lblRitAtt_4.Name = "_lblRitAtt_4"
		Me._lblRitAtt_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblRitAtt_4.Size = New System.Drawing.Size(15, 20)
		Me._lblRitAtt_4.TabIndex = 570
		Me._lblRitAtt_4.Tag = "1986"
		Me._lblRitAtt_4.Text = "m"
		Me._lblRitAtt_3.BackColor = System.Drawing.SystemColors.Control
		Me._lblRitAtt_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblRitAtt_3.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblRitAtt_3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblRitAtt.SetIndex(_lblRitAtt_3, CType(3, Short))
		Me._lblRitAtt_3.Location = New System.Drawing.Point(97, 20)
		Me._lblRitAtt_3.Name = "_lblRitAtt_3"
		Me._lblRitAtt_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblRitAtt_3.Size = New System.Drawing.Size(10, 20)
		Me._lblRitAtt_3.TabIndex = 569
		Me._lblRitAtt_3.Tag = "1987"
		Me._lblRitAtt_3.Text = "s"
		Me._fraUscita_9.BackColor = System.Drawing.SystemColors.Control
		Me._fraUscita_9.Controls.Add(Me._txtRitAtt_2)
		Me._fraUscita_9.Controls.Add(Me._txtRitAtt_1)
		Me._fraUscita_9.Controls.Add(Me._txtRitAtt_0)
		Me._fraUscita_9.Controls.Add(Me._lblRitAtt_2)
		Me._fraUscita_9.Controls.Add(Me._lblRitAtt_1)
		Me._fraUscita_9.Controls.Add(Me._lblRitAtt_0)
		Me._fraUscita_9.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._fraUscita_9.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraUscita.SetIndex(_fraUscita_9, CType(9, Short))
		Me._fraUscita_9.Location = New System.Drawing.Point(333, 99)
		Me._fraUscita_9.Name = "_fraUscita_9"
		Me._fraUscita_9.Padding = New System.Windows.Forms.Padding(0)
		Me._fraUscita_9.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._fraUscita_9.Size = New System.Drawing.Size(113, 47)
		Me._fraUscita_9.TabIndex = 558
		Me._fraUscita_9.TabStop = False
		Me._fraUscita_9.Tag = "1172"
		Me._fraUscita_9.Text = "Tempo Att**"
		Me._fraUscita_9.Visible = False
		Me._txtRitAtt_2.AcceptsReturn = True
		Me._txtRitAtt_2.BackColor = System.Drawing.SystemColors.Window
		Me._txtRitAtt_2.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtRitAtt_2.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtRitAtt_2.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtRitAtt.SetIndex(_txtRitAtt_2, CType(2, Short))
		Me._txtRitAtt_2.Location = New System.Drawing.Point(76, 17)
		Me._txtRitAtt_2.MaxLength = 0
		Me._txtRitAtt_2.Name = "_txtRitAtt_2"
		Me._txtRitAtt_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtRitAtt_2.Size = New System.Drawing.Size(20, 23)
		Me._txtRitAtt_2.TabIndex = 561
		Me._txtRitAtt_2.Text = "0"
		Me._txtRitAtt_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me._txtRitAtt_1.AcceptsReturn = True
		Me._txtRitAtt_1.BackColor = System.Drawing.SystemColors.Window
		Me._txtRitAtt_1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtRitAtt_1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtRitAtt_1.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtRitAtt.SetIndex(_txtRitAtt_1, CType(1, Short))
		Me._txtRitAtt_1.Location = New System.Drawing.Point(39, 17)
		Me._txtRitAtt_1.MaxLength = 0
		Me._txtRitAtt_1.Name = "_txtRitAtt_1"
		Me._txtRitAtt_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtRitAtt_1.Size = New System.Drawing.Size(20, 23)
		Me._txtRitAtt_1.TabIndex = 560
		Me._txtRitAtt_1.Text = "0"
		Me._txtRitAtt_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me._txtRitAtt_0.AcceptsReturn = True
		Me._txtRitAtt_0.BackColor = System.Drawing.SystemColors.Window
		Me._txtRitAtt_0.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtRitAtt_0.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtRitAtt_0.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtRitAtt.SetIndex(_txtRitAtt_0, CType(0, Short))
		Me._txtRitAtt_0.Location = New System.Drawing.Point(4, 17)
		Me._txtRitAtt_0.MaxLength = 0
		Me._txtRitAtt_0.Name = "_txtRitAtt_0"
		Me._txtRitAtt_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtRitAtt_0.Size = New System.Drawing.Size(20, 23)
		Me._txtRitAtt_0.TabIndex = 559
		Me._txtRitAtt_0.Text = "0"
		Me._txtRitAtt_0.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me._lblRitAtt_2.BackColor = System.Drawing.SystemColors.Control
		Me._lblRitAtt_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblRitAtt_2.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblRitAtt_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblRitAtt.SetIndex(_lblRitAtt_2, CType(2, Short))
		Me._lblRitAtt_2.Location = New System.Drawing.Point(97, 20)
		Me._lblRitAtt_2.Name = "_lblRitAtt_2"
		Me._lblRitAtt_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblRitAtt_2.Size = New System.Drawing.Size(10, 20)
		Me._lblRitAtt_2.TabIndex = 567
		Me._lblRitAtt_2.Tag = "1987"
		Me._lblRitAtt_2.Text = "s"
		Me._lblRitAtt_1.BackColor = System.Drawing.SystemColors.Control
		Me._lblRitAtt_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblRitAtt_1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblRitAtt_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblRitAtt.SetIndex(_lblRitAtt_1, CType(1, Short))
		Me._lblRitAtt_1.Location = New System.Drawing.Point(59, 20)
		Me._lblRitAtt_1.Name = "_lblRitAtt_1"
		Me._lblRitAtt_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblRitAtt_1.Size = New System.Drawing.Size(15, 20)
		Me._lblRitAtt_1.TabIndex = 566
		Me._lblRitAtt_1.Tag = "1986"
		Me._lblRitAtt_1.Text = "m"
		Me._lblRitAtt_0.BackColor = System.Drawing.SystemColors.Control
		Me._lblRitAtt_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblRitAtt_0.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblRitAtt_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblRitAtt.SetIndex(_lblRitAtt_0, CType(0, Short))
		Me._lblRitAtt_0.Location = New System.Drawing.Point(24, 20)
		Me._lblRitAtt_0.Margin = New System.Windows.Forms.Padding(0)
		Me._lblRitAtt_0.Name = "_lblRitAtt_0"
		Me._lblRitAtt_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblRitAtt_0.Size = New System.Drawing.Size(14, 17)
		Me._lblRitAtt_0.TabIndex = 565
		Me._lblRitAtt_0.Tag = "1985"
		Me._lblRitAtt_0.Text = "h"
		Me._fraUscita_4.BackColor = System.Drawing.SystemColors.Control
		Me._fraUscita_4.Controls.Add(Me._cmbHms_1)
		Me._fraUscita_4.Controls.Add(Me._UpDownUscita_1)
		Me._fraUscita_4.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._fraUscita_4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraUscita.SetIndex(_fraUscita_4, CType(4, Short))
		Me._fraUscita_4.Location = New System.Drawing.Point(333, 177)
		Me._fraUscita_4.Name = "_fraUscita_4"
		Me._fraUscita_4.Padding = New System.Windows.Forms.Padding(0)
		Me._fraUscita_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._fraUscita_4.Size = New System.Drawing.Size(113, 49)
		Me._fraUscita_4.TabIndex = 111
		Me._fraUscita_4.TabStop = False
		Me._fraUscita_4.Tag = "1173"
		Me._fraUscita_4.Text = "Tempo Att**"
		Me._UpDownUscita_1.Font = New System.Drawing.Font("Arial", 9!)
		Me.UpDownUscita.SetIndex(_UpDownUscita_1, 1)
		Me._UpDownUscita_1.Location = New System.Drawing.Point(11, 19)
		Me._UpDownUscita_1.Maximum = New Decimal(New Integer(){255, 0, 0, 0})
		Me._UpDownUscita_1.Name = "_UpDownUscita_1"
		Me._UpDownUscita_1.Size = New System.Drawing.Size(45, 25)
		Me._UpDownUscita_1.TabIndex = 116
		Me._UpDownUscita_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me._fraUscita_3.BackColor = System.Drawing.SystemColors.Control
		Me._fraUscita_3.Controls.Add(Me._cmbHms_0)
		Me._fraUscita_3.Controls.Add(Me._UpDownUscita_0)
		Me._fraUscita_3.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._fraUscita_3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraUscita.SetIndex(_fraUscita_3, CType(3, Short))
		Me._fraUscita_3.Location = New System.Drawing.Point(451, 177)
		Me._fraUscita_3.Name = "_fraUscita_3"
		Me._fraUscita_3.Padding = New System.Windows.Forms.Padding(0)
		Me._fraUscita_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._fraUscita_3.Size = New System.Drawing.Size(112, 49)
		Me._fraUscita_3.TabIndex = 110
		Me._fraUscita_3.TabStop = False
		Me._fraUscita_3.Tag = "1172"
		Me._fraUscita_3.Text = "Tempo Att**"
		Me._UpDownUscita_0.Font = New System.Drawing.Font("Arial", 9!)
		Me.UpDownUscita.SetIndex(_UpDownUscita_0, 0)
		Me._UpDownUscita_0.Location = New System.Drawing.Point(14, 19)
		Me._UpDownUscita_0.Maximum = New Decimal(New Integer(){255, 0, 0, 0})
		Me._UpDownUscita_0.Name = "_UpDownUscita_0"
		Me._UpDownUscita_0.Size = New System.Drawing.Size(44, 25)
		Me._UpDownUscita_0.TabIndex = 113
		Me._UpDownUscita_0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me._fraUscita_2.BackColor = System.Drawing.SystemColors.Control
		Me._fraUscita_2.Controls.Add(Me._optSicurezzaUscita_1)
		Me._fraUscita_2.Controls.Add(Me._optSicurezzaUscita_0)
		Me._fraUscita_2.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._fraUscita_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraUscita.SetIndex(_fraUscita_2, CType(2, Short))
		Me._fraUscita_2.Location = New System.Drawing.Point(193, 99)
		Me._fraUscita_2.Name = "_fraUscita_2"
		Me._fraUscita_2.Padding = New System.Windows.Forms.Padding(0)
		Me._fraUscita_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._fraUscita_2.Size = New System.Drawing.Size(136, 70)
		Me._fraUscita_2.TabIndex = 107
		Me._fraUscita_2.TabStop = False
		Me._fraUscita_2.Tag = "1166"
		Me._fraUscita_2.Text = "Sicurezza"
		Me._optSicurezzaUscita_1.BackColor = System.Drawing.SystemColors.Control
		Me._optSicurezzaUscita_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._optSicurezzaUscita_1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._optSicurezzaUscita_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optSicurezzaUscita.SetIndex(_optSicurezzaUscita_1, CType(1, Short))
		Me._optSicurezzaUscita_1.Location = New System.Drawing.Point(5, 43)
		Me._optSicurezzaUscita_1.Name = "_optSicurezzaUscita_1"
		Me._optSicurezzaUscita_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optSicurezzaUscita_1.Size = New System.Drawing.Size(126, 20)
		Me._optSicurezzaUscita_1.TabIndex = 109
		Me._optSicurezzaUscita_1.TabStop = True
		Me._optSicurezzaUscita_1.Tag = "1170"
		Me._optSicurezzaUscita_1.Text = "Normalmente Attiva "
		Me._optSicurezzaUscita_1.UseVisualStyleBackColor = False
		Me._optSicurezzaUscita_0.BackColor = System.Drawing.SystemColors.Control
		Me._optSicurezzaUscita_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._optSicurezzaUscita_0.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._optSicurezzaUscita_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optSicurezzaUscita.SetIndex(_optSicurezzaUscita_0, CType(0, Short))
		Me._optSicurezzaUscita_0.Location = New System.Drawing.Point(5, 17)
		Me._optSicurezzaUscita_0.Name = "_optSicurezzaUscita_0"
		Me._optSicurezzaUscita_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optSicurezzaUscita_0.Size = New System.Drawing.Size(126, 20)
		Me._optSicurezzaUscita_0.TabIndex = 108
		Me._optSicurezzaUscita_0.TabStop = True
		Me._optSicurezzaUscita_0.Tag = "1171"
		Me._optSicurezzaUscita_0.Text = "Normalmente Inattiva"
		Me._optSicurezzaUscita_0.UseVisualStyleBackColor = False
		Me._fraUscita_1.BackColor = System.Drawing.SystemColors.Control
		Me._fraUscita_1.Controls.Add(Me._optStatoUscita_3)
		Me._fraUscita_1.Controls.Add(Me._optStatoUscita_2)
		Me._fraUscita_1.Controls.Add(Me._optStatoUscita_1)
		Me._fraUscita_1.Controls.Add(Me._optStatoUscita_0)
		Me._fraUscita_1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._fraUscita_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraUscita.SetIndex(_fraUscita_1, CType(1, Short))
		Me._fraUscita_1.Location = New System.Drawing.Point(6, 99)
		Me._fraUscita_1.Name = "_fraUscita_1"
		Me._fraUscita_1.Padding = New System.Windows.Forms.Padding(0)
		Me._fraUscita_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._fraUscita_1.Size = New System.Drawing.Size(184, 70)
		Me._fraUscita_1.TabIndex = 102
		Me._fraUscita_1.TabStop = False
		Me._fraUscita_1.Tag = "1163"
		Me._fraUscita_1.Text = "Stato **"
		Me._optStatoUscita_3.BackColor = System.Drawing.SystemColors.Control
		Me._optStatoUscita_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._optStatoUscita_3.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._optStatoUscita_3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optStatoUscita.SetIndex(_optStatoUscita_3, CType(3, Short))
		Me._optStatoUscita_3.Location = New System.Drawing.Point(81, 43)
		Me._optStatoUscita_3.Name = "_optStatoUscita_3"
		Me._optStatoUscita_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optStatoUscita_3.Size = New System.Drawing.Size(94, 20)
		Me._optStatoUscita_3.TabIndex = 557
		Me._optStatoUscita_3.TabStop = True
		Me._optStatoUscita_3.Tag = "8013"
		Me._optStatoUscita_3.Text = "Memoria ***"
		Me._optStatoUscita_3.UseVisualStyleBackColor = False
		Me._optStatoUscita_3.Visible = False
		Me._optStatoUscita_2.BackColor = System.Drawing.SystemColors.Control
		Me._optStatoUscita_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._optStatoUscita_2.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._optStatoUscita_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optStatoUscita.SetIndex(_optStatoUscita_2, CType(2, Short))
		Me._optStatoUscita_2.Location = New System.Drawing.Point(81, 18)
		Me._optStatoUscita_2.Margin = New System.Windows.Forms.Padding(3, 3, 0, 3)
		Me._optStatoUscita_2.Name = "_optStatoUscita_2"
		Me._optStatoUscita_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optStatoUscita_2.Size = New System.Drawing.Size(99, 20)
		Me._optStatoUscita_2.TabIndex = 556
		Me._optStatoUscita_2.TabStop = True
		Me._optStatoUscita_2.Tag = "8012"
		Me._optStatoUscita_2.Text = "Elettroserratura **"
		Me._optStatoUscita_2.UseVisualStyleBackColor = False
		Me._optStatoUscita_2.Visible = False
		Me._optStatoUscita_1.BackColor = System.Drawing.SystemColors.Control
		Me._optStatoUscita_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._optStatoUscita_1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._optStatoUscita_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optStatoUscita.SetIndex(_optStatoUscita_1, CType(1, Short))
		Me._optStatoUscita_1.Location = New System.Drawing.Point(5, 43)
		Me._optStatoUscita_1.Name = "_optStatoUscita_1"
		Me._optStatoUscita_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optStatoUscita_1.Size = New System.Drawing.Size(67, 20)
		Me._optStatoUscita_1.TabIndex = 104
		Me._optStatoUscita_1.TabStop = True
		Me._optStatoUscita_1.Tag = "1167"
		Me._optStatoUscita_1.Text = "Stabile **"
		Me._optStatoUscita_1.UseVisualStyleBackColor = False
		Me._optStatoUscita_0.BackColor = System.Drawing.SystemColors.Control
		Me._optStatoUscita_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._optStatoUscita_0.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._optStatoUscita_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optStatoUscita.SetIndex(_optStatoUscita_0, CType(0, Short))
		Me._optStatoUscita_0.Location = New System.Drawing.Point(5, 18)
		Me._optStatoUscita_0.Margin = New System.Windows.Forms.Padding(3, 3, 0, 3)
		Me._optStatoUscita_0.Name = "_optStatoUscita_0"
		Me._optStatoUscita_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optStatoUscita_0.Size = New System.Drawing.Size(81, 20)
		Me._optStatoUscita_0.TabIndex = 103
		Me._optStatoUscita_0.TabStop = True
		Me._optStatoUscita_0.Tag = "1168"
		Me._optStatoUscita_0.Text = "Impulsiva **"
		Me._optStatoUscita_0.UseVisualStyleBackColor = False
		Me._fraUscita_0.BackColor = System.Drawing.SystemColors.Control
		Me._fraUscita_0.Controls.Add(Me._lblUscita_3)
		Me._fraUscita_0.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._fraUscita_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraUscita.SetIndex(_fraUscita_0, CType(0, Short))
		Me._fraUscita_0.Location = New System.Drawing.Point(414, 46)
		Me._fraUscita_0.Name = "_fraUscita_0"
		Me._fraUscita_0.Padding = New System.Windows.Forms.Padding(0)
		Me._fraUscita_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._fraUscita_0.Size = New System.Drawing.Size(149, 26)
		Me._fraUscita_0.TabIndex = 100
		Me._fraUscita_0.TabStop = False
		Me._lblUscita_3.BackColor = System.Drawing.SystemColors.Control
		Me._lblUscita_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblUscita_3.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblUscita_3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblUscita.SetIndex(_lblUscita_3, CType(3, Short))
		Me._lblUscita_3.Location = New System.Drawing.Point(5, 9)
		Me._lblUscita_3.Name = "_lblUscita_3"
		Me._lblUscita_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblUscita_3.Size = New System.Drawing.Size(141, 14)
		Me._lblUscita_3.TabIndex = 101
		Me._lblUscita_3.Text = "A collettore aperto **"
		Me._lblUscita_3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me._fraUscita_8.BackColor = System.Drawing.SystemColors.Control
		Me._fraUscita_8.Controls.Add(Me._txtUscita_5)
		Me._fraUscita_8.Controls.Add(Me._cmbHms_3)
		Me._fraUscita_8.Controls.Add(Me._UpDownUscita_3)
		Me._fraUscita_8.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._fraUscita_8.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraUscita.SetIndex(_fraUscita_8, CType(8, Short))
		Me._fraUscita_8.Location = New System.Drawing.Point(459, 172)
		Me._fraUscita_8.Name = "_fraUscita_8"
		Me._fraUscita_8.Padding = New System.Windows.Forms.Padding(0)
		Me._fraUscita_8.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._fraUscita_8.Size = New System.Drawing.Size(134, 65)
		Me._fraUscita_8.TabIndex = 533
		Me._fraUscita_8.TabStop = False
		Me._fraUscita_8.Tag = "1173"
		Me._fraUscita_8.Text = "Tempo Att**"
		Me._fraUscita_8.Visible = False
		Me._txtUscita_5.AcceptsReturn = True
		Me._txtUscita_5.BackColor = System.Drawing.SystemColors.Window
		Me._txtUscita_5.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtUscita_5.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtUscita_5.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtUscita.SetIndex(_txtUscita_5, CType(5, Short))
		Me._txtUscita_5.Location = New System.Drawing.Point(7, 27)
		Me._txtUscita_5.MaxLength = 0
		Me._txtUscita_5.Name = "_txtUscita_5"
		Me._txtUscita_5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtUscita_5.Size = New System.Drawing.Size(51, 23)
		Me._txtUscita_5.TabIndex = 535
		Me._txtUscita_5.Text = "0"
		Me._txtUscita_5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me.UpDownUscita.SetIndex(_UpDownUscita_3, 3)
		Me._UpDownUscita_3.Location = New System.Drawing.Point(60, 27)
		Me._UpDownUscita_3.Maximum = New Decimal(New Integer(){253, 0, 0, 0})
		Me._UpDownUscita_3.Name = "_UpDownUscita_3"
		Me._UpDownUscita_3.Size = New System.Drawing.Size(17, 23)
		Me._UpDownUscita_3.TabIndex = 536
		Me._fralinea_3.BackColor = System.Drawing.SystemColors.Control
		Me._fralinea_3.Controls.Add(Me._UpDownNumMax_1)
		Me._fralinea_3.Controls.Add(Me._UpDownNumMax_2)
		Me._fralinea_3.Controls.Add(Me._lblNumMax_3)
		Me._fralinea_3.Controls.Add(Me._lblNumMax_2)
	End Sub
#End Region 
End Class
