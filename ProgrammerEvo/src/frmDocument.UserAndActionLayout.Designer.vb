Partial Friend Class frmDocument
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart7()
		Me.TableLayoutPanelUtente.Controls.Add(Me._chkoptUtente_4, 2, 2)
		Me.TableLayoutPanelUtente.Controls.Add(Me._chkoptUtente_0, 0, 2)
		Me.TableLayoutPanelUtente.Controls.Add(Me._chkoptUtente_5, 0, 3)
		Me.TableLayoutPanelUtente.Controls.Add(Me._chkoptUtente_3, 2, 3)
		Me.TableLayoutPanelUtente.Controls.Add(Me._lblUtenti_14, 2, 0)
		Me.TableLayoutPanelUtente.Controls.Add(Me._lblUtenti_15, 2, 1)
		Me.TableLayoutPanelUtente.Controls.Add(Me._txtUtenti_8, 3, 1)
		Me.TableLayoutPanelUtente.Location = New System.Drawing.Point(303, 16)
		Me.TableLayoutPanelUtente.Name = "TableLayoutPanelUtente"
		Me.TableLayoutPanelUtente.RowCount = 4
		Me.TableLayoutPanelUtente.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
		Me.TableLayoutPanelUtente.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
		Me.TableLayoutPanelUtente.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
		Me.TableLayoutPanelUtente.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
		Me.TableLayoutPanelUtente.Size = New System.Drawing.Size(345, 112)
		Me.TableLayoutPanelUtente.TabIndex = 433
		Me.lblUtenti.SetIndex(Me._lblUtenti_6, CType(6, Short))
		Me._lblUtenti_6.Location = New System.Drawing.Point(3, 0)
		Me._lblUtenti_6.Name = "_lblUtenti_6"
		Me._lblUtenti_6.Size = New System.Drawing.Size(152, 23)
		Me._lblUtenti_6.TabIndex = 0
		Me._lblUtenti_6.Tag = "1297"
		Me._lblUtenti_6.Text = "Numero Attivazioni Parziali**"
		'
		'_txtUtenti_6
		'
		Me._txtUtenti_6.AcceptsReturn = True
		Me._txtUtenti_6.Anchor = System.Windows.Forms.AnchorStyles.Right
		Me._txtUtenti_6.BackColor = System.Drawing.SystemColors.Window
		Me._txtUtenti_6.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtUtenti_6.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtUtenti_6.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtUtenti.SetIndex(Me._txtUtenti_6, CType(6, Short))
		Me._txtUtenti_6.Location = New System.Drawing.Point(161, 3)
		Me._txtUtenti_6.MaxLength = 1
		Me._txtUtenti_6.Name = "_txtUtenti_6"
		Me._txtUtenti_6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtUtenti_6.Size = New System.Drawing.Size(27, 23)
		Me._txtUtenti_6.TabIndex = 442
		Me._txtUtenti_6.Text = "4"
		Me._txtUtenti_6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'_txtUtenti_7
		'
		Me._txtUtenti_7.AcceptsReturn = True
		Me._txtUtenti_7.Anchor = System.Windows.Forms.AnchorStyles.Right
		Me._txtUtenti_7.BackColor = System.Drawing.SystemColors.Window
		Me._txtUtenti_7.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtUtenti_7.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtUtenti_7.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtUtenti.SetIndex(Me._txtUtenti_7, CType(7, Short))
		Me._txtUtenti_7.Location = New System.Drawing.Point(312, 3)
		Me._txtUtenti_7.MaxLength = 1
		Me._txtUtenti_7.Name = "_txtUtenti_7"
		Me._txtUtenti_7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtUtenti_7.Size = New System.Drawing.Size(30, 23)
		Me._txtUtenti_7.TabIndex = 761
		Me._txtUtenti_7.Text = "4"
		Me._txtUtenti_7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me._txtUtenti_7.Visible = False
		'
		'chkUtenteAbilitato
		'
		Me.chkUtenteAbilitato.BackColor = System.Drawing.SystemColors.Control
		Me.chkUtenteAbilitato.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.TableLayoutPanelUtente.SetColumnSpan(Me.chkUtenteAbilitato, 2)
		Me.chkUtenteAbilitato.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkUtenteAbilitato.Dock = System.Windows.Forms.DockStyle.Fill
		Me.chkUtenteAbilitato.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkUtenteAbilitato.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkUtenteAbilitato.Location = New System.Drawing.Point(3, 31)
		Me.chkUtenteAbilitato.Name = "chkUtenteAbilitato"
		Me.chkUtenteAbilitato.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkUtenteAbilitato.Size = New System.Drawing.Size(185, 22)
		Me.chkUtenteAbilitato.TabIndex = 443
		Me.chkUtenteAbilitato.Tag = "1308"
		Me.chkUtenteAbilitato.Text = "Codice Abilitato **"
		Me.chkUtenteAbilitato.UseVisualStyleBackColor = False
		'
		'_lblUtenti_14
		'
		Me._lblUtenti_14.Anchor = System.Windows.Forms.AnchorStyles.Left
		Me._lblUtenti_14.AutoSize = True
		Me._lblUtenti_14.BackColor = System.Drawing.SystemColors.Control
		Me._lblUtenti_14.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblUtenti_14.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblUtenti_14.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblUtenti.SetIndex(Me._lblUtenti_14, CType(14, Short))
		Me._lblUtenti_14.Location = New System.Drawing.Point(194, 0)
		Me._lblUtenti_14.Name = "_lblUtenti_14"
		Me._lblUtenti_14.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblUtenti_14.Size = New System.Drawing.Size(75, 28)
		Me._lblUtenti_14.TabIndex = 762
		Me._lblUtenti_14.Tag = "5098"
		Me._lblUtenti_14.Text = "Num.Parz. Remoto:*"
		Me._lblUtenti_14.Visible = False
		'
		'_lblUtenti_15
		'
		Me._lblUtenti_15.Anchor = System.Windows.Forms.AnchorStyles.Left
		Me._lblUtenti_15.AutoSize = True
		Me._lblUtenti_15.BackColor = System.Drawing.SystemColors.Control
		Me._lblUtenti_15.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblUtenti_15.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblUtenti_15.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblUtenti.SetIndex(Me._lblUtenti_15, CType(15, Short))
		Me._lblUtenti_15.Location = New System.Drawing.Point(194, 28)
		Me._lblUtenti_15.Name = "_lblUtenti_15"
		Me._lblUtenti_15.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblUtenti_15.Size = New System.Drawing.Size(74, 28)
		Me._lblUtenti_15.TabIndex = 804
		Me._lblUtenti_15.Tag = "5108"
		Me._lblUtenti_15.Text = "Num. Usc. Remoto:*"
		Me._lblUtenti_15.Visible = False
		'
		'_txtUtenti_8
		'
		Me._txtUtenti_8.AcceptsReturn = True
		Me._txtUtenti_8.Anchor = System.Windows.Forms.AnchorStyles.Right
		Me._txtUtenti_8.BackColor = System.Drawing.SystemColors.Window
		Me._txtUtenti_8.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtUtenti_8.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtUtenti_8.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtUtenti.SetIndex(Me._txtUtenti_8, CType(8, Short))
		Me._txtUtenti_8.Location = New System.Drawing.Point(312, 31)
		Me._txtUtenti_8.MaxLength = 2
		Me._txtUtenti_8.Name = "_txtUtenti_8"
		Me._txtUtenti_8.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtUtenti_8.Size = New System.Drawing.Size(30, 23)
		Me._txtUtenti_8.TabIndex = 803
		Me._txtUtenti_8.Text = "4"
		Me._txtUtenti_8.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me._txtUtenti_8.Visible = False
		'
		'_dtpValidita_0
		'
		Me._dtpValidita_0.CustomFormat = "HH:mm"
		Me._dtpValidita_0.Format = System.Windows.Forms.DateTimePickerFormat.Custom
		Me._dtpValidita_0.Location = New System.Drawing.Point(77, 167)
		Me._dtpValidita_0.Name = "_dtpValidita_0"
		Me._dtpValidita_0.ShowUpDown = True
		Me._dtpValidita_0.Size = New System.Drawing.Size(105, 23)
		Me._dtpValidita_0.TabIndex = 450
		Me._dtpValidita_0.Tag = 0
		'
		'_fraAttUser_1
		'
		Me._fraAttUser_1.BackColor = System.Drawing.SystemColors.Control
		Me._fraAttUser_1.Controls.Add(Me._chkoptUtente_10)
		Me._fraAttUser_1.Controls.Add(Me._chkoptUtente_9)
		Me._fraAttUser_1.Controls.Add(Me._optDisattUser_0)
		Me._fraAttUser_1.Controls.Add(Me._optDisattUser_1)
		Me._fraAttUser_1.Controls.Add(Me._optDisattUser_2)
		Me._fraAttUser_1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._fraAttUser_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraAttUser.SetIndex(Me._fraAttUser_1, CType(1, Short))
		Me._fraAttUser_1.Location = New System.Drawing.Point(149, 20)
		Me._fraAttUser_1.Name = "_fraAttUser_1"
		Me._fraAttUser_1.Padding = New System.Windows.Forms.Padding(0)
		Me._fraAttUser_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._fraAttUser_1.Size = New System.Drawing.Size(150, 93)
		Me._fraAttUser_1.TabIndex = 437
		Me._fraAttUser_1.TabStop = False
		Me._fraAttUser_1.Tag = "1299"
		Me._fraAttUser_1.Text = "Frame1"
		'
		'_optDisattUser_0
		'
		Me._optDisattUser_0.BackColor = System.Drawing.SystemColors.Control
		Me._optDisattUser_0.Checked = True
		Me._optDisattUser_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._optDisattUser_0.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._optDisattUser_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optDisattUser.SetIndex(Me._optDisattUser_0, CType(0, Short))
		Me._optDisattUser_0.Location = New System.Drawing.Point(6, 18)
		Me._optDisattUser_0.Name = "_optDisattUser_0"
		Me._optDisattUser_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optDisattUser_0.Size = New System.Drawing.Size(116, 19)
		Me._optDisattUser_0.TabIndex = 440
		Me._optDisattUser_0.TabStop = True
		Me._optDisattUser_0.Tag = "1850"
		Me._optDisattUser_0.Text = "Option1"
		Me._optDisattUser_0.UseVisualStyleBackColor = False
		'
		'_optDisattUser_1
		'
		Me._optDisattUser_1.BackColor = System.Drawing.SystemColors.Control
		Me._optDisattUser_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._optDisattUser_1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._optDisattUser_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optDisattUser.SetIndex(Me._optDisattUser_1, CType(1, Short))
		Me._optDisattUser_1.Location = New System.Drawing.Point(6, 43)
		Me._optDisattUser_1.Name = "_optDisattUser_1"
		Me._optDisattUser_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optDisattUser_1.Size = New System.Drawing.Size(116, 19)
		Me._optDisattUser_1.TabIndex = 439
		Me._optDisattUser_1.TabStop = True
		Me._optDisattUser_1.Tag = "1851"
		Me._optDisattUser_1.Text = "Option1"
		Me._optDisattUser_1.UseVisualStyleBackColor = False
		'
		'_optDisattUser_2
		'
		Me._optDisattUser_2.BackColor = System.Drawing.SystemColors.Control
		Me._optDisattUser_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._optDisattUser_2.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._optDisattUser_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optDisattUser.SetIndex(Me._optDisattUser_2, CType(2, Short))
		Me._optDisattUser_2.Location = New System.Drawing.Point(6, 68)
		Me._optDisattUser_2.Name = "_optDisattUser_2"
		Me._optDisattUser_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optDisattUser_2.Size = New System.Drawing.Size(116, 19)
		Me._optDisattUser_2.TabIndex = 438
		Me._optDisattUser_2.TabStop = True
		Me._optDisattUser_2.Tag = "1852"
		Me._optDisattUser_2.Text = "Option1"
		Me._optDisattUser_2.UseVisualStyleBackColor = False
		'
		'_fraAttUser_0
		'
		Me._fraAttUser_0.BackColor = System.Drawing.SystemColors.Control
		Me._fraAttUser_0.Controls.Add(Me._chkoptUtente_8)
		Me._fraAttUser_0.Controls.Add(Me._chkoptUtente_7)
		Me._fraAttUser_0.Controls.Add(Me._optAttUser_2)
		Me._fraAttUser_0.Controls.Add(Me._optAttUser_1)
		Me._fraAttUser_0.Controls.Add(Me._optAttUser_0)
		Me._fraAttUser_0.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._fraAttUser_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraAttUser.SetIndex(Me._fraAttUser_0, CType(0, Short))
		Me._fraAttUser_0.Location = New System.Drawing.Point(5, 20)
		Me._fraAttUser_0.Name = "_fraAttUser_0"
		Me._fraAttUser_0.Padding = New System.Windows.Forms.Padding(0)
		Me._fraAttUser_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._fraAttUser_0.Size = New System.Drawing.Size(140, 93)
		Me._fraAttUser_0.TabIndex = 433
		Me._fraAttUser_0.TabStop = False
		Me._fraAttUser_0.Tag = "1298"
		Me._fraAttUser_0.Text = "Frame1"
		'
		'_optAttUser_2
		'
		Me._optAttUser_2.BackColor = System.Drawing.SystemColors.Control
		Me._optAttUser_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._optAttUser_2.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._optAttUser_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optAttUser.SetIndex(Me._optAttUser_2, CType(2, Short))
		Me._optAttUser_2.Location = New System.Drawing.Point(6, 68)
		Me._optAttUser_2.Name = "_optAttUser_2"
		Me._optAttUser_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optAttUser_2.Size = New System.Drawing.Size(116, 19)
		Me._optAttUser_2.TabIndex = 436
		Me._optAttUser_2.TabStop = True
		Me._optAttUser_2.Tag = "1852"
		Me._optAttUser_2.Text = "Option1"
		Me._optAttUser_2.UseVisualStyleBackColor = False
		'
		'_optAttUser_1
		'
		Me._optAttUser_1.BackColor = System.Drawing.SystemColors.Control
		Me._optAttUser_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._optAttUser_1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._optAttUser_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optAttUser.SetIndex(Me._optAttUser_1, CType(1, Short))
		Me._optAttUser_1.Location = New System.Drawing.Point(6, 43)
		Me._optAttUser_1.Name = "_optAttUser_1"
		Me._optAttUser_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optAttUser_1.Size = New System.Drawing.Size(116, 19)
		Me._optAttUser_1.TabIndex = 435
		Me._optAttUser_1.TabStop = True
		Me._optAttUser_1.Tag = "1851"
		Me._optAttUser_1.Text = "Option1"
		Me._optAttUser_1.UseVisualStyleBackColor = False
		'
		'_optAttUser_0
		'
		Me._optAttUser_0.BackColor = System.Drawing.SystemColors.Control
		Me._optAttUser_0.Checked = True
		Me._optAttUser_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._optAttUser_0.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._optAttUser_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optAttUser.SetIndex(Me._optAttUser_0, CType(0, Short))
		Me._optAttUser_0.Location = New System.Drawing.Point(6, 18)
		Me._optAttUser_0.Name = "_optAttUser_0"
		Me._optAttUser_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optAttUser_0.Size = New System.Drawing.Size(116, 19)
		Me._optAttUser_0.TabIndex = 434
		Me._optAttUser_0.TabStop = True
		Me._optAttUser_0.Tag = "1850"
		Me._optAttUser_0.Text = "Option1"
		Me._optAttUser_0.UseVisualStyleBackColor = False
		'
		'_dtpValidita_1
		'
		Me._dtpValidita_1.CustomFormat = "HH:mm"
		Me._dtpValidita_1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
		Me._dtpValidita_1.Location = New System.Drawing.Point(77, 207)
		Me._dtpValidita_1.Name = "_dtpValidita_1"
		Me._dtpValidita_1.ShowUpDown = True
		Me._dtpValidita_1.Size = New System.Drawing.Size(105, 23)
		Me._dtpValidita_1.TabIndex = 451
		Me._dtpValidita_1.Tag = 1
		'
		'_dtpValidita_2
		'
		Me._dtpValidita_2.CustomFormat = "dd/MM/yyyy"
		Me._dtpValidita_2.Format = System.Windows.Forms.DateTimePickerFormat.Custom
		Me._dtpValidita_2.Location = New System.Drawing.Point(266, 209)
		Me._dtpValidita_2.Name = "_dtpValidita_2"
		Me._dtpValidita_2.Size = New System.Drawing.Size(165, 23)
		Me._dtpValidita_2.TabIndex = 452
		Me._dtpValidita_2.Tag = 2
		'
		'_dtpValidita_3
		'
		Me._dtpValidita_3.CustomFormat = "dd/MM/yyyy"
		Me._dtpValidita_3.Format = System.Windows.Forms.DateTimePickerFormat.Custom
		Me._dtpValidita_3.Location = New System.Drawing.Point(266, 167)
		Me._dtpValidita_3.Name = "_dtpValidita_3"
		Me._dtpValidita_3.Size = New System.Drawing.Size(165, 23)
		Me._dtpValidita_3.TabIndex = 610
		Me._dtpValidita_3.Tag = 3
		Me._dtpValidita_3.Visible = False
		'
		'lblUtentiAbiSet
		'
		Me.lblUtentiAbiSet.BackColor = System.Drawing.SystemColors.Control
		Me.lblUtentiAbiSet.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblUtentiAbiSet.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblUtentiAbiSet.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblUtentiAbiSet.Location = New System.Drawing.Point(457, 146)
		Me.lblUtentiAbiSet.Name = "lblUtentiAbiSet"
		Me.lblUtentiAbiSet.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblUtentiAbiSet.Size = New System.Drawing.Size(185, 19)
		Me.lblUtentiAbiSet.TabIndex = 612
		Me.lblUtentiAbiSet.Tag = "1783"
		Me.lblUtentiAbiSet.Text = "Abilitazione Settimanale*"
		Me.lblUtentiAbiSet.Visible = False
		'
		'_lblUtenti_13
		'
		Me._lblUtenti_13.BackColor = System.Drawing.SystemColors.Control
		Me._lblUtenti_13.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblUtenti_13.Enabled = False
		Me._lblUtenti_13.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblUtenti_13.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblUtenti.SetIndex(Me._lblUtenti_13, CType(13, Short))
		Me._lblUtenti_13.Location = New System.Drawing.Point(200, 170)
		Me._lblUtenti_13.Name = "_lblUtenti_13"
		Me._lblUtenti_13.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblUtenti_13.Size = New System.Drawing.Size(60, 19)
		Me._lblUtenti_13.TabIndex = 611
		Me._lblUtenti_13.Tag = "1781"
		Me._lblUtenti_13.Text = "Dal : **"
		Me._lblUtenti_13.Visible = False
		'
		'_lblUtenti_9
		'
		Me._lblUtenti_9.BackColor = System.Drawing.SystemColors.Control
		Me._lblUtenti_9.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblUtenti_9.Enabled = False
		Me._lblUtenti_9.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblUtenti_9.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblUtenti.SetIndex(Me._lblUtenti_9, CType(9, Short))
		Me._lblUtenti_9.Location = New System.Drawing.Point(198, 210)
		Me._lblUtenti_9.Name = "_lblUtenti_9"
		Me._lblUtenti_9.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblUtenti_9.Size = New System.Drawing.Size(62, 19)
		Me._lblUtenti_9.TabIndex = 449
		Me._lblUtenti_9.Tag = "1301"
		Me._lblUtenti_9.Text = "Fino Al : **"
		'
		'_lblUtenti_8
		'
		Me._lblUtenti_8.AutoSize = True
		Me._lblUtenti_8.BackColor = System.Drawing.SystemColors.Control
		Me._lblUtenti_8.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblUtenti_8.Enabled = False
		Me._lblUtenti_8.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblUtenti_8.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblUtenti.SetIndex(Me._lblUtenti_8, CType(8, Short))
		Me._lblUtenti_8.Location = New System.Drawing.Point(11, 210)
		Me._lblUtenti_8.Name = "_lblUtenti_8"
		Me._lblUtenti_8.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblUtenti_8.Size = New System.Drawing.Size(49, 16)
		Me._lblUtenti_8.TabIndex = 448
		Me._lblUtenti_8.Tag = "1856"
		Me._lblUtenti_8.Text = "Fine **"
		'
		'_lblUtenti_7
		'
		Me._lblUtenti_7.AutoSize = True
		Me._lblUtenti_7.BackColor = System.Drawing.SystemColors.Control
		Me._lblUtenti_7.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblUtenti_7.Enabled = False
		Me._lblUtenti_7.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblUtenti_7.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblUtenti.SetIndex(Me._lblUtenti_7, CType(7, Short))
		Me._lblUtenti_7.Location = New System.Drawing.Point(11, 170)
		Me._lblUtenti_7.Name = "_lblUtenti_7"
		Me._lblUtenti_7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblUtenti_7.Size = New System.Drawing.Size(43, 16)
		Me._lblUtenti_7.TabIndex = 447
		Me._lblUtenti_7.Tag = "1855"
		Me._lblUtenti_7.Text = "Inizio*"
		'
		'_fraAzioni_1
		'
		Me._fraAzioni_1.BackColor = System.Drawing.SystemColors.Control
		Me._fraAzioni_1.Controls.Add(Me.cmbAzioneCMD)
		Me._fraAzioni_1.Controls.Add(Me._optTipoAzione_4)
		Me._fraAzioni_1.Controls.Add(Me._optTipoAzione_3)
		Me._fraAzioni_1.Controls.Add(Me._optTipoAzione_2)
		Me._fraAzioni_1.Controls.Add(Me._optTipoAzione_1)
		Me._fraAzioni_1.Controls.Add(Me._optTipoAzione_0)
		Me._fraAzioni_1.Controls.Add(Me._lblAzione_5)
		Me._fraAzioni_1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._fraAzioni_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraAzioni.SetIndex(Me._fraAzioni_1, CType(1, Short))
		Me._fraAzioni_1.Location = New System.Drawing.Point(152, 152)
		Me._fraAzioni_1.Name = "_fraAzioni_1"
		Me._fraAzioni_1.Padding = New System.Windows.Forms.Padding(0)
		Me._fraAzioni_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._fraAzioni_1.Size = New System.Drawing.Size(282, 124)
		Me._fraAzioni_1.TabIndex = 283
		Me._fraAzioni_1.TabStop = False
		Me._fraAzioni_1.Tag = "1384"
		Me._fraAzioni_1.Text = "Frame1"
		'
		'cmbAzioneCMD
		'
		Me.cmbAzioneCMD.BackColor = System.Drawing.SystemColors.Window
		Me.cmbAzioneCMD.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmbAzioneCMD.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cmbAzioneCMD.Enabled = False
		Me.cmbAzioneCMD.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmbAzioneCMD.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cmbAzioneCMD.Location = New System.Drawing.Point(163, 38)
		Me.cmbAzioneCMD.Name = "cmbAzioneCMD"
		Me.cmbAzioneCMD.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmbAzioneCMD.Size = New System.Drawing.Size(108, 24)
		Me.cmbAzioneCMD.TabIndex = 290
		'
		'_optTipoAzione_4
		'
		Me._optTipoAzione_4.BackColor = System.Drawing.SystemColors.Control
		Me._optTipoAzione_4.Cursor = System.Windows.Forms.Cursors.Default
		Me._optTipoAzione_4.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._optTipoAzione_4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optTipoAzione.SetIndex(Me._optTipoAzione_4, CType(4, Short))
		Me._optTipoAzione_4.Location = New System.Drawing.Point(7, 100)
		Me._optTipoAzione_4.Name = "_optTipoAzione_4"
		Me._optTipoAzione_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optTipoAzione_4.Size = New System.Drawing.Size(150, 17)
		Me._optTipoAzione_4.TabIndex = 288
		Me._optTipoAzione_4.TabStop = True
		Me._optTipoAzione_4.Tag = "1251"
		Me._optTipoAzione_4.Text = "Disattiva Uscita*"
		Me._optTipoAzione_4.UseVisualStyleBackColor = False
		'
		'_optTipoAzione_3
		'
		Me._optTipoAzione_3.BackColor = System.Drawing.SystemColors.Control
		Me._optTipoAzione_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._optTipoAzione_3.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._optTipoAzione_3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optTipoAzione.SetIndex(Me._optTipoAzione_3, CType(3, Short))
		Me._optTipoAzione_3.Location = New System.Drawing.Point(7, 80)
		Me._optTipoAzione_3.Name = "_optTipoAzione_3"
		Me._optTipoAzione_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optTipoAzione_3.Size = New System.Drawing.Size(150, 17)
		Me._optTipoAzione_3.TabIndex = 287
		Me._optTipoAzione_3.TabStop = True
		Me._optTipoAzione_3.Tag = "1250"
		Me._optTipoAzione_3.Text = "Attiva Uscita*"
		Me._optTipoAzione_3.UseVisualStyleBackColor = False
		'
		'_optTipoAzione_2
		'
		Me._optTipoAzione_2.BackColor = System.Drawing.SystemColors.Control
		Me._optTipoAzione_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._optTipoAzione_2.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._optTipoAzione_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optTipoAzione.SetIndex(Me._optTipoAzione_2, CType(2, Short))
		Me._optTipoAzione_2.Location = New System.Drawing.Point(7, 60)
		Me._optTipoAzione_2.Name = "_optTipoAzione_2"
		Me._optTipoAzione_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optTipoAzione_2.Size = New System.Drawing.Size(150, 17)
		Me._optTipoAzione_2.TabIndex = 286
		Me._optTipoAzione_2.TabStop = True
		Me._optTipoAzione_2.Tag = "1255"
		Me._optTipoAzione_2.Text = "Disinserimento*"
		Me._optTipoAzione_2.UseVisualStyleBackColor = False
		'
		'_optTipoAzione_1
		'
		Me._optTipoAzione_1.BackColor = System.Drawing.SystemColors.Control
		Me._optTipoAzione_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._optTipoAzione_1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._optTipoAzione_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optTipoAzione.SetIndex(Me._optTipoAzione_1, CType(1, Short))
		Me._optTipoAzione_1.Location = New System.Drawing.Point(7, 40)
		Me._optTipoAzione_1.Name = "_optTipoAzione_1"
		Me._optTipoAzione_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optTipoAzione_1.Size = New System.Drawing.Size(150, 17)
		Me._optTipoAzione_1.TabIndex = 285
		Me._optTipoAzione_1.TabStop = True
		Me._optTipoAzione_1.Tag = "1254"
		Me._optTipoAzione_1.Text = "Inserimento*"
		Me._optTipoAzione_1.UseVisualStyleBackColor = False
		'
		'_optTipoAzione_0
		'
		Me._optTipoAzione_0.BackColor = System.Drawing.SystemColors.Control
		Me._optTipoAzione_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._optTipoAzione_0.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._optTipoAzione_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optTipoAzione.SetIndex(Me._optTipoAzione_0, CType(0, Short))
		Me._optTipoAzione_0.Location = New System.Drawing.Point(7, 20)
		Me._optTipoAzione_0.Name = "_optTipoAzione_0"
		Me._optTipoAzione_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optTipoAzione_0.Size = New System.Drawing.Size(150, 17)
		Me._optTipoAzione_0.TabIndex = 284
		Me._optTipoAzione_0.TabStop = True
		Me._optTipoAzione_0.Tag = "1249"
		Me._optTipoAzione_0.Text = "Nessuna azione*"
		Me._optTipoAzione_0.UseVisualStyleBackColor = False
		'
		'_lblAzione_5
		'
		Me._lblAzione_5.BackColor = System.Drawing.Color.Transparent
		Me._lblAzione_5.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblAzione_5.Enabled = False
		Me._lblAzione_5.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblAzione_5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblAzione.SetIndex(Me._lblAzione_5, CType(5, Short))
		Me._lblAzione_5.Location = New System.Drawing.Point(163, 14)
		Me._lblAzione_5.Name = "_lblAzione_5"
		Me._lblAzione_5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblAzione_5.Size = New System.Drawing.Size(119, 15)
		Me._lblAzione_5.TabIndex = 289
		Me._lblAzione_5.Tag = "1383"
		Me._lblAzione_5.Text = "***"
		'
		'_fraAzioni_0
		'
		Me._fraAzioni_0.BackColor = System.Drawing.SystemColors.Control
		Me._fraAzioni_0.Controls.Add(Me._dtpDataAzione_2)
		Me._fraAzioni_0.Controls.Add(Me._chkAzioneWeek_7)
		Me._fraAzioni_0.Controls.Add(Me._chkAzioneWeek_6)
		Me._fraAzioni_0.Controls.Add(Me._chkAzioneWeek_5)
		Me._fraAzioni_0.Controls.Add(Me._chkAzioneWeek_4)
		Me._fraAzioni_0.Controls.Add(Me._chkAzioneWeek_3)
		Me._fraAzioni_0.Controls.Add(Me._chkAzioneWeek_2)
		Me._fraAzioni_0.Controls.Add(Me._chkAzioneWeek_1)
		Me._fraAzioni_0.Controls.Add(Me._fraAzioni_1)
		Me._fraAzioni_0.Controls.Add(Me._dtpDataAzione_0)
		Me._fraAzioni_0.Controls.Add(Me._chkAzioneWeek_0)
		Me._fraAzioni_0.Controls.Add(Me._optAzioni_1)
		Me._fraAzioni_0.Controls.Add(Me._optAzioni_0)
		Me._fraAzioni_0.Controls.Add(Me._dtpDataAzione_1)
		Me._fraAzioni_0.Controls.Add(Me._lblAzioneTipo_1)
		Me._fraAzioni_0.Controls.Add(Me._lblAzioneTipo_0)
		Me._fraAzioni_0.Controls.Add(Me._lblAzione_4)
		Me._fraAzioni_0.Controls.Add(Me._lblAzione_3)
		Me._fraAzioni_0.Controls.Add(Me._lblAzione_2)
		Me._fraAzioni_0.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._fraAzioni_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraAzioni.SetIndex(Me._fraAzioni_0, CType(0, Short))
		Me._fraAzioni_0.Location = New System.Drawing.Point(13, 62)
		Me._fraAzioni_0.Name = "_fraAzioni_0"
		Me._fraAzioni_0.Padding = New System.Windows.Forms.Padding(0)
		Me._fraAzioni_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._fraAzioni_0.Size = New System.Drawing.Size(442, 288)
		Me._fraAzioni_0.TabIndex = 274
		Me._fraAzioni_0.TabStop = False
		Me._fraAzioni_0.Tag = "1370"
		Me._fraAzioni_0.Text = "Frame1"
		'
		'_dtpDataAzione_2
		'
		Me._dtpDataAzione_2.CustomFormat = "HH:mm"
		Me._dtpDataAzione_2.Format = System.Windows.Forms.DateTimePickerFormat.Custom
		Me._dtpDataAzione_2.Location = New System.Drawing.Point(246, 105)
		Me._dtpDataAzione_2.Name = "_dtpDataAzione_2"
		Me._dtpDataAzione_2.ShowUpDown = True
		Me._dtpDataAzione_2.Size = New System.Drawing.Size(188, 23)
		Me._dtpDataAzione_2.TabIndex = 479
		Me._dtpDataAzione_2.Tag = 2
		'
		'_dtpDataAzione_0
		'
		Me._dtpDataAzione_0.CustomFormat = "dd/MM/yyyy"
		Me._dtpDataAzione_0.Format = System.Windows.Forms.DateTimePickerFormat.Custom
		Me._dtpDataAzione_0.Location = New System.Drawing.Point(246, 44)
		Me._dtpDataAzione_0.Name = "_dtpDataAzione_0"
		Me._dtpDataAzione_0.Size = New System.Drawing.Size(188, 23)
		Me._dtpDataAzione_0.TabIndex = 281
		Me._dtpDataAzione_0.Tag = 0
		'
		'_optAzioni_1
		'
		Me._optAzioni_1.BackColor = System.Drawing.SystemColors.Control
		Me._optAzioni_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._optAzioni_1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._optAzioni_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optAzioni.SetIndex(Me._optAzioni_1, CType(1, Short))
		Me._optAzioni_1.Location = New System.Drawing.Point(160, 20)
		Me._optAzioni_1.Name = "_optAzioni_1"
		Me._optAzioni_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optAzioni_1.Size = New System.Drawing.Size(100, 20)
		Me._optAzioni_1.TabIndex = 276
		Me._optAzioni_1.TabStop = True
		Me._optAzioni_1.Tag = "1372"
		Me._optAzioni_1.Text = "Periodo **"
		Me._optAzioni_1.UseVisualStyleBackColor = False
		'
		'_optAzioni_0
		'
		Me._optAzioni_0.BackColor = System.Drawing.SystemColors.Control
		Me._optAzioni_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._optAzioni_0.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._optAzioni_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optAzioni.SetIndex(Me._optAzioni_0, CType(0, Short))
		Me._optAzioni_0.Location = New System.Drawing.Point(17, 20)
		Me._optAzioni_0.Name = "_optAzioni_0"
		Me._optAzioni_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optAzioni_0.Size = New System.Drawing.Size(159, 20)
		Me._optAzioni_0.TabIndex = 275
		Me._optAzioni_0.TabStop = True
		Me._optAzioni_0.Tag = "1371"
		Me._optAzioni_0.Text = "Settimanale **"
		Me._optAzioni_0.UseVisualStyleBackColor = False
		'
		'_dtpDataAzione_1
		'
		Me._dtpDataAzione_1.CustomFormat = "dd/MM/yyyy"
		Me._dtpDataAzione_1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
		Me._dtpDataAzione_1.Location = New System.Drawing.Point(246, 75)
		Me._dtpDataAzione_1.Name = "_dtpDataAzione_1"
		Me._dtpDataAzione_1.Size = New System.Drawing.Size(188, 23)
		Me._dtpDataAzione_1.TabIndex = 282
		Me._dtpDataAzione_1.Tag = 1
		'
		'_lblAzioneTipo_1
		'
		Me._lblAzioneTipo_1.BackColor = System.Drawing.SystemColors.Control
		Me._lblAzioneTipo_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblAzioneTipo_1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblAzioneTipo_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblAzioneTipo.SetIndex(Me._lblAzioneTipo_1, CType(1, Short))
		Me._lblAzioneTipo_1.Location = New System.Drawing.Point(160, 20)
		Me._lblAzioneTipo_1.Name = "_lblAzioneTipo_1"
		Me._lblAzioneTipo_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblAzioneTipo_1.Size = New System.Drawing.Size(100, 16)
		Me._lblAzioneTipo_1.TabIndex = 713
		Me._lblAzioneTipo_1.Tag = "1372"
		Me._lblAzioneTipo_1.Text = "Periodo **"
		Me._lblAzioneTipo_1.Visible = False
		'
		'_lblAzioneTipo_0
		'
		Me._lblAzioneTipo_0.BackColor = System.Drawing.SystemColors.Control
		Me._lblAzioneTipo_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblAzioneTipo_0.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblAzioneTipo_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblAzioneTipo.SetIndex(Me._lblAzioneTipo_0, CType(0, Short))
		Me._lblAzioneTipo_0.Location = New System.Drawing.Point(14, 20)
		Me._lblAzioneTipo_0.Name = "_lblAzioneTipo_0"
		Me._lblAzioneTipo_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblAzioneTipo_0.Size = New System.Drawing.Size(100, 16)
		Me._lblAzioneTipo_0.TabIndex = 712
		Me._lblAzioneTipo_0.Tag = "1371"
		Me._lblAzioneTipo_0.Text = "Settimanale **"
		Me._lblAzioneTipo_0.Visible = False
		'
		'_lblAzione_4
		'
		Me._lblAzione_4.BackColor = System.Drawing.SystemColors.Control
		Me._lblAzione_4.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblAzione_4.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblAzione_4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblAzione.SetIndex(Me._lblAzione_4, CType(4, Short))
		Me._lblAzione_4.Location = New System.Drawing.Point(160, 108)
		Me._lblAzione_4.Name = "_lblAzione_4"
		Me._lblAzione_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblAzione_4.Size = New System.Drawing.Size(80, 15)
		Me._lblAzione_4.TabIndex = 280
		Me._lblAzione_4.Tag = "1383"
		Me._lblAzione_4.Text = "Ora Azione:*"
		'
		'_lblAzione_3
		'
		Me._lblAzione_3.BackColor = System.Drawing.SystemColors.Control
		Me._lblAzione_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblAzione_3.Enabled = False
		Me._lblAzione_3.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblAzione_3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblAzione.SetIndex(Me._lblAzione_3, CType(3, Short))
		Me._lblAzione_3.Location = New System.Drawing.Point(160, 75)
		Me._lblAzione_3.Name = "_lblAzione_3"
		Me._lblAzione_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblAzione_3.Size = New System.Drawing.Size(80, 15)
		Me._lblAzione_3.TabIndex = 279
		Me._lblAzione_3.Tag = "1382"
		Me._lblAzione_3.Text = "Data Fine :*"
		'
		'_lblAzione_2
		'
		Me._lblAzione_2.BackColor = System.Drawing.SystemColors.Control
		Me._lblAzione_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblAzione_2.Enabled = False
		Me._lblAzione_2.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblAzione_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblAzione.SetIndex(Me._lblAzione_2, CType(2, Short))
		Me._lblAzione_2.Location = New System.Drawing.Point(160, 48)
		Me._lblAzione_2.Name = "_lblAzione_2"
		Me._lblAzione_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblAzione_2.Size = New System.Drawing.Size(80, 15)
		Me._lblAzione_2.TabIndex = 278
		Me._lblAzione_2.Tag = "1381"
		Me._lblAzione_2.Text = "Data Inizio :*"
		'
		'_fraCanaliConn_1
		'
		Me._fraCanaliConn_1.BackColor = System.Drawing.SystemColors.Control
		Me._fraCanaliConn_1.Controls.Add(Me._lstCanaliConn_1)
		Me._fraCanaliConn_1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._fraCanaliConn_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraCanaliConn.SetIndex(Me._fraCanaliConn_1, CType(1, Short))
		Me._fraCanaliConn_1.Location = New System.Drawing.Point(260, 149)
		Me._fraCanaliConn_1.Name = "_fraCanaliConn_1"
		Me._fraCanaliConn_1.Padding = New System.Windows.Forms.Padding(0)
		Me._fraCanaliConn_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._fraCanaliConn_1.Size = New System.Drawing.Size(199, 240)
		Me._fraCanaliConn_1.TabIndex = 492
		Me._fraCanaliConn_1.TabStop = False
		Me._fraCanaliConn_1.Tag = "1389"
		Me._fraCanaliConn_1.Text = "Frame1"
		'
		'_lstCanaliConn_1
		'
		Me._lstCanaliConn_1.BackColor = System.Drawing.SystemColors.Window
		Me._lstCanaliConn_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._lstCanaliConn_1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lstCanaliConn_1.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lstCanaliConn.SetIndex(Me._lstCanaliConn_1, CType(1, Short))
		Me._lstCanaliConn_1.ItemHeight = 16
		Me._lstCanaliConn_1.Location = New System.Drawing.Point(7, 17)
		Me._lstCanaliConn_1.Name = "_lstCanaliConn_1"
		Me._lstCanaliConn_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lstCanaliConn_1.Size = New System.Drawing.Size(185, 212)
		Me._lstCanaliConn_1.TabIndex = 493
		'
		'_fraCanaliConn_0
		'
		Me._fraCanaliConn_0.BackColor = System.Drawing.SystemColors.Control
		Me._fraCanaliConn_0.Controls.Add(Me._lstCanaliConn_0)
		Me._fraCanaliConn_0.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._fraCanaliConn_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraCanaliConn.SetIndex(Me._fraCanaliConn_0, CType(0, Short))
		Me._fraCanaliConn_0.Location = New System.Drawing.Point(6, 149)
		Me._fraCanaliConn_0.Name = "_fraCanaliConn_0"
		Me._fraCanaliConn_0.Padding = New System.Windows.Forms.Padding(0)
		Me._fraCanaliConn_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._fraCanaliConn_0.Size = New System.Drawing.Size(201, 240)
		Me._fraCanaliConn_0.TabIndex = 490
		Me._fraCanaliConn_0.TabStop = False
		Me._fraCanaliConn_0.Tag = "1386"
		Me._fraCanaliConn_0.Text = "Frame1"
		'
		'_lstCanaliConn_0
		'
		Me._lstCanaliConn_0.BackColor = System.Drawing.SystemColors.Window
		Me._lstCanaliConn_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._lstCanaliConn_0.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lstCanaliConn_0.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lstCanaliConn.SetIndex(Me._lstCanaliConn_0, CType(0, Short))
		Me._lstCanaliConn_0.ItemHeight = 16
		Me._lstCanaliConn_0.Location = New System.Drawing.Point(7, 17)
		Me._lstCanaliConn_0.Name = "_lstCanaliConn_0"
		Me._lstCanaliConn_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lstCanaliConn_0.Size = New System.Drawing.Size(187, 212)
		Me._lstCanaliConn_0.TabIndex = 491
		'
		'_fraOptArea_4
		'
		Me._fraOptArea_4.BackColor = System.Drawing.SystemColors.Control
		Me._fraOptArea_4.Controls.Add(Me._chkAreaSuoni_9)
		Me._fraOptArea_4.Controls.Add(Me._chkAreaSuoni_8)
		Me._fraOptArea_4.Controls.Add(Me._chkAreaSuoni_7)
		Me._fraOptArea_4.Controls.Add(Me._chkAreaSuoni_6)
		Me._fraOptArea_4.Controls.Add(Me._chkAreaSuoni_5)
		Me._fraOptArea_4.Controls.Add(Me._chkAreaSuoni_4)
		Me._fraOptArea_4.Controls.Add(Me._chkAreaSuoni_3)
		Me._fraOptArea_4.Controls.Add(Me._chkAreaSuoni_2)
		Me._fraOptArea_4.Controls.Add(Me._chkAreaSuoni_1)
		Me._fraOptArea_4.Controls.Add(Me._chkAreaSuoni_0)
		Me._fraOptArea_4.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._fraOptArea_4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraOptArea.SetIndex(Me._fraOptArea_4, CType(4, Short))
		Me._fraOptArea_4.Location = New System.Drawing.Point(417, 241)
		Me._fraOptArea_4.Name = "_fraOptArea_4"
		Me._fraOptArea_4.Padding = New System.Windows.Forms.Padding(0)
		Me._fraOptArea_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._fraOptArea_4.Size = New System.Drawing.Size(387, 105)
		Me._fraOptArea_4.TabIndex = 636
		Me._fraOptArea_4.TabStop = False
		Me._fraOptArea_4.Tag = "5073"
		Me._fraOptArea_4.Text = "Suoni Centrale***"
		Me._fraOptArea_4.Visible = False
		'
		'_fraOptArea_2
		'
		Me._fraOptArea_2.BackColor = System.Drawing.SystemColors.Control
		Me._fraOptArea_2.Controls.Add(Me._chkOptArea_11)
		Me._fraOptArea_2.Controls.Add(Me._chkOptArea_12)
		Me._fraOptArea_2.Controls.Add(Me._chkOptArea_13)
		Me._fraOptArea_2.Controls.Add(Me._UpDownArea_4)
		Me._fraOptArea_2.Controls.Add(Me._UpDownArea_5)
		Me._fraOptArea_2.Controls.Add(Me._UpDownArea_6)
		Me._fraOptArea_2.Controls.Add(Me._UpDownArea_7)
		Me._fraOptArea_2.Controls.Add(Me._lblArea_10)
		Me._fraOptArea_2.Controls.Add(Me._lblArea_11)
		Me._fraOptArea_2.Controls.Add(Me._lblArea_12)
		Me._fraOptArea_2.Controls.Add(Me._lblArea_13)
		Me._fraOptArea_2.Controls.Add(Me._lblArea_14)
		Me._fraOptArea_2.Controls.Add(Me._lblArea_15)
		Me._fraOptArea_2.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._fraOptArea_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraOptArea.SetIndex(Me._fraOptArea_2, CType(2, Short))
		Me._fraOptArea_2.Location = New System.Drawing.Point(30, 19)
		Me._fraOptArea_2.Name = "_fraOptArea_2"
		Me._fraOptArea_2.Padding = New System.Windows.Forms.Padding(0)
		Me._fraOptArea_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._fraOptArea_2.Size = New System.Drawing.Size(334, 257)
		Me._fraOptArea_2.TabIndex = 400
		Me._fraOptArea_2.TabStop = False
		Me._fraOptArea_2.Tag = "3539"
		Me._fraOptArea_2.Text = "Frame1"
		'
		'_UpDownArea_4
		'
		Me._UpDownArea_4.Font = New System.Drawing.Font("Arial", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.UpDownArea.SetIndex(Me._UpDownArea_4, 4)
		Me._UpDownArea_4.Location = New System.Drawing.Point(190, 40)
		Me._UpDownArea_4.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
		Me._UpDownArea_4.Name = "_UpDownArea_4"
		Me._UpDownArea_4.Size = New System.Drawing.Size(53, 25)
		Me._UpDownArea_4.TabIndex = 408
		Me._UpDownArea_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'_UpDownArea_5
		'
		Me._UpDownArea_5.Font = New System.Drawing.Font("Arial", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.UpDownArea.SetIndex(Me._UpDownArea_5, 5)
		Me._UpDownArea_5.Location = New System.Drawing.Point(190, 67)
		Me._UpDownArea_5.Maximum = New Decimal(New Integer() {253, 0, 0, 0})
		Me._UpDownArea_5.Name = "_UpDownArea_5"
		Me._UpDownArea_5.Size = New System.Drawing.Size(53, 25)
		Me._UpDownArea_5.TabIndex = 409
		Me._UpDownArea_5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'_UpDownArea_6
		'
		Me._UpDownArea_6.Font = New System.Drawing.Font("Arial", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.UpDownArea.SetIndex(Me._UpDownArea_6, 6)
		Me._UpDownArea_6.Location = New System.Drawing.Point(190, 144)
		Me._UpDownArea_6.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
		Me._UpDownArea_6.Name = "_UpDownArea_6"
		Me._UpDownArea_6.Size = New System.Drawing.Size(53, 25)
		Me._UpDownArea_6.TabIndex = 410
		Me._UpDownArea_6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'_UpDownArea_7
		'
		Me._UpDownArea_7.Font = New System.Drawing.Font("Arial", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.UpDownArea.SetIndex(Me._UpDownArea_7, 7)
		Me._UpDownArea_7.Location = New System.Drawing.Point(190, 172)
		Me._UpDownArea_7.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
		Me._UpDownArea_7.Name = "_UpDownArea_7"
		Me._UpDownArea_7.Size = New System.Drawing.Size(53, 25)
		Me._UpDownArea_7.TabIndex = 411
		Me._UpDownArea_7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'_lblArea_10
		'
		Me._lblArea_10.AutoSize = True
		Me._lblArea_10.BackColor = System.Drawing.SystemColors.Control
		Me._lblArea_10.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblArea_10.Enabled = False
		Me._lblArea_10.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblArea_10.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblArea.SetIndex(Me._lblArea_10, CType(10, Short))
		Me._lblArea_10.Location = New System.Drawing.Point(29, 43)
		Me._lblArea_10.Name = "_lblArea_10"
		Me._lblArea_10.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblArea_10.Size = New System.Drawing.Size(131, 16)
		Me._lblArea_10.TabIndex = 417
		Me._lblArea_10.Tag = "1198"
		Me._lblArea_10.Text = "Numero Tentativi ***"
		'
		'_lblArea_11
		'
		Me._lblArea_11.AutoSize = True
		Me._lblArea_11.BackColor = System.Drawing.SystemColors.Control
		Me._lblArea_11.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblArea_11.Enabled = False
		Me._lblArea_11.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblArea_11.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblArea.SetIndex(Me._lblArea_11, CType(11, Short))
		Me._lblArea_11.Location = New System.Drawing.Point(29, 70)
		Me._lblArea_11.Name = "_lblArea_11"
		Me._lblArea_11.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblArea_11.Size = New System.Drawing.Size(183, 16)
		Me._lblArea_11.TabIndex = 416
		Me._lblArea_11.Tag = "1199"
		Me._lblArea_11.Text = "Tempo di Blocco Tastiera ***"
		'
		'_lblArea_12
		'
		Me._lblArea_12.AutoSize = True
		Me._lblArea_12.BackColor = System.Drawing.SystemColors.Control
		Me._lblArea_12.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblArea_12.Enabled = False
		Me._lblArea_12.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblArea_12.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblArea.SetIndex(Me._lblArea_12, CType(12, Short))
		Me._lblArea_12.Location = New System.Drawing.Point(29, 147)
		Me._lblArea_12.Name = "_lblArea_12"
		Me._lblArea_12.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblArea_12.Size = New System.Drawing.Size(131, 16)
		Me._lblArea_12.TabIndex = 415
		Me._lblArea_12.Tag = "1198"
		Me._lblArea_12.Text = "Numero Tentativi ***"
		'
		'_lblArea_13
		'
		Me._lblArea_13.AutoSize = True
		Me._lblArea_13.BackColor = System.Drawing.SystemColors.Control
		Me._lblArea_13.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblArea_13.Enabled = False
		Me._lblArea_13.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblArea_13.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblArea.SetIndex(Me._lblArea_13, CType(13, Short))
		Me._lblArea_13.Location = New System.Drawing.Point(29, 174)
		Me._lblArea_13.Name = "_lblArea_13"
		Me._lblArea_13.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblArea_13.Size = New System.Drawing.Size(183, 16)
		Me._lblArea_13.TabIndex = 414
		Me._lblArea_13.Tag = "1199"
		Me._lblArea_13.Text = "Tempo di Blocco Tastiera ***"
		'
		'_lblArea_14
		'
		Me._lblArea_14.AutoSize = True
		Me._lblArea_14.BackColor = System.Drawing.SystemColors.Control
		Me._lblArea_14.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblArea_14.Enabled = False
		Me._lblArea_14.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblArea_14.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblArea.SetIndex(Me._lblArea_14, CType(14, Short))
		Me._lblArea_14.Location = New System.Drawing.Point(247, 74)
		Me._lblArea_14.Name = "_lblArea_14"
		Me._lblArea_14.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblArea_14.Size = New System.Drawing.Size(77, 16)
		Me._lblArea_14.TabIndex = 413
		Me._lblArea_14.Tag = "1093"
		Me._lblArea_14.Text = "Secondi ***"
		'
		'_lblArea_15
		'
		Me._lblArea_15.AutoSize = True
		Me._lblArea_15.BackColor = System.Drawing.SystemColors.Control
		Me._lblArea_15.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblArea_15.Enabled = False
		Me._lblArea_15.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblArea_15.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblArea.SetIndex(Me._lblArea_15, CType(15, Short))
		Me._lblArea_15.Location = New System.Drawing.Point(247, 175)
		Me._lblArea_15.Name = "_lblArea_15"
		Me._lblArea_15.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblArea_15.Size = New System.Drawing.Size(63, 16)
		Me._lblArea_15.TabIndex = 412
		Me._lblArea_15.Tag = "1092"
		Me._lblArea_15.Text = "Minuti ***"
		'
		'_fraOptArea_0
		'
		Me._fraOptArea_0.BackColor = System.Drawing.SystemColors.Control
		Me._fraOptArea_0.Controls.Add(Me._chkOptArea_7)
		Me._fraOptArea_0.Controls.Add(Me._txtArea_7)
		Me._fraOptArea_0.Controls.Add(Me._chkOptArea_10)
		Me._fraOptArea_0.Controls.Add(Me._chkOptArea_9)
		Me._fraOptArea_0.Controls.Add(Me._chkOptArea_8)
		Me._fraOptArea_0.Controls.Add(Me._lblArea_9)
		Me._fraOptArea_0.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._fraOptArea_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraOptArea.SetIndex(Me._fraOptArea_0, CType(0, Short))
		Me._fraOptArea_0.Location = New System.Drawing.Point(410, 23)
		Me._fraOptArea_0.Name = "_fraOptArea_0"
		Me._fraOptArea_0.Padding = New System.Windows.Forms.Padding(0)
		Me._fraOptArea_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._fraOptArea_0.Size = New System.Drawing.Size(334, 127)
		Me._fraOptArea_0.TabIndex = 76
		Me._fraOptArea_0.TabStop = False
		Me._fraOptArea_0.Tag = "1190"
		Me._fraOptArea_0.Text = "Opzioni Telefoniche ***"
		Me._fraOptArea_0.Visible = False
		'
		'_txtArea_7
		'
		Me._txtArea_7.AcceptsReturn = True
		Me._txtArea_7.BackColor = System.Drawing.SystemColors.Window
		Me._txtArea_7.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtArea_7.Enabled = False
		Me._txtArea_7.Font = New System.Drawing.Font("Arial", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtArea_7.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtArea.SetIndex(Me._txtArea_7, CType(7, Short))
		Me._txtArea_7.Location = New System.Drawing.Point(159, 35)
		Me._txtArea_7.MaxLength = 3
		Me._txtArea_7.Name = "_txtArea_7"
		Me._txtArea_7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtArea_7.Size = New System.Drawing.Size(67, 25)
		Me._txtArea_7.TabIndex = 39
		Me._txtArea_7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'_lblArea_9
		'
		Me._lblArea_9.BackColor = System.Drawing.SystemColors.Control
		Me._lblArea_9.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblArea_9.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblArea_9.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblArea.SetIndex(Me._lblArea_9, CType(9, Short))
		Me._lblArea_9.Location = New System.Drawing.Point(26, 39)
		Me._lblArea_9.Name = "_lblArea_9"
		Me._lblArea_9.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblArea_9.Size = New System.Drawing.Size(127, 14)
		Me._lblArea_9.TabIndex = 77
	End Sub
#End Region 
End Class
