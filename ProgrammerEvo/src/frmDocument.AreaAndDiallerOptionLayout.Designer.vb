Partial Class frmDocument
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart8()
        Me._lblArea_9.Tag = "1216"
        Me._lblArea_9.Text = "Codice Conferma **"
        Me._fraOptArea_1.BackColor = System.Drawing.SystemColors.Control
        Me._fraOptArea_1.Controls.Add(Me.UpDownFineTempoUscita)
        Me._fraOptArea_1.Controls.Add(Me._chkoptcentrale_2)
        Me._fraOptArea_1.Controls.Add(Me.UpDownTempoAnd)
        Me._fraOptArea_1.Controls.Add(Me.ChkOptAreaTast)
        Me._fraOptArea_1.Controls.Add(Me._chkoptcentrale_1)
        Me._fraOptArea_1.Controls.Add(Me._chkoptcentrale_0)
        Me._fraOptArea_1.Controls.Add(Me._chkOptArea_0)
        Me._fraOptArea_1.Controls.Add(Me._chkOptArea_1)
        Me._fraOptArea_1.Controls.Add(Me.chkRTC)
        Me._fraOptArea_1.Controls.Add(Me._chkOptArea_2)
        Me._fraOptArea_1.Controls.Add(Me._chkOptArea_3)
        Me._fraOptArea_1.Controls.Add(Me._chkOptArea_4)
        Me._fraOptArea_1.Controls.Add(Me._chkOptArea_5)
        Me._fraOptArea_1.Controls.Add(Me._chkOptArea_6)
        Me._fraOptArea_1.Controls.Add(Me.cmbArea)
        Me._fraOptArea_1.Controls.Add(Me._UpDownArea_0)
        Me._fraOptArea_1.Controls.Add(Me._UpDownArea_1)
        Me._fraOptArea_1.Controls.Add(Me._UpDownArea_2)
        Me._fraOptArea_1.Controls.Add(Me._UpDownArea_3)
        Me._fraOptArea_1.Controls.Add(Me._lblArea_17)
        Me._fraOptArea_1.Controls.Add(Me._lblFineTempoUscita_1)
        Me._fraOptArea_1.Controls.Add(Me._lblFineTempoUscita_0)
        Me._fraOptArea_1.Controls.Add(Me._lblTempoAnd_1)
        Me._fraOptArea_1.Controls.Add(Me._lblTempoAnd_0)
        Me._fraOptArea_1.Controls.Add(Me._lblArea_3)
        Me._fraOptArea_1.Controls.Add(Me._lblArea_4)
        Me._fraOptArea_1.Controls.Add(Me._lblArea_5)
        Me._fraOptArea_1.Controls.Add(Me._lblArea_6)
        Me._fraOptArea_1.Controls.Add(Me._lblArea_7)
        Me._fraOptArea_1.Controls.Add(Me._lblArea_8)
        Me._fraOptArea_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._fraOptArea_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraOptArea.SetIndex(Me._fraOptArea_1, CType(1, Short))
        Me._fraOptArea_1.Location = New System.Drawing.Point(6, 289)
        Me._fraOptArea_1.Name = "_fraOptArea_1"
        Me._fraOptArea_1.Padding = New System.Windows.Forms.Padding(0)
        Me._fraOptArea_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._fraOptArea_1.Size = New System.Drawing.Size(387, 386)
        Me._fraOptArea_1.TabIndex = 377
        Me._fraOptArea_1.TabStop = False
        Me._fraOptArea_1.Tag = "1217"
        Me._fraOptArea_1.Text = "Opzioni ***"
        Me._fraOptArea_1.Visible = False
        '
        'UpDownFineTempoUscita
        '
        Me.UpDownFineTempoUscita.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UpDownFineTempoUscita.Location = New System.Drawing.Point(146, 355)
        Me.UpDownFineTempoUscita.Maximum = New Decimal(New Integer() {253, 0, 0, 0})
        Me.UpDownFineTempoUscita.Name = "UpDownFineTempoUscita"
        Me.UpDownFineTempoUscita.Size = New System.Drawing.Size(53, 25)
        Me.UpDownFineTempoUscita.TabIndex = 656
        Me.UpDownFineTempoUscita.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.UpDownFineTempoUscita.Visible = False
        '
        'UpDownTempoAnd
        '
        Me.UpDownTempoAnd.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UpDownTempoAnd.Location = New System.Drawing.Point(146, 332)
        Me.UpDownTempoAnd.Maximum = New Decimal(New Integer() {253, 0, 0, 0})
        Me.UpDownTempoAnd.Name = "UpDownTempoAnd"
        Me.UpDownTempoAnd.Size = New System.Drawing.Size(53, 25)
        Me.UpDownTempoAnd.TabIndex = 651
        Me.UpDownTempoAnd.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.UpDownTempoAnd.Visible = False
        '
        'ChkOptAreaTast
        '
        Me.ChkOptAreaTast.BackColor = System.Drawing.SystemColors.Control
        Me.ChkOptAreaTast.Cursor = System.Windows.Forms.Cursors.Default
        Me.ChkOptAreaTast.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkOptAreaTast.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkOptAreaTast.Location = New System.Drawing.Point(13, 140)
        Me.ChkOptAreaTast.Name = "ChkOptAreaTast"
        Me.ChkOptAreaTast.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ChkOptAreaTast.Size = New System.Drawing.Size(267, 21)
        Me.ChkOptAreaTast.TabIndex = 648
        Me.ChkOptAreaTast.Tag = "5074"
        Me.ChkOptAreaTast.Text = "Visualizzazione continua stato su Tastiere ***"
        Me.ChkOptAreaTast.UseVisualStyleBackColor = False
        Me.ChkOptAreaTast.Visible = False
        '
        'chkRTC
        '
        Me.chkRTC.BackColor = System.Drawing.SystemColors.Control
        Me.chkRTC.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkRTC.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkRTC.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkRTC.Location = New System.Drawing.Point(13, 214)
        Me.chkRTC.Name = "chkRTC"
        Me.chkRTC.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkRTC.Size = New System.Drawing.Size(267, 21)
        Me.chkRTC.TabIndex = 645
        Me.chkRTC.Tag = "5075"
        Me.chkRTC.Text = "Scheda RTC Presente ***"
        Me.chkRTC.UseVisualStyleBackColor = False
        Me.chkRTC.Visible = False
        '
        'cmbArea
        '
        Me.cmbArea.BackColor = System.Drawing.SystemColors.Window
        Me.cmbArea.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbArea.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbArea.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbArea.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbArea.Location = New System.Drawing.Point(265, 34)
        Me.cmbArea.Name = "cmbArea"
        Me.cmbArea.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbArea.Size = New System.Drawing.Size(67, 24)
        Me.cmbArea.TabIndex = 378
        '
        '_UpDownArea_0
        '
        Me._UpDownArea_0.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UpDownArea.SetIndex(Me._UpDownArea_0, CType(0, Short))
        Me._UpDownArea_0.Location = New System.Drawing.Point(192, 15)
        Me._UpDownArea_0.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me._UpDownArea_0.Name = "_UpDownArea_0"
        Me._UpDownArea_0.Size = New System.Drawing.Size(53, 25)
        Me._UpDownArea_0.TabIndex = 383
        Me._UpDownArea_0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        '_UpDownArea_1
        '
        Me._UpDownArea_1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UpDownArea.SetIndex(Me._UpDownArea_1, CType(1, Short))
        Me._UpDownArea_1.Location = New System.Drawing.Point(192, 36)
        Me._UpDownArea_1.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me._UpDownArea_1.Name = "_UpDownArea_1"
        Me._UpDownArea_1.Size = New System.Drawing.Size(53, 25)
        Me._UpDownArea_1.TabIndex = 384
        Me._UpDownArea_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        '_UpDownArea_2
        '
        Me._UpDownArea_2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UpDownArea.SetIndex(Me._UpDownArea_2, CType(2, Short))
        Me._UpDownArea_2.Location = New System.Drawing.Point(192, 58)
        Me._UpDownArea_2.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me._UpDownArea_2.Name = "_UpDownArea_2"
        Me._UpDownArea_2.Size = New System.Drawing.Size(53, 25)
        Me._UpDownArea_2.TabIndex = 385
        Me._UpDownArea_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        '_UpDownArea_3
        '
        Me._UpDownArea_3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._UpDownArea_3.Increment = New Decimal(New Integer() {15, 0, 0, 0})
        Me.UpDownArea.SetIndex(Me._UpDownArea_3, CType(3, Short))
        Me._UpDownArea_3.Location = New System.Drawing.Point(192, 80)
        Me._UpDownArea_3.Maximum = New Decimal(New Integer() {180, 0, 0, 0})
        Me._UpDownArea_3.Name = "_UpDownArea_3"
        Me._UpDownArea_3.Size = New System.Drawing.Size(53, 25)
        Me._UpDownArea_3.TabIndex = 386
        Me._UpDownArea_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        '_lblArea_17
        '
        Me._lblArea_17.AutoSize = True
        Me._lblArea_17.BackColor = System.Drawing.SystemColors.Control
        Me._lblArea_17.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblArea_17.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblArea_17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblArea.SetIndex(Me._lblArea_17, CType(17, Short))
        Me._lblArea_17.Location = New System.Drawing.Point(262, 38)
        Me._lblArea_17.Name = "_lblArea_17"
        Me._lblArea_17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblArea_17.Size = New System.Drawing.Size(63, 16)
        Me._lblArea_17.TabIndex = 750
        Me._lblArea_17.Tag = "1092"
        Me._lblArea_17.Text = "Minuti ***"
        Me._lblArea_17.Visible = False
        '
        '_lblFineTempoUscita_1
        '
        Me._lblFineTempoUscita_1.BackColor = System.Drawing.SystemColors.Control
        Me._lblFineTempoUscita_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFineTempoUscita_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFineTempoUscita_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFineTempoUscita.SetIndex(Me._lblFineTempoUscita_1, CType(1, Short))
        Me._lblFineTempoUscita_1.Location = New System.Drawing.Point(202, 355)
        Me._lblFineTempoUscita_1.Name = "_lblFineTempoUscita_1"
        Me._lblFineTempoUscita_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFineTempoUscita_1.Size = New System.Drawing.Size(54, 16)
        Me._lblFineTempoUscita_1.TabIndex = 657
        Me._lblFineTempoUscita_1.Tag = "1093"
        Me._lblFineTempoUscita_1.Text = "Secondi ***"
        Me._lblFineTempoUscita_1.Visible = False
        '
        '_lblFineTempoUscita_0
        '
        Me._lblFineTempoUscita_0.BackColor = System.Drawing.SystemColors.Control
        Me._lblFineTempoUscita_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFineTempoUscita_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFineTempoUscita_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFineTempoUscita.SetIndex(Me._lblFineTempoUscita_0, CType(0, Short))
        Me._lblFineTempoUscita_0.Location = New System.Drawing.Point(13, 355)
        Me._lblFineTempoUscita_0.Name = "_lblFineTempoUscita_0"
        Me._lblFineTempoUscita_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFineTempoUscita_0.Size = New System.Drawing.Size(127, 16)
        Me._lblFineTempoUscita_0.TabIndex = 654
        Me._lblFineTempoUscita_0.Tag = "5080"
        Me._lblFineTempoUscita_0.Text = "Fine Tempo Uscita ***"
        Me._lblFineTempoUscita_0.Visible = False
        '
        '_lblTempoAnd_1
        '
        Me._lblTempoAnd_1.BackColor = System.Drawing.SystemColors.Control
        Me._lblTempoAnd_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblTempoAnd_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblTempoAnd_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTempoAnd.SetIndex(Me._lblTempoAnd_1, CType(1, Short))
        Me._lblTempoAnd_1.Location = New System.Drawing.Point(202, 331)
        Me._lblTempoAnd_1.Name = "_lblTempoAnd_1"
        Me._lblTempoAnd_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblTempoAnd_1.Size = New System.Drawing.Size(54, 16)
        Me._lblTempoAnd_1.TabIndex = 653
        Me._lblTempoAnd_1.Tag = "1093"
        Me._lblTempoAnd_1.Text = "Secondi ***"
        Me._lblTempoAnd_1.Visible = False
        '
        '_lblTempoAnd_0
        '
        Me._lblTempoAnd_0.BackColor = System.Drawing.SystemColors.Control
        Me._lblTempoAnd_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblTempoAnd_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblTempoAnd_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTempoAnd.SetIndex(Me._lblTempoAnd_0, CType(0, Short))
        Me._lblTempoAnd_0.Location = New System.Drawing.Point(13, 331)
        Me._lblTempoAnd_0.Name = "_lblTempoAnd_0"
        Me._lblTempoAnd_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblTempoAnd_0.Size = New System.Drawing.Size(127, 16)
        Me._lblTempoAnd_0.TabIndex = 649
        Me._lblTempoAnd_0.Tag = "5079"
        Me._lblTempoAnd_0.Text = "Tempo And Linee ***"
        Me._lblTempoAnd_0.Visible = False
        '
        '_lblArea_3
        '
        Me._lblArea_3.BackColor = System.Drawing.SystemColors.Control
        Me._lblArea_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblArea_3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblArea_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblArea.SetIndex(Me._lblArea_3, CType(3, Short))
        Me._lblArea_3.Location = New System.Drawing.Point(13, 18)
        Me._lblArea_3.Name = "_lblArea_3"
        Me._lblArea_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblArea_3.Size = New System.Drawing.Size(173, 16)
        Me._lblArea_3.TabIndex = 392
        Me._lblArea_3.Tag = "1075"
        Me._lblArea_3.Text = "Max Allarmi Linea : ***"
        '
        '_lblArea_4
        '
        Me._lblArea_4.BackColor = System.Drawing.SystemColors.Control
        Me._lblArea_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblArea_4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblArea_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblArea.SetIndex(Me._lblArea_4, CType(4, Short))
        Me._lblArea_4.Location = New System.Drawing.Point(13, 39)
        Me._lblArea_4.Name = "_lblArea_4"
        Me._lblArea_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblArea_4.Size = New System.Drawing.Size(173, 16)
        Me._lblArea_4.TabIndex = 391
        Me._lblArea_4.Tag = "1076"
        Me._lblArea_4.Text = "Rit. Manc. Rete : ***"
        '
        '_lblArea_5
        '
        Me._lblArea_5.BackColor = System.Drawing.SystemColors.Control
        Me._lblArea_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblArea_5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblArea_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblArea.SetIndex(Me._lblArea_5, CType(5, Short))
        Me._lblArea_5.Location = New System.Drawing.Point(13, 60)
        Me._lblArea_5.Name = "_lblArea_5"
        Me._lblArea_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblArea_5.Size = New System.Drawing.Size(173, 16)
        Me._lblArea_5.TabIndex = 390
        Me._lblArea_5.Tag = "1089"
        Me._lblArea_5.Text = "Rit. Manc. Rete : ***"
        '
        '_lblArea_6
        '
        Me._lblArea_6.BackColor = System.Drawing.SystemColors.Control
        Me._lblArea_6.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblArea_6.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblArea_6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblArea.SetIndex(Me._lblArea_6, CType(6, Short))
        Me._lblArea_6.Location = New System.Drawing.Point(13, 81)
        Me._lblArea_6.Name = "_lblArea_6"
        Me._lblArea_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblArea_6.Size = New System.Drawing.Size(173, 16)
        Me._lblArea_6.TabIndex = 389
        Me._lblArea_6.Tag = "1090"
        Me._lblArea_6.Text = "Rit. Manc. Rete : ***"
        '
        '_lblArea_7
        '
        Me._lblArea_7.AutoSize = True
        Me._lblArea_7.BackColor = System.Drawing.SystemColors.Control
        Me._lblArea_7.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblArea_7.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblArea_7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblArea.SetIndex(Me._lblArea_7, CType(7, Short))
        Me._lblArea_7.Location = New System.Drawing.Point(262, 60)
        Me._lblArea_7.Name = "_lblArea_7"
        Me._lblArea_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblArea_7.Size = New System.Drawing.Size(77, 16)
        Me._lblArea_7.TabIndex = 388
        Me._lblArea_7.Tag = "1093"
        Me._lblArea_7.Text = "Secondi ***"
        '
        '_lblArea_8
        '
        Me._lblArea_8.AutoSize = True
        Me._lblArea_8.BackColor = System.Drawing.SystemColors.Control
        Me._lblArea_8.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblArea_8.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblArea_8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblArea.SetIndex(Me._lblArea_8, CType(8, Short))
        Me._lblArea_8.Location = New System.Drawing.Point(262, 85)
        Me._lblArea_8.Name = "_lblArea_8"
        Me._lblArea_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblArea_8.Size = New System.Drawing.Size(63, 16)
        Me._lblArea_8.TabIndex = 387
        Me._lblArea_8.Tag = "1092"
        Me._lblArea_8.Text = "Minuti ***"
        '
        '_fraOptArea_3
        '
        Me._fraOptArea_3.BackColor = System.Drawing.SystemColors.Control
        Me._fraOptArea_3.Controls.Add(Me._chkOptArea_16)
        Me._fraOptArea_3.Controls.Add(Me._chkOptArea_17)
        Me._fraOptArea_3.Controls.Add(Me._chkOptArea_18)
        Me._fraOptArea_3.Controls.Add(Me._chkOptArea_19)
        Me._fraOptArea_3.Controls.Add(Me._txtArea_12)
        Me._fraOptArea_3.Controls.Add(Me._lblArea_16)
        Me._fraOptArea_3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._fraOptArea_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraOptArea.SetIndex(Me._fraOptArea_3, CType(3, Short))
        Me._fraOptArea_3.Location = New System.Drawing.Point(10, 329)
        Me._fraOptArea_3.Name = "_fraOptArea_3"
        Me._fraOptArea_3.Padding = New System.Windows.Forms.Padding(0)
        Me._fraOptArea_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._fraOptArea_3.Size = New System.Drawing.Size(233, 127)
        Me._fraOptArea_3.TabIndex = 525
        Me._fraOptArea_3.TabStop = False
        Me._fraOptArea_3.Tag = "1190"
        Me._fraOptArea_3.Text = "Opzioni Telefoniche ***"
        Me._fraOptArea_3.Visible = False
        '
        '_txtArea_12
        '
        Me._txtArea_12.AcceptsReturn = True
        Me._txtArea_12.BackColor = System.Drawing.SystemColors.Window
        Me._txtArea_12.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtArea_12.Enabled = False
        Me._txtArea_12.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtArea_12.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtArea.SetIndex(Me._txtArea_12, CType(12, Short))
        Me._txtArea_12.Location = New System.Drawing.Point(134, 37)
        Me._txtArea_12.MaxLength = 3
        Me._txtArea_12.Name = "_txtArea_12"
        Me._txtArea_12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtArea_12.Size = New System.Drawing.Size(40, 23)
        Me._txtArea_12.TabIndex = 526
        Me._txtArea_12.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        '_lblArea_16
        '
        Me._lblArea_16.AutoSize = True
        Me._lblArea_16.BackColor = System.Drawing.SystemColors.Control
        Me._lblArea_16.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblArea_16.Enabled = False
        Me._lblArea_16.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblArea_16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblArea.SetIndex(Me._lblArea_16, CType(16, Short))
        Me._lblArea_16.Location = New System.Drawing.Point(6, 40)
        Me._lblArea_16.Name = "_lblArea_16"
        Me._lblArea_16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblArea_16.Size = New System.Drawing.Size(131, 16)
        Me._lblArea_16.TabIndex = 531
        Me._lblArea_16.Tag = "1216"
        Me._lblArea_16.Text = "Codice Conferma **"
        '
        '_fraOptArea_5
        '
        Me._fraOptArea_5.Controls.Add(Me._lblInfo_8)
        Me._fraOptArea_5.Controls.Add(Me._lblInfo_6)
        Me._fraOptArea_5.Controls.Add(Me._lblInfo_4)
        Me._fraOptArea_5.Controls.Add(Me._lblInfo_3)
        Me._fraOptArea_5.Controls.Add(Me._lblInfo_0)
        Me.fraOptArea.SetIndex(Me._fraOptArea_5, CType(5, Short))
        Me._fraOptArea_5.Location = New System.Drawing.Point(20, 142)
        Me._fraOptArea_5.Name = "_fraOptArea_5"
        Me._fraOptArea_5.Size = New System.Drawing.Size(727, 75)
        Me._fraOptArea_5.TabIndex = 660
        Me._fraOptArea_5.TabStop = False
        Me._fraOptArea_5.Tag = "9019"
        Me._fraOptArea_5.Text = "plant info"
        '
        '_lblInfo_8
        '
        Me._lblInfo_8.AutoSize = True
        Me.lblInfo.SetIndex(Me._lblInfo_8, CType(8, Short))
        Me._lblInfo_8.Location = New System.Drawing.Point(220, 16)
        Me._lblInfo_8.Name = "_lblInfo_8"
        Me._lblInfo_8.Size = New System.Drawing.Size(65, 16)
        Me._lblInfo_8.TabIndex = 11
        Me._lblInfo_8.Tag = "9178"
        Me._lblInfo_8.Text = "verificare"
        '
        '_lblInfo_6
        '
        Me._lblInfo_6.AutoSize = True
        Me.lblInfo.SetIndex(Me._lblInfo_6, CType(6, Short))
        Me._lblInfo_6.Location = New System.Drawing.Point(451, 16)
        Me._lblInfo_6.Name = "_lblInfo_6"
        Me._lblInfo_6.Size = New System.Drawing.Size(29, 16)
        Me._lblInfo_6.TabIndex = 9
        Me._lblInfo_6.Tag = "9014"
        Me._lblInfo_6.Text = "SW"
        '
        '_lblInfo_4
        '
        Me._lblInfo_4.AutoSize = True
        Me.lblInfo.SetIndex(Me._lblInfo_4, CType(4, Short))
        Me._lblInfo_4.Location = New System.Drawing.Point(520, 16)
        Me._lblInfo_4.Name = "_lblInfo_4"
        Me._lblInfo_4.Size = New System.Drawing.Size(53, 16)
        Me._lblInfo_4.TabIndex = 6
        Me._lblInfo_4.Tag = "9013"
        Me._lblInfo_4.Text = "version"
        '
        '_lblInfo_3
        '
        Me._lblInfo_3.AutoSize = True
        Me.lblInfo.SetIndex(Me._lblInfo_3, CType(3, Short))
        Me._lblInfo_3.Location = New System.Drawing.Point(84, 16)
        Me._lblInfo_3.Name = "_lblInfo_3"
        Me._lblInfo_3.Size = New System.Drawing.Size(53, 16)
        Me._lblInfo_3.TabIndex = 5
        Me._lblInfo_3.Tag = "9013"
        Me._lblInfo_3.Text = "version"
        '
        '_lblInfo_0
        '
        Me._lblInfo_0.AutoSize = True
        Me.lblInfo.SetIndex(Me._lblInfo_0, CType(0, Short))
        Me._lblInfo_0.Location = New System.Drawing.Point(21, 16)
        Me._lblInfo_0.Name = "_lblInfo_0"
        Me._lblInfo_0.Size = New System.Drawing.Size(56, 16)
        Me._lblInfo_0.TabIndex = 0
        Me._lblInfo_0.Tag = "9000"
        Me._lblInfo_0.Text = "modello"
        '
        '_fraOptDialler_3
        '
        Me._fraOptDialler_3.BackColor = System.Drawing.SystemColors.Control
        Me._fraOptDialler_3.Controls.Add(Me._chkOptTelegest_6)
        Me._fraOptDialler_3.Controls.Add(Me._chkOptTelegest_5)
        Me._fraOptDialler_3.Controls.Add(Me._chkOptTelegest_4)
        Me._fraOptDialler_3.Controls.Add(Me._txtOptTelegest_2)
        Me._fraOptDialler_3.Controls.Add(Me._chkOptTelegest_3)
        Me._fraOptDialler_3.Controls.Add(Me._cmbOptTelegest_1)
        Me._fraOptDialler_3.Controls.Add(Me._txtOptTelegest_1)
        Me._fraOptDialler_3.Controls.Add(Me._chkOptTelegest_2)
        Me._fraOptDialler_3.Controls.Add(Me._txtOptTelegest_0)
        Me._fraOptDialler_3.Controls.Add(Me._chkOptTelegest_1)
        Me._fraOptDialler_3.Controls.Add(Me._cmbOptTelegest_0)
        Me._fraOptDialler_3.Controls.Add(Me._chkOptTelegest_0)
        Me._fraOptDialler_3.Controls.Add(Me._lblOptTelegest_4)
        Me._fraOptDialler_3.Controls.Add(Me._lblOptTelegest_3)
        Me._fraOptDialler_3.Controls.Add(Me._lblOptTelegest_2)
        Me._fraOptDialler_3.Controls.Add(Me._lblOptTelegest_1)
        Me._fraOptDialler_3.Controls.Add(Me._lblOptTelegest_0)
        Me._fraOptDialler_3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._fraOptDialler_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraOptDialler.SetIndex(Me._fraOptDialler_3, CType(3, Short))
        Me._fraOptDialler_3.Location = New System.Drawing.Point(10, 318)
        Me._fraOptDialler_3.Name = "_fraOptDialler_3"
        Me._fraOptDialler_3.Padding = New System.Windows.Forms.Padding(0)
        Me._fraOptDialler_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._fraOptDialler_3.Size = New System.Drawing.Size(615, 138)
        Me._fraOptDialler_3.TabIndex = 763
        Me._fraOptDialler_3.TabStop = False
        Me._fraOptDialler_3.Tag = "1190"
        Me._fraOptDialler_3.Text = "Frame2"
        Me._fraOptDialler_3.Visible = False
        '
        '_txtOptTelegest_2
        '
        Me._txtOptTelegest_2.AcceptsReturn = True
        Me._txtOptTelegest_2.BackColor = System.Drawing.SystemColors.Window
        Me._txtOptTelegest_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtOptTelegest_2.Enabled = False
        Me._txtOptTelegest_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtOptTelegest_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtOptTelegest.SetIndex(Me._txtOptTelegest_2, CType(2, Short))
        Me._txtOptTelegest_2.Location = New System.Drawing.Point(374, 104)
        Me._txtOptTelegest_2.MaxLength = 3
        Me._txtOptTelegest_2.Name = "_txtOptTelegest_2"
        Me._txtOptTelegest_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtOptTelegest_2.Size = New System.Drawing.Size(40, 23)
        Me._txtOptTelegest_2.TabIndex = 778
        Me._txtOptTelegest_2.Text = "000"
        Me._txtOptTelegest_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        '_txtOptTelegest_1
        '
        Me._txtOptTelegest_1.AcceptsReturn = True
        Me._txtOptTelegest_1.BackColor = System.Drawing.SystemColors.Window
        Me._txtOptTelegest_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtOptTelegest_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtOptTelegest_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtOptTelegest.SetIndex(Me._txtOptTelegest_1, CType(1, Short))
        Me._txtOptTelegest_1.Location = New System.Drawing.Point(128, 83)
        Me._txtOptTelegest_1.MaxLength = 1
        Me._txtOptTelegest_1.Name = "_txtOptTelegest_1"
        Me._txtOptTelegest_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtOptTelegest_1.Size = New System.Drawing.Size(40, 23)
        Me._txtOptTelegest_1.TabIndex = 772
        Me._txtOptTelegest_1.Text = "0"
        Me._txtOptTelegest_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me._txtOptTelegest_1.Visible = False
        '
        '_txtOptTelegest_0
        '
        Me._txtOptTelegest_0.AcceptsReturn = True
        Me._txtOptTelegest_0.BackColor = System.Drawing.SystemColors.Window
        Me._txtOptTelegest_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtOptTelegest_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtOptTelegest_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtOptTelegest.SetIndex(Me._txtOptTelegest_0, CType(0, Short))
        Me._txtOptTelegest_0.Location = New System.Drawing.Point(374, 60)
        Me._txtOptTelegest_0.MaxLength = 1
        Me._txtOptTelegest_0.Name = "_txtOptTelegest_0"
        Me._txtOptTelegest_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtOptTelegest_0.Size = New System.Drawing.Size(40, 23)
        Me._txtOptTelegest_0.TabIndex = 769
        Me._txtOptTelegest_0.Text = "0"
        Me._txtOptTelegest_0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        '_lblOptTelegest_4
        '
        Me._lblOptTelegest_4.AutoSize = True
        Me._lblOptTelegest_4.BackColor = System.Drawing.SystemColors.Control
        Me._lblOptTelegest_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblOptTelegest_4.Enabled = False
        Me._lblOptTelegest_4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblOptTelegest_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblOptTelegest.SetIndex(Me._lblOptTelegest_4, CType(4, Short))
        Me._lblOptTelegest_4.Location = New System.Drawing.Point(267, 107)
        Me._lblOptTelegest_4.Name = "_lblOptTelegest_4"
        Me._lblOptTelegest_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblOptTelegest_4.Size = New System.Drawing.Size(131, 16)
        Me._lblOptTelegest_4.TabIndex = 777
        Me._lblOptTelegest_4.Tag = "1216"
        Me._lblOptTelegest_4.Text = "Codice Conferma **"
        '
        '_lblOptTelegest_3
        '
        Me._lblOptTelegest_3.BackColor = System.Drawing.SystemColors.Control
        Me._lblOptTelegest_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblOptTelegest_3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblOptTelegest_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblOptTelegest.SetIndex(Me._lblOptTelegest_3, CType(3, Short))
        Me._lblOptTelegest_3.Location = New System.Drawing.Point(23, 107)
        Me._lblOptTelegest_3.Name = "_lblOptTelegest_3"
        Me._lblOptTelegest_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblOptTelegest_3.Size = New System.Drawing.Size(113, 19)
        Me._lblOptTelegest_3.TabIndex = 773
        Me._lblOptTelegest_3.Tag = "5623"
        Me._lblOptTelegest_3.Text = "Blocco Rubrica: ***"
        '
        '_lblOptTelegest_2
        '
        Me._lblOptTelegest_2.BackColor = System.Drawing.SystemColors.Control
        Me._lblOptTelegest_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblOptTelegest_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblOptTelegest_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblOptTelegest.SetIndex(Me._lblOptTelegest_2, CType(2, Short))
        Me._lblOptTelegest_2.Location = New System.Drawing.Point(21, 86)
        Me._lblOptTelegest_2.Name = "_lblOptTelegest_2"
        Me._lblOptTelegest_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblOptTelegest_2.Size = New System.Drawing.Size(113, 19)
        Me._lblOptTelegest_2.TabIndex = 771
        Me._lblOptTelegest_2.Text = "Tempo Blocco: ***"
        Me._lblOptTelegest_2.Visible = False
        '
        '_lblOptTelegest_1
        '
        Me._lblOptTelegest_1.BackColor = System.Drawing.SystemColors.Control
        Me._lblOptTelegest_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblOptTelegest_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblOptTelegest_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblOptTelegest.SetIndex(Me._lblOptTelegest_1, CType(1, Short))
        Me._lblOptTelegest_1.Location = New System.Drawing.Point(267, 63)
        Me._lblOptTelegest_1.Name = "_lblOptTelegest_1"
        Me._lblOptTelegest_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblOptTelegest_1.Size = New System.Drawing.Size(147, 21)
        Me._lblOptTelegest_1.TabIndex = 768
        Me._lblOptTelegest_1.Tag = "5621"
        Me._lblOptTelegest_1.Text = "Numero tentativi:***"
        '
        '_lblOptTelegest_0
        '
        Me._lblOptTelegest_0.BackColor = System.Drawing.SystemColors.Control
        Me._lblOptTelegest_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblOptTelegest_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblOptTelegest_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblOptTelegest.SetIndex(Me._lblOptTelegest_0, CType(0, Short))
        Me._lblOptTelegest_0.Location = New System.Drawing.Point(21, 40)
        Me._lblOptTelegest_0.Name = "_lblOptTelegest_0"
        Me._lblOptTelegest_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblOptTelegest_0.Size = New System.Drawing.Size(118, 19)
        Me._lblOptTelegest_0.TabIndex = 765
        Me._lblOptTelegest_0.Tag = "5625"
        Me._lblOptTelegest_0.Text = "Rete di Invio: ***"
        '
        '_fraOptDialler_2
        '
        Me._fraOptDialler_2.BackColor = System.Drawing.SystemColors.Control
        Me._fraOptDialler_2.Controls.Add(Me._chkOptDialler_11)
        Me._fraOptDialler_2.Controls.Add(Me._cmbOptDialler_1)
        Me._fraOptDialler_2.Controls.Add(Me._lblOptDialler_2)
        Me._fraOptDialler_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._fraOptDialler_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraOptDialler.SetIndex(Me._fraOptDialler_2, CType(2, Short))
        Me._fraOptDialler_2.Location = New System.Drawing.Point(490, 16)
        Me._fraOptDialler_2.Name = "_fraOptDialler_2"
        Me._fraOptDialler_2.Padding = New System.Windows.Forms.Padding(0)
        Me._fraOptDialler_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._fraOptDialler_2.Size = New System.Drawing.Size(117, 90)
        Me._fraOptDialler_2.TabIndex = 361
        Me._fraOptDialler_2.TabStop = False
        Me._fraOptDialler_2.Tag = "1437"
        Me._fraOptDialler_2.Text = "Frame2"
        '
        '_lblOptDialler_2
        '
        Me._lblOptDialler_2.BackColor = System.Drawing.SystemColors.Control
        Me._lblOptDialler_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblOptDialler_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblOptDialler_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblOptDialler.SetIndex(Me._lblOptDialler_2, CType(2, Short))
        Me._lblOptDialler_2.Location = New System.Drawing.Point(7, 42)
        Me._lblOptDialler_2.Name = "_lblOptDialler_2"
        Me._lblOptDialler_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblOptDialler_2.Size = New System.Drawing.Size(100, 21)
        Me._lblOptDialler_2.TabIndex = 364
        Me._lblOptDialler_2.Tag = "1435"
        Me._lblOptDialler_2.Text = "Label1"
        '
        '_fraOptDialler_1
        '
        Me._fraOptDialler_1.BackColor = System.Drawing.SystemColors.Control
        Me._fraOptDialler_1.Controls.Add(Me.txtCreditoSIM)
        Me._fraOptDialler_1.Controls.Add(Me.dtpScadenzaSIM)
        Me._fraOptDialler_1.Controls.Add(Me._chkOptTelefono_0)
        Me._fraOptDialler_1.Controls.Add(Me._chkOptTelefono_1)
        Me._fraOptDialler_1.Controls.Add(Me._chkOptTelefono_2)
        Me._fraOptDialler_1.Controls.Add(Me._cmbOptDialler_0)
        Me._fraOptDialler_1.Controls.Add(Me._chkOptDialler_12)
        Me._fraOptDialler_1.Controls.Add(Me.txtOptDialler)
        Me._fraOptDialler_1.Controls.Add(Me._chkOptDialler_10)
        Me._fraOptDialler_1.Controls.Add(Me._chkOptDialler_9)
        Me._fraOptDialler_1.Controls.Add(Me._chkOptDialler_8)
        Me._fraOptDialler_1.Controls.Add(Me._lblCreditoSIM_1)
        Me._fraOptDialler_1.Controls.Add(Me._lblCreditoSIM_0)
        Me._fraOptDialler_1.Controls.Add(Me._lblOptDialler_1)
        Me._fraOptDialler_1.Controls.Add(Me._lblOptDialler_0)
        Me._fraOptDialler_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._fraOptDialler_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraOptDialler.SetIndex(Me._fraOptDialler_1, CType(1, Short))
        Me._fraOptDialler_1.Location = New System.Drawing.Point(206, 16)
        Me._fraOptDialler_1.Name = "_fraOptDialler_1"
        Me._fraOptDialler_1.Padding = New System.Windows.Forms.Padding(0)
        Me._fraOptDialler_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._fraOptDialler_1.Size = New System.Drawing.Size(325, 177)
        Me._fraOptDialler_1.TabIndex = 352
        Me._fraOptDialler_1.TabStop = False
        Me._fraOptDialler_1.Tag = "1190"
        Me._fraOptDialler_1.Text = "Frame1"
        '
        'txtCreditoSIM
        '
        Me.txtCreditoSIM.AcceptsReturn = True
        Me.txtCreditoSIM.BackColor = System.Drawing.SystemColors.Window
        Me.txtCreditoSIM.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCreditoSIM.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCreditoSIM.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCreditoSIM.Location = New System.Drawing.Point(267, 81)
        Me.txtCreditoSIM.MaxLength = 3
        Me.txtCreditoSIM.Name = "txtCreditoSIM"
        Me.txtCreditoSIM.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCreditoSIM.Size = New System.Drawing.Size(50, 23)
        Me.txtCreditoSIM.TabIndex = 730
        Me.txtCreditoSIM.Text = "0"
        Me.txtCreditoSIM.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtCreditoSIM.Visible = False
        '
        'dtpScadenzaSIM
        '
        Me.dtpScadenzaSIM.CustomFormat = "dd/MM/yyyy"
        Me.dtpScadenzaSIM.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpScadenzaSIM.Location = New System.Drawing.Point(177, 33)
        Me.dtpScadenzaSIM.Name = "dtpScadenzaSIM"
        Me.dtpScadenzaSIM.Size = New System.Drawing.Size(140, 23)
        Me.dtpScadenzaSIM.TabIndex = 727
        Me.dtpScadenzaSIM.Visible = False
        '
        'txtOptDialler
        '
        Me.txtOptDialler.AcceptsReturn = True
        Me.txtOptDialler.BackColor = System.Drawing.SystemColors.Window
        Me.txtOptDialler.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtOptDialler.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOptDialler.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtOptDialler.Location = New System.Drawing.Point(111, 115)
        Me.txtOptDialler.MaxLength = 2
        Me.txtOptDialler.Name = "txtOptDialler"
        Me.txtOptDialler.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtOptDialler.Size = New System.Drawing.Size(49, 23)
        Me.txtOptDialler.TabIndex = 357
        Me.txtOptDialler.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        '_lblCreditoSIM_1
        '
        Me._lblCreditoSIM_1.BackColor = System.Drawing.SystemColors.Control
        Me._lblCreditoSIM_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblCreditoSIM_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblCreditoSIM_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCreditoSIM.SetIndex(Me._lblCreditoSIM_1, CType(1, Short))
        Me._lblCreditoSIM_1.Location = New System.Drawing.Point(234, 84)
        Me._lblCreditoSIM_1.Name = "_lblCreditoSIM_1"
        Me._lblCreditoSIM_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblCreditoSIM_1.Size = New System.Drawing.Size(34, 21)
        Me._lblCreditoSIM_1.TabIndex = 729
        Me._lblCreditoSIM_1.Tag = "5635"
        Me._lblCreditoSIM_1.Text = "Euro***"
        Me._lblCreditoSIM_1.Visible = False
        '
        '_lblCreditoSIM_0
        '
        Me._lblCreditoSIM_0.BackColor = System.Drawing.SystemColors.Control
        Me._lblCreditoSIM_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblCreditoSIM_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblCreditoSIM_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCreditoSIM.SetIndex(Me._lblCreditoSIM_0, CType(0, Short))
        Me._lblCreditoSIM_0.Location = New System.Drawing.Point(174, 84)
        Me._lblCreditoSIM_0.Name = "_lblCreditoSIM_0"
        Me._lblCreditoSIM_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblCreditoSIM_0.Size = New System.Drawing.Size(54, 21)
        Me._lblCreditoSIM_0.TabIndex = 728
        Me._lblCreditoSIM_0.Tag = "5634"
        Me._lblCreditoSIM_0.Text = "Soglia:***"
        Me._lblCreditoSIM_0.Visible = False
        '
        '_lblOptDialler_1
        '
        Me._lblOptDialler_1.BackColor = System.Drawing.SystemColors.Control
        Me._lblOptDialler_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblOptDialler_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblOptDialler_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblOptDialler.SetIndex(Me._lblOptDialler_1, CType(1, Short))
        Me._lblOptDialler_1.Location = New System.Drawing.Point(5, 140)
        Me._lblOptDialler_1.Name = "_lblOptDialler_1"
        Me._lblOptDialler_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblOptDialler_1.Size = New System.Drawing.Size(100, 29)
        Me._lblOptDialler_1.TabIndex = 360
        Me._lblOptDialler_1.Tag = "1433"
        Me._lblOptDialler_1.Text = "Label1"
        '
        '_lblOptDialler_0
        '
        Me._lblOptDialler_0.BackColor = System.Drawing.Color.Transparent
        Me._lblOptDialler_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblOptDialler_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblOptDialler_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblOptDialler.SetIndex(Me._lblOptDialler_0, CType(0, Short))
        Me._lblOptDialler_0.Location = New System.Drawing.Point(5, 112)
        Me._lblOptDialler_0.Name = "_lblOptDialler_0"
        Me._lblOptDialler_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblOptDialler_0.Size = New System.Drawing.Size(102, 31)
        Me._lblOptDialler_0.TabIndex = 356
        Me._lblOptDialler_0.Tag = "1424"
        Me._lblOptDialler_0.Text = "Label1"
        '
        '_fraOptDialler_0
        '
        Me._fraOptDialler_0.BackColor = System.Drawing.SystemColors.Control
        Me._fraOptDialler_0.Controls.Add(Me._fraOptDialler_1)
        Me._fraOptDialler_0.Controls.Add(Me._fraOptDialler_2)
        Me._fraOptDialler_0.Controls.Add(Me._chkOptDialler_7)
        Me._fraOptDialler_0.Controls.Add(Me._chkOptDialler_6)
        Me._fraOptDialler_0.Controls.Add(Me._chkOptDialler_5)
        Me._fraOptDialler_0.Controls.Add(Me._chkOptDialler_4)
        Me._fraOptDialler_0.Controls.Add(Me._chkOptDialler_3)
        Me._fraOptDialler_0.Controls.Add(Me._chkOptDialler_2)
        Me._fraOptDialler_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._fraOptDialler_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraOptDialler.SetIndex(Me._fraOptDialler_0, CType(0, Short))
        Me._fraOptDialler_0.Location = New System.Drawing.Point(10, 116)
        Me._fraOptDialler_0.Name = "_fraOptDialler_0"
        Me._fraOptDialler_0.Padding = New System.Windows.Forms.Padding(0)
        Me._fraOptDialler_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._fraOptDialler_0.Size = New System.Drawing.Size(615, 196)
        Me._fraOptDialler_0.TabIndex = 344
        Me._fraOptDialler_0.TabStop = False
        Me._fraOptDialler_0.Tag = "1418"
        Me._fraOptDialler_0.Text = "Frame1"
        '
        '_fraOpzioniTastiera_4
        '
        Me._fraOpzioniTastiera_4.BackColor = System.Drawing.SystemColors.Control
        Me._fraOpzioniTastiera_4.Controls.Add(Me._chkBZTastiera_4)
        Me._fraOpzioniTastiera_4.Controls.Add(Me._chkBZTastiera_3)
        Me._fraOpzioniTastiera_4.Controls.Add(Me._chkBZTastiera_2)
        Me._fraOpzioniTastiera_4.Controls.Add(Me._chkBZTastiera_1)
        Me._fraOpzioniTastiera_4.Controls.Add(Me._chkBZTastiera_0)
        Me._fraOpzioniTastiera_4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._fraOpzioniTastiera_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraOpzioniTastiera.SetIndex(Me._fraOpzioniTastiera_4, CType(4, Short))
        Me._fraOpzioniTastiera_4.Location = New System.Drawing.Point(13, 272)
        Me._fraOpzioniTastiera_4.Name = "_fraOpzioniTastiera_4"
        Me._fraOpzioniTastiera_4.Padding = New System.Windows.Forms.Padding(0)
        Me._fraOpzioniTastiera_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._fraOpzioniTastiera_4.Size = New System.Drawing.Size(140, 154)
        Me._fraOpzioniTastiera_4.TabIndex = 140
        Me._fraOpzioniTastiera_4.TabStop = False
        Me._fraOpzioniTastiera_4.Text = "Buzzer"
        '
        '_fraOpzioniTastiera_2
        '
        Me._fraOpzioniTastiera_2.BackColor = System.Drawing.SystemColors.Control
        Me._fraOpzioniTastiera_2.Controls.Add(Me._optRLLED_2)
        Me._fraOpzioniTastiera_2.Controls.Add(Me._optRLLED_1)
        Me._fraOpzioniTastiera_2.Controls.Add(Me._optRLLED_0)
        Me._fraOpzioniTastiera_2.Controls.Add(Me._fraUscita_7)
        Me._fraOpzioniTastiera_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._fraOpzioniTastiera_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraOpzioniTastiera.SetIndex(Me._fraOpzioniTastiera_2, CType(2, Short))
        Me._fraOpzioniTastiera_2.Location = New System.Drawing.Point(306, 172)
        Me._fraOpzioniTastiera_2.Name = "_fraOpzioniTastiera_2"
        Me._fraOpzioniTastiera_2.Padding = New System.Windows.Forms.Padding(0)
        Me._fraOpzioniTastiera_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._fraOpzioniTastiera_2.Size = New System.Drawing.Size(140, 100)
        Me._fraOpzioniTastiera_2.TabIndex = 139
        Me._fraOpzioniTastiera_2.TabStop = False
        Me._fraOpzioniTastiera_2.Text = "LED"
        '
        '_optRLLED_2
        '
        Me._optRLLED_2.BackColor = System.Drawing.SystemColors.Control
        Me._optRLLED_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._optRLLED_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optRLLED_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optRLLED.SetIndex(Me._optRLLED_2, CType(2, Short))
        Me._optRLLED_2.Location = New System.Drawing.Point(14, 67)
        Me._optRLLED_2.Name = "_optRLLED_2"
        Me._optRLLED_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optRLLED_2.Size = New System.Drawing.Size(120, 17)
        Me._optRLLED_2.TabIndex = 149
        Me._optRLLED_2.TabStop = True
        Me._optRLLED_2.Tag = "1234"
        Me._optRLLED_2.Text = "Mai **"
        Me._optRLLED_2.UseVisualStyleBackColor = False
        '
        '_optRLLED_1
        '
        Me._optRLLED_1.BackColor = System.Drawing.SystemColors.Control
        Me._optRLLED_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._optRLLED_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optRLLED_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optRLLED.SetIndex(Me._optRLLED_1, CType(1, Short))
        Me._optRLLED_1.Location = New System.Drawing.Point(14, 47)
        Me._optRLLED_1.Name = "_optRLLED_1"
        Me._optRLLED_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optRLLED_1.Size = New System.Drawing.Size(120, 17)
        Me._optRLLED_1.TabIndex = 148
        Me._optRLLED_1.TabStop = True
        Me._optRLLED_1.Tag = "1233"
        Me._optRLLED_1.Text = "Sempre **"
        Me._optRLLED_1.UseVisualStyleBackColor = False
        '
        '_optRLLED_0
        '
        Me._optRLLED_0.BackColor = System.Drawing.SystemColors.Control
        Me._optRLLED_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._optRLLED_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optRLLED_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optRLLED.SetIndex(Me._optRLLED_0, CType(0, Short))
        Me._optRLLED_0.Location = New System.Drawing.Point(14, 27)
        Me._optRLLED_0.Name = "_optRLLED_0"
        Me._optRLLED_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optRLLED_0.Size = New System.Drawing.Size(120, 17)
        Me._optRLLED_0.TabIndex = 147
        Me._optRLLED_0.TabStop = True
        Me._optRLLED_0.Tag = "1232"
        Me._optRLLED_0.Text = "A Tempo **"
        Me._optRLLED_0.UseVisualStyleBackColor = False
        '
        '_fraUscita_7
        '
        Me._fraUscita_7.BackColor = System.Drawing.SystemColors.Control
        Me._fraUscita_7.Controls.Add(Me._cmbHms_2)
        Me._fraUscita_7.Controls.Add(Me._txtUscita_4)
        Me._fraUscita_7.Controls.Add(Me._UpDownUscita_2)
        Me._fraUscita_7.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._fraUscita_7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraUscita.SetIndex(Me._fraUscita_7, CType(7, Short))
        Me._fraUscita_7.Location = New System.Drawing.Point(0, 0)
        Me._fraUscita_7.Name = "_fraUscita_7"
        Me._fraUscita_7.Padding = New System.Windows.Forms.Padding(0)
        Me._fraUscita_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._fraUscita_7.Size = New System.Drawing.Size(134, 65)
        Me._fraUscita_7.TabIndex = 537
        Me._fraUscita_7.TabStop = False
        Me._fraUscita_7.Tag = "1172"
        Me._fraUscita_7.Text = "Tempo Att**"
        Me._fraUscita_7.Visible = False
        '
        '_txtUscita_4
        '
        Me._txtUscita_4.AcceptsReturn = True
        Me._txtUscita_4.BackColor = System.Drawing.SystemColors.Window
        Me._txtUscita_4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtUscita_4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtUscita_4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtUscita.SetIndex(Me._txtUscita_4, CType(4, Short))
        Me._txtUscita_4.Location = New System.Drawing.Point(7, 27)
        Me._txtUscita_4.MaxLength = 0
        Me._txtUscita_4.Name = "_txtUscita_4"
        Me._txtUscita_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtUscita_4.Size = New System.Drawing.Size(51, 23)
        Me._txtUscita_4.TabIndex = 538
        Me._txtUscita_4.Text = "0"
        Me._txtUscita_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '_UpDownUscita_2
        '
        Me.UpDownUscita.SetIndex(Me._UpDownUscita_2, CType(2, Short))
        Me._UpDownUscita_2.Location = New System.Drawing.Point(60, 27)
        Me._UpDownUscita_2.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me._UpDownUscita_2.Name = "_UpDownUscita_2"
        Me._UpDownUscita_2.Size = New System.Drawing.Size(17, 23)
        Me._UpDownUscita_2.TabIndex = 540
        '
        '_fraOpzioniTastiera_3
        '
        Me._fraOpzioniTastiera_3.BackColor = System.Drawing.SystemColors.Control
        Me._fraOpzioniTastiera_3.Controls.Add(Me._optRLTime_3)
        Me._fraOpzioniTastiera_3.Controls.Add(Me._optRLTime_2)
        Me._fraOpzioniTastiera_3.Controls.Add(Me._optRLTime_1)
        Me._fraOpzioniTastiera_3.Controls.Add(Me._optRLTime_0)
        Me._fraOpzioniTastiera_3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._fraOpzioniTastiera_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraOpzioniTastiera.SetIndex(Me._fraOpzioniTastiera_3, CType(3, Short))
        Me._fraOpzioniTastiera_3.Location = New System.Drawing.Point(453, 172)
        Me._fraOpzioniTastiera_3.Name = "_fraOpzioniTastiera_3"
        Me._fraOpzioniTastiera_3.Padding = New System.Windows.Forms.Padding(0)
        Me._fraOpzioniTastiera_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._fraOpzioniTastiera_3.Size = New System.Drawing.Size(140, 100)
        Me._fraOpzioniTastiera_3.TabIndex = 138
        Me._fraOpzioniTastiera_3.TabStop = False
        Me._fraOpzioniTastiera_3.Tag = "1231"
        Me._fraOpzioniTastiera_3.Text = "Tempo Retroilluminazione **"
        '
        '_optRLTime_3
        '
        Me._optRLTime_3.BackColor = System.Drawing.SystemColors.Control
        Me._optRLTime_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._optRLTime_3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optRLTime_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optRLTime.SetIndex(Me._optRLTime_3, CType(3, Short))
        Me._optRLTime_3.Location = New System.Drawing.Point(20, 76)
        Me._optRLTime_3.Name = "_optRLTime_3"
        Me._optRLTime_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optRLTime_3.Size = New System.Drawing.Size(100, 17)
        Me._optRLTime_3.TabIndex = 153
        Me._optRLTime_3.TabStop = True
        Me._optRLTime_3.Tag = "1238"
        Me._optRLTime_3.Text = "60 s."
        Me._optRLTime_3.UseVisualStyleBackColor = False
        '
        '_optRLTime_2
        '
        Me._optRLTime_2.BackColor = System.Drawing.SystemColors.Control
        Me._optRLTime_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._optRLTime_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optRLTime_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optRLTime.SetIndex(Me._optRLTime_2, CType(2, Short))
        Me._optRLTime_2.Location = New System.Drawing.Point(20, 56)
        Me._optRLTime_2.Name = "_optRLTime_2"
        Me._optRLTime_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optRLTime_2.Size = New System.Drawing.Size(100, 17)
        Me._optRLTime_2.TabIndex = 152
        Me._optRLTime_2.TabStop = True
        Me._optRLTime_2.Tag = "1237"
        Me._optRLTime_2.Text = "45 s."
        Me._optRLTime_2.UseVisualStyleBackColor = False
        '
        '_optRLTime_1
        '
        Me._optRLTime_1.BackColor = System.Drawing.SystemColors.Control
        Me._optRLTime_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._optRLTime_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optRLTime_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optRLTime.SetIndex(Me._optRLTime_1, CType(1, Short))
        Me._optRLTime_1.Location = New System.Drawing.Point(20, 36)
        Me._optRLTime_1.Name = "_optRLTime_1"
        Me._optRLTime_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optRLTime_1.Size = New System.Drawing.Size(100, 17)
        Me._optRLTime_1.TabIndex = 151
        Me._optRLTime_1.TabStop = True
        Me._optRLTime_1.Tag = "1236"
        Me._optRLTime_1.Text = "30 s."
    End Sub
End Class
