Partial Class frmDocument
	Inherits System.Windows.Forms.Form
	
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.  
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> _
	 Private Sub InitializeComponentPart4()
        Me._chkEscluso_5.BackColor = System.Drawing.Color.Red
        Me._chkEscluso_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkEscluso_5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkEscluso_5.ForeColor = System.Drawing.Color.White
        Me.chkEscluso.SetIndex(Me._chkEscluso_5, CType(5, Short))
        Me._chkEscluso_5.Location = New System.Drawing.Point(457, 23)
        Me._chkEscluso_5.Name = "_chkEscluso_5"
        Me._chkEscluso_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkEscluso_5.Size = New System.Drawing.Size(103, 18)
        Me._chkEscluso_5.TabIndex = 430
        Me._chkEscluso_5.Tag = "3540"
        Me._chkEscluso_5.Text = "Modulo Escluso **"
        Me._chkEscluso_5.UseVisualStyleBackColor = False
        '
        '_chkEscluso_6
        '
        Me._chkEscluso_6.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._chkEscluso_6.BackColor = System.Drawing.Color.Red
        Me._chkEscluso_6.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkEscluso_6.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkEscluso_6.ForeColor = System.Drawing.Color.White
        Me.chkEscluso.SetIndex(Me._chkEscluso_6, CType(6, Short))
        Me._chkEscluso_6.Location = New System.Drawing.Point(480, 19)
        Me._chkEscluso_6.Name = "_chkEscluso_6"
        Me._chkEscluso_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkEscluso_6.Size = New System.Drawing.Size(114, 18)
        Me._chkEscluso_6.TabIndex = 159
        Me._chkEscluso_6.Tag = "1241"
        Me._chkEscluso_6.Text = "Modulo Escluso **"
        Me._chkEscluso_6.UseVisualStyleBackColor = False
        '
        '_chkEscluso_4
        '
        Me._chkEscluso_4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._chkEscluso_4.BackColor = System.Drawing.Color.Red
        Me._chkEscluso_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkEscluso_4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkEscluso_4.ForeColor = System.Drawing.Color.White
        Me.chkEscluso.SetIndex(Me._chkEscluso_4, CType(4, Short))
        Me._chkEscluso_4.Location = New System.Drawing.Point(416, 19)
        Me._chkEscluso_4.Name = "_chkEscluso_4"
        Me._chkEscluso_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkEscluso_4.Size = New System.Drawing.Size(108, 18)
        Me._chkEscluso_4.TabIndex = 71
        Me._chkEscluso_4.Tag = "1241"
        Me._chkEscluso_4.Text = "Modulo Escluso **"
        Me._chkEscluso_4.UseVisualStyleBackColor = False
        '
        '_chkEscluso_8
        '
        Me._chkEscluso_8.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._chkEscluso_8.BackColor = System.Drawing.Color.Red
        Me._chkEscluso_8.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkEscluso_8.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkEscluso_8.ForeColor = System.Drawing.Color.White
        Me.chkEscluso.SetIndex(Me._chkEscluso_8, CType(8, Short))
        Me._chkEscluso_8.Location = New System.Drawing.Point(435, 16)
        Me._chkEscluso_8.Name = "_chkEscluso_8"
        Me._chkEscluso_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkEscluso_8.Size = New System.Drawing.Size(108, 18)
        Me._chkEscluso_8.TabIndex = 191
        Me._chkEscluso_8.Tag = "1241"
        Me._chkEscluso_8.Text = "Modulo Escluso **"
        Me._chkEscluso_8.UseVisualStyleBackColor = False
        '
        '_chkEscluso_3
        '
        Me._chkEscluso_3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._chkEscluso_3.BackColor = System.Drawing.Color.Red
        Me._chkEscluso_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkEscluso_3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkEscluso_3.ForeColor = System.Drawing.Color.White
        Me.chkEscluso.SetIndex(Me._chkEscluso_3, CType(3, Short))
        Me._chkEscluso_3.Location = New System.Drawing.Point(464, 13)
        Me._chkEscluso_3.Name = "_chkEscluso_3"
        Me._chkEscluso_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkEscluso_3.Size = New System.Drawing.Size(106, 18)
        Me._chkEscluso_3.TabIndex = 418
        Me._chkEscluso_3.Tag = "3540"
        Me._chkEscluso_3.Text = "Modulo Escluso **"
        Me._chkEscluso_3.UseVisualStyleBackColor = False
        '
        '_chkEscluso_18
        '
        Me._chkEscluso_18.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._chkEscluso_18.BackColor = System.Drawing.Color.Red
        Me._chkEscluso_18.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkEscluso_18.Enabled = False
        Me._chkEscluso_18.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkEscluso_18.ForeColor = System.Drawing.Color.White
        Me.chkEscluso.SetIndex(Me._chkEscluso_18, CType(18, Short))
        Me._chkEscluso_18.Location = New System.Drawing.Point(500, 12)
        Me._chkEscluso_18.Name = "_chkEscluso_18"
        Me._chkEscluso_18.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkEscluso_18.Size = New System.Drawing.Size(125, 18)
        Me._chkEscluso_18.TabIndex = 351
        Me._chkEscluso_18.Tag = "1241"
        Me._chkEscluso_18.Text = "Modulo Escluso **"
        Me._chkEscluso_18.UseVisualStyleBackColor = False
        '
        '_chkEscluso_17
        '
        Me._chkEscluso_17.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._chkEscluso_17.BackColor = System.Drawing.Color.Red
        Me._chkEscluso_17.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkEscluso_17.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkEscluso_17.ForeColor = System.Drawing.Color.White
        Me.chkEscluso.SetIndex(Me._chkEscluso_17, CType(17, Short))
        Me._chkEscluso_17.Location = New System.Drawing.Point(571, 10)
        Me._chkEscluso_17.Name = "_chkEscluso_17"
        Me._chkEscluso_17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkEscluso_17.Size = New System.Drawing.Size(125, 18)
        Me._chkEscluso_17.TabIndex = 431
        Me._chkEscluso_17.Tag = "3540"
        Me._chkEscluso_17.Text = "Modulo Escluso **"
        Me._chkEscluso_17.UseVisualStyleBackColor = False
        '
        '_chkEscluso_7
        '
        Me._chkEscluso_7.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._chkEscluso_7.BackColor = System.Drawing.Color.Red
        Me._chkEscluso_7.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._chkEscluso_7.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkEscluso_7.Enabled = False
        Me._chkEscluso_7.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkEscluso_7.ForeColor = System.Drawing.Color.White
        Me.chkEscluso.SetIndex(Me._chkEscluso_7, CType(7, Short))
        Me._chkEscluso_7.Location = New System.Drawing.Point(328, 10)
        Me._chkEscluso_7.Name = "_chkEscluso_7"
        Me._chkEscluso_7.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me._chkEscluso_7.Size = New System.Drawing.Size(133, 18)
        Me._chkEscluso_7.TabIndex = 164
        Me._chkEscluso_7.Tag = "1241"
        Me._chkEscluso_7.Text = "Modulo Escluso **"
        Me._chkEscluso_7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._chkEscluso_7.UseVisualStyleBackColor = False
        '
        '_chkEscluso_12
        '
        Me._chkEscluso_12.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._chkEscluso_12.BackColor = System.Drawing.Color.Red
        Me._chkEscluso_12.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkEscluso_12.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkEscluso_12.ForeColor = System.Drawing.Color.White
        Me.chkEscluso.SetIndex(Me._chkEscluso_12, CType(12, Short))
        Me._chkEscluso_12.Location = New System.Drawing.Point(293, 19)
        Me._chkEscluso_12.Name = "_chkEscluso_12"
        Me._chkEscluso_12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkEscluso_12.Size = New System.Drawing.Size(112, 18)
        Me._chkEscluso_12.TabIndex = 225
        Me._chkEscluso_12.Tag = "1241"
        Me._chkEscluso_12.Text = "Modulo Escluso **"
        Me._chkEscluso_12.UseVisualStyleBackColor = False
        Me._chkEscluso_12.Visible = False
        '
        '_chkOptArea_11
        '
        Me._chkOptArea_11.BackColor = System.Drawing.SystemColors.Control
        Me._chkOptArea_11.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkOptArea_11.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkOptArea_11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkOptArea.SetIndex(Me._chkOptArea_11, CType(11, Short))
        Me._chkOptArea_11.Location = New System.Drawing.Point(12, 19)
        Me._chkOptArea_11.Name = "_chkOptArea_11"
        Me._chkOptArea_11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkOptArea_11.Size = New System.Drawing.Size(248, 19)
        Me._chkOptArea_11.TabIndex = 407
        Me._chkOptArea_11.Tag = "1195"
        Me._chkOptArea_11.Text = "Allarme Codice Falso da Tastiera ***"
        Me._chkOptArea_11.UseVisualStyleBackColor = False
        '
        '_chkOptArea_12
        '
        Me._chkOptArea_12.BackColor = System.Drawing.SystemColors.Control
        Me._chkOptArea_12.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkOptArea_12.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkOptArea_12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkOptArea.SetIndex(Me._chkOptArea_12, CType(12, Short))
        Me._chkOptArea_12.Location = New System.Drawing.Point(12, 120)
        Me._chkOptArea_12.Name = "_chkOptArea_12"
        Me._chkOptArea_12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkOptArea_12.Size = New System.Drawing.Size(248, 19)
        Me._chkOptArea_12.TabIndex = 406
        Me._chkOptArea_12.Tag = "1196"
        Me._chkOptArea_12.Text = "Allarme Codice Falso da Remoto ***"
        Me._chkOptArea_12.UseVisualStyleBackColor = False
        '
        '_chkOptArea_13
        '
        Me._chkOptArea_13.BackColor = System.Drawing.SystemColors.Control
        Me._chkOptArea_13.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkOptArea_13.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkOptArea_13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkOptArea.SetIndex(Me._chkOptArea_13, CType(13, Short))
        Me._chkOptArea_13.Location = New System.Drawing.Point(12, 196)
        Me._chkOptArea_13.Name = "_chkOptArea_13"
        Me._chkOptArea_13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkOptArea_13.Size = New System.Drawing.Size(214, 21)
        Me._chkOptArea_13.TabIndex = 405
        Me._chkOptArea_13.Tag = "1197"
        Me._chkOptArea_13.Text = "Allarme Chiave Falsa ***"
        Me._chkOptArea_13.UseVisualStyleBackColor = False
        Me._chkOptArea_13.Visible = False
        '
        '_chkOptArea_7
        '
        Me._chkOptArea_7.BackColor = System.Drawing.SystemColors.Control
        Me._chkOptArea_7.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkOptArea_7.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkOptArea_7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkOptArea.SetIndex(Me._chkOptArea_7, CType(7, Short))
        Me._chkOptArea_7.Location = New System.Drawing.Point(7, 16)
        Me._chkOptArea_7.Name = "_chkOptArea_7"
        Me._chkOptArea_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkOptArea_7.Size = New System.Drawing.Size(133, 21)
        Me._chkOptArea_7.TabIndex = 776
        Me._chkOptArea_7.Tag = "1191"
        Me._chkOptArea_7.Text = "Conferma DTMF **"
        Me._chkOptArea_7.UseVisualStyleBackColor = False
        '
        '_chkOptArea_10
        '
        Me._chkOptArea_10.BackColor = System.Drawing.SystemColors.Control
        Me._chkOptArea_10.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkOptArea_10.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkOptArea_10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkOptArea.SetIndex(Me._chkOptArea_10, CType(10, Short))
        Me._chkOptArea_10.Location = New System.Drawing.Point(7, 100)
        Me._chkOptArea_10.Name = "_chkOptArea_10"
        Me._chkOptArea_10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkOptArea_10.Size = New System.Drawing.Size(219, 21)
        Me._chkOptArea_10.TabIndex = 42
        Me._chkOptArea_10.Tag = "1194"
        Me._chkOptArea_10.Text = "Controllo Uscite da Remoto **"
        Me._chkOptArea_10.UseVisualStyleBackColor = False
        '
        '_chkOptArea_9
        '
        Me._chkOptArea_9.BackColor = System.Drawing.SystemColors.Control
        Me._chkOptArea_9.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkOptArea_9.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkOptArea_9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkOptArea.SetIndex(Me._chkOptArea_9, CType(9, Short))
        Me._chkOptArea_9.Location = New System.Drawing.Point(7, 80)
        Me._chkOptArea_9.Name = "_chkOptArea_9"
        Me._chkOptArea_9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkOptArea_9.Size = New System.Drawing.Size(219, 21)
        Me._chkOptArea_9.TabIndex = 41
        Me._chkOptArea_9.Tag = "1193"
        Me._chkOptArea_9.Text = "Comandi Centrale da Remoto **"
        Me._chkOptArea_9.UseVisualStyleBackColor = False
        '
        '_chkOptArea_8
        '
        Me._chkOptArea_8.BackColor = System.Drawing.SystemColors.Control
        Me._chkOptArea_8.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkOptArea_8.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkOptArea_8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkOptArea.SetIndex(Me._chkOptArea_8, CType(8, Short))
        Me._chkOptArea_8.Location = New System.Drawing.Point(7, 60)
        Me._chkOptArea_8.Name = "_chkOptArea_8"
        Me._chkOptArea_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkOptArea_8.Size = New System.Drawing.Size(219, 21)
        Me._chkOptArea_8.TabIndex = 40
        Me._chkOptArea_8.Tag = "1192"
        Me._chkOptArea_8.Text = "Blocco Totale Chiamate **"
        Me._chkOptArea_8.UseVisualStyleBackColor = False
        '
        '_chkOptArea_0
        '
        Me._chkOptArea_0.BackColor = System.Drawing.SystemColors.Control
        Me._chkOptArea_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkOptArea_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkOptArea_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkOptArea.SetIndex(Me._chkOptArea_0, CType(0, Short))
        Me._chkOptArea_0.Location = New System.Drawing.Point(13, 102)
        Me._chkOptArea_0.Name = "_chkOptArea_0"
        Me._chkOptArea_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkOptArea_0.Size = New System.Drawing.Size(267, 21)
        Me._chkOptArea_0.TabIndex = 399
        Me._chkOptArea_0.Tag = "1094"
        Me._chkOptArea_0.Text = "Visualizzazione di tutti i messaggi ***"
        Me._chkOptArea_0.UseVisualStyleBackColor = False
        '
        '_chkOptArea_1
        '
        Me._chkOptArea_1.BackColor = System.Drawing.SystemColors.Control
        Me._chkOptArea_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkOptArea_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkOptArea_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkOptArea.SetIndex(Me._chkOptArea_1, CType(1, Short))
        Me._chkOptArea_1.Location = New System.Drawing.Point(13, 121)
        Me._chkOptArea_1.Name = "_chkOptArea_1"
        Me._chkOptArea_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkOptArea_1.Size = New System.Drawing.Size(267, 21)
        Me._chkOptArea_1.TabIndex = 398
        Me._chkOptArea_1.Tag = "1095"
        Me._chkOptArea_1.Text = "Visualizzazione continua stato su inseritori ***"
        Me._chkOptArea_1.UseVisualStyleBackColor = False
        '
        '_chkOptArea_2
        '
        Me._chkOptArea_2.BackColor = System.Drawing.SystemColors.Control
        Me._chkOptArea_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkOptArea_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkOptArea_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkOptArea.SetIndex(Me._chkOptArea_2, CType(2, Short))
        Me._chkOptArea_2.Location = New System.Drawing.Point(13, 159)
        Me._chkOptArea_2.Name = "_chkOptArea_2"
        Me._chkOptArea_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkOptArea_2.Size = New System.Drawing.Size(267, 21)
        Me._chkOptArea_2.TabIndex = 397
        Me._chkOptArea_2.Tag = "1096"
        Me._chkOptArea_2.Text = "Campanello ***"
        Me._chkOptArea_2.UseVisualStyleBackColor = False
        '
        '_chkOptArea_3
        '
        Me._chkOptArea_3.BackColor = System.Drawing.SystemColors.Control
        Me._chkOptArea_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkOptArea_3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkOptArea_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkOptArea.SetIndex(Me._chkOptArea_3, CType(3, Short))
        Me._chkOptArea_3.Location = New System.Drawing.Point(13, 177)
        Me._chkOptArea_3.Name = "_chkOptArea_3"
        Me._chkOptArea_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkOptArea_3.Size = New System.Drawing.Size(267, 21)
        Me._chkOptArea_3.TabIndex = 396
        Me._chkOptArea_3.Tag = "1097"
        Me._chkOptArea_3.Text = "Sabato Festivo ***"
        Me._chkOptArea_3.UseVisualStyleBackColor = False
        '
        '_chkOptArea_4
        '
        Me._chkOptArea_4.BackColor = System.Drawing.SystemColors.Control
        Me._chkOptArea_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkOptArea_4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkOptArea_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkOptArea.SetIndex(Me._chkOptArea_4, CType(4, Short))
        Me._chkOptArea_4.Location = New System.Drawing.Point(13, 196)
        Me._chkOptArea_4.Name = "_chkOptArea_4"
        Me._chkOptArea_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkOptArea_4.Size = New System.Drawing.Size(267, 21)
        Me._chkOptArea_4.TabIndex = 395
        Me._chkOptArea_4.Tag = "1098"
        Me._chkOptArea_4.Text = "Segnalazione a norm EN501 31-1 ***"
        Me._chkOptArea_4.UseVisualStyleBackColor = False
        '
        '_chkOptArea_5
        '
        Me._chkOptArea_5.BackColor = System.Drawing.SystemColors.Control
        Me._chkOptArea_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkOptArea_5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkOptArea_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkOptArea.SetIndex(Me._chkOptArea_5, CType(5, Short))
        Me._chkOptArea_5.Location = New System.Drawing.Point(13, 232)
        Me._chkOptArea_5.Name = "_chkOptArea_5"
        Me._chkOptArea_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkOptArea_5.Size = New System.Drawing.Size(267, 21)
        Me._chkOptArea_5.TabIndex = 394
        Me._chkOptArea_5.Tag = "1099"
        Me._chkOptArea_5.Text = "Programmatore Orario Abilitato ***"
        Me._chkOptArea_5.UseVisualStyleBackColor = False
        '
        '_chkOptArea_6
        '
        Me._chkOptArea_6.BackColor = System.Drawing.SystemColors.Control
        Me._chkOptArea_6.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkOptArea_6.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkOptArea_6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkOptArea.SetIndex(Me._chkOptArea_6, CType(6, Short))
        Me._chkOptArea_6.Location = New System.Drawing.Point(13, 268)
        Me._chkOptArea_6.Name = "_chkOptArea_6"
        Me._chkOptArea_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkOptArea_6.Size = New System.Drawing.Size(267, 21)
        Me._chkOptArea_6.TabIndex = 393
        Me._chkOptArea_6.Tag = "1189"
        Me._chkOptArea_6.Text = "Combinatore Abilitato ***"
        Me._chkOptArea_6.UseVisualStyleBackColor = False
        Me._chkOptArea_6.Visible = False
        '
        '_chkOptArea_16
        '
        Me._chkOptArea_16.BackColor = System.Drawing.SystemColors.Control
        Me._chkOptArea_16.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkOptArea_16.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkOptArea_16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkOptArea.SetIndex(Me._chkOptArea_16, CType(16, Short))
        Me._chkOptArea_16.Location = New System.Drawing.Point(7, 17)
        Me._chkOptArea_16.Name = "_chkOptArea_16"
        Me._chkOptArea_16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkOptArea_16.Size = New System.Drawing.Size(215, 21)
        Me._chkOptArea_16.TabIndex = 527
        Me._chkOptArea_16.Tag = "1191"
        Me._chkOptArea_16.Text = "Conferma DTMF **"
        Me._chkOptArea_16.UseVisualStyleBackColor = False
        '
        '_chkOptArea_17
        '
        Me._chkOptArea_17.BackColor = System.Drawing.SystemColors.Control
        Me._chkOptArea_17.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkOptArea_17.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkOptArea_17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkOptArea.SetIndex(Me._chkOptArea_17, CType(17, Short))
        Me._chkOptArea_17.Location = New System.Drawing.Point(7, 60)
        Me._chkOptArea_17.Name = "_chkOptArea_17"
        Me._chkOptArea_17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkOptArea_17.Size = New System.Drawing.Size(215, 21)
        Me._chkOptArea_17.TabIndex = 528
        Me._chkOptArea_17.Tag = "1192"
        Me._chkOptArea_17.Text = "Blocco Totale Chiamate **"
        Me._chkOptArea_17.UseVisualStyleBackColor = False
        '
        '_chkOptArea_18
        '
        Me._chkOptArea_18.BackColor = System.Drawing.SystemColors.Control
        Me._chkOptArea_18.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkOptArea_18.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkOptArea_18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkOptArea.SetIndex(Me._chkOptArea_18, CType(18, Short))
        Me._chkOptArea_18.Location = New System.Drawing.Point(7, 80)
        Me._chkOptArea_18.Name = "_chkOptArea_18"
        Me._chkOptArea_18.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkOptArea_18.Size = New System.Drawing.Size(215, 21)
        Me._chkOptArea_18.TabIndex = 529
        Me._chkOptArea_18.Tag = "1193"
        Me._chkOptArea_18.Text = "Comandi Centrale da Remoto **"
        Me._chkOptArea_18.UseVisualStyleBackColor = False
        '
        '_chkOptArea_19
        '
        Me._chkOptArea_19.BackColor = System.Drawing.SystemColors.Control
        Me._chkOptArea_19.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkOptArea_19.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkOptArea_19.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkOptArea.SetIndex(Me._chkOptArea_19, CType(19, Short))
        Me._chkOptArea_19.Location = New System.Drawing.Point(7, 100)
        Me._chkOptArea_19.Name = "_chkOptArea_19"
        Me._chkOptArea_19.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkOptArea_19.Size = New System.Drawing.Size(215, 21)
        Me._chkOptArea_19.TabIndex = 530
        Me._chkOptArea_19.Tag = "1194"
        Me._chkOptArea_19.Text = "Controllo Uscite da Remoto **"
        Me._chkOptArea_19.UseVisualStyleBackColor = False
        '
        '_chkOptDialler_11
        '
        Me._chkOptDialler_11.BackColor = System.Drawing.SystemColors.Control
        Me._chkOptDialler_11.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkOptDialler_11.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkOptDialler_11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkOptDialler.SetIndex(Me._chkOptDialler_11, CType(11, Short))
        Me._chkOptDialler_11.Location = New System.Drawing.Point(7, 20)
        Me._chkOptDialler_11.Name = "_chkOptDialler_11"
        Me._chkOptDialler_11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkOptDialler_11.Size = New System.Drawing.Size(100, 17)
        Me._chkOptDialler_11.TabIndex = 363
        Me._chkOptDialler_11.Tag = "1434"
        Me._chkOptDialler_11.Text = "Check1"
        Me._chkOptDialler_11.UseVisualStyleBackColor = False
        '
        '_chkOptDialler_12
        '
        Me._chkOptDialler_12.BackColor = System.Drawing.SystemColors.Control
        Me._chkOptDialler_12.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkOptDialler_12.Enabled = False
        Me._chkOptDialler_12.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkOptDialler_12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkOptDialler.SetIndex(Me._chkOptDialler_12, CType(12, Short))
        Me._chkOptDialler_12.Location = New System.Drawing.Point(7, 74)
        Me._chkOptDialler_12.Name = "_chkOptDialler_12"
        Me._chkOptDialler_12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkOptDialler_12.Size = New System.Drawing.Size(153, 21)
        Me._chkOptDialler_12.TabIndex = 358
        Me._chkOptDialler_12.Tag = "1436"
        Me._chkOptDialler_12.Text = "Check1"
        Me._chkOptDialler_12.UseVisualStyleBackColor = False
        '
        '_chkOptDialler_10
        '
        Me._chkOptDialler_10.BackColor = System.Drawing.SystemColors.Control
        Me._chkOptDialler_10.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkOptDialler_10.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkOptDialler_10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkOptDialler.SetIndex(Me._chkOptDialler_10, CType(10, Short))
        Me._chkOptDialler_10.Location = New System.Drawing.Point(7, 34)
        Me._chkOptDialler_10.Name = "_chkOptDialler_10"
        Me._chkOptDialler_10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkOptDialler_10.Size = New System.Drawing.Size(153, 21)
        Me._chkOptDialler_10.TabIndex = 355
        Me._chkOptDialler_10.Tag = "1423"
        Me._chkOptDialler_10.Text = "Check1"
        Me._chkOptDialler_10.UseVisualStyleBackColor = False
        '
        '_chkOptDialler_9
        '
        Me._chkOptDialler_9.BackColor = System.Drawing.SystemColors.Control
        Me._chkOptDialler_9.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkOptDialler_9.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkOptDialler_9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkOptDialler.SetIndex(Me._chkOptDialler_9, CType(9, Short))
        Me._chkOptDialler_9.Location = New System.Drawing.Point(7, 54)
        Me._chkOptDialler_9.Name = "_chkOptDialler_9"
        Me._chkOptDialler_9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkOptDialler_9.Size = New System.Drawing.Size(153, 21)
        Me._chkOptDialler_9.TabIndex = 354
        Me._chkOptDialler_9.Tag = "1422"
        Me._chkOptDialler_9.Text = "Check1"
        Me._chkOptDialler_9.UseVisualStyleBackColor = False
        '
        '_chkOptDialler_8
        '
        Me._chkOptDialler_8.BackColor = System.Drawing.SystemColors.Control
        Me._chkOptDialler_8.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkOptDialler_8.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkOptDialler_8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkOptDialler.SetIndex(Me._chkOptDialler_8, CType(8, Short))
        Me._chkOptDialler_8.Location = New System.Drawing.Point(7, 14)
        Me._chkOptDialler_8.Name = "_chkOptDialler_8"
        Me._chkOptDialler_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkOptDialler_8.Size = New System.Drawing.Size(153, 21)
        Me._chkOptDialler_8.TabIndex = 353
        Me._chkOptDialler_8.Tag = "1421"
        Me._chkOptDialler_8.Text = "Check1"
        Me._chkOptDialler_8.UseVisualStyleBackColor = False
        '
        '_chkOptDialler_7
        '
        Me._chkOptDialler_7.BackColor = System.Drawing.Color.Transparent
        Me._chkOptDialler_7.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkOptDialler_7.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkOptDialler_7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkOptDialler.SetIndex(Me._chkOptDialler_7, CType(7, Short))
        Me._chkOptDialler_7.Location = New System.Drawing.Point(7, 128)
        Me._chkOptDialler_7.Name = "_chkOptDialler_7"
        Me._chkOptDialler_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkOptDialler_7.Size = New System.Drawing.Size(213, 20)
        Me._chkOptDialler_7.TabIndex = 350
        Me._chkOptDialler_7.Tag = "1432"
        Me._chkOptDialler_7.Text = "Check1"
        Me._chkOptDialler_7.UseVisualStyleBackColor = False
        '
        '_chkOptDialler_6
        '
        Me._chkOptDialler_6.BackColor = System.Drawing.Color.Transparent
        Me._chkOptDialler_6.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkOptDialler_6.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkOptDialler_6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkOptDialler.SetIndex(Me._chkOptDialler_6, CType(6, Short))
        Me._chkOptDialler_6.Location = New System.Drawing.Point(7, 105)
        Me._chkOptDialler_6.Name = "_chkOptDialler_6"
        Me._chkOptDialler_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkOptDialler_6.Size = New System.Drawing.Size(213, 24)
        Me._chkOptDialler_6.TabIndex = 349
        Me._chkOptDialler_6.Tag = "1431"
        Me._chkOptDialler_6.Text = "Check1"
        Me._chkOptDialler_6.UseVisualStyleBackColor = False
        '
        '_chkOptDialler_5
        '
        Me._chkOptDialler_5.BackColor = System.Drawing.Color.Transparent
        Me._chkOptDialler_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkOptDialler_5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkOptDialler_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkOptDialler.SetIndex(Me._chkOptDialler_5, CType(5, Short))
        Me._chkOptDialler_5.Location = New System.Drawing.Point(7, 83)
        Me._chkOptDialler_5.Name = "_chkOptDialler_5"
        Me._chkOptDialler_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkOptDialler_5.Size = New System.Drawing.Size(213, 23)
        Me._chkOptDialler_5.TabIndex = 348
        Me._chkOptDialler_5.Tag = "1430"
        Me._chkOptDialler_5.Text = "Check1"
        Me._chkOptDialler_5.UseVisualStyleBackColor = False
        '
        '_chkOptDialler_4
        '
        Me._chkOptDialler_4.BackColor = System.Drawing.Color.Transparent
        Me._chkOptDialler_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkOptDialler_4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkOptDialler_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkOptDialler.SetIndex(Me._chkOptDialler_4, CType(4, Short))
        Me._chkOptDialler_4.Location = New System.Drawing.Point(7, 58)
        Me._chkOptDialler_4.Name = "_chkOptDialler_4"
        Me._chkOptDialler_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkOptDialler_4.Size = New System.Drawing.Size(213, 23)
        Me._chkOptDialler_4.TabIndex = 347
        Me._chkOptDialler_4.Tag = "1429"
        Me._chkOptDialler_4.Text = "Check1"
        Me._chkOptDialler_4.UseVisualStyleBackColor = False
        '
        '_chkOptDialler_3
        '
        Me._chkOptDialler_3.BackColor = System.Drawing.Color.Transparent
        Me._chkOptDialler_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkOptDialler_3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkOptDialler_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkOptDialler.SetIndex(Me._chkOptDialler_3, CType(3, Short))
        Me._chkOptDialler_3.Location = New System.Drawing.Point(7, 36)
        Me._chkOptDialler_3.Name = "_chkOptDialler_3"
        Me._chkOptDialler_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkOptDialler_3.Size = New System.Drawing.Size(213, 24)
        Me._chkOptDialler_3.TabIndex = 346
        Me._chkOptDialler_3.Tag = "1428"
        Me._chkOptDialler_3.Text = "Check1"
        Me._chkOptDialler_3.UseVisualStyleBackColor = False
        '
        '_chkOptDialler_2
        '
        Me._chkOptDialler_2.BackColor = System.Drawing.Color.Transparent
        Me._chkOptDialler_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkOptDialler_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkOptDialler_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkOptDialler.SetIndex(Me._chkOptDialler_2, CType(2, Short))
        Me._chkOptDialler_2.Location = New System.Drawing.Point(7, 16)
        Me._chkOptDialler_2.Name = "_chkOptDialler_2"
        Me._chkOptDialler_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkOptDialler_2.Size = New System.Drawing.Size(213, 21)
        Me._chkOptDialler_2.TabIndex = 345
        Me._chkOptDialler_2.Tag = "1427"
        Me._chkOptDialler_2.Text = "Check1"
        Me._chkOptDialler_2.UseVisualStyleBackColor = False
        '
        '_chkOptDialler_13
        '
        Me._chkOptDialler_13.BackColor = System.Drawing.SystemColors.Control
        Me._chkOptDialler_13.Checked = True
        Me._chkOptDialler_13.CheckState = System.Windows.Forms.CheckState.Checked
        Me._chkOptDialler_13.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkOptDialler_13.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkOptDialler_13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkOptDialler.SetIndex(Me._chkOptDialler_13, CType(13, Short))
        Me._chkOptDialler_13.Location = New System.Drawing.Point(13, 148)
        Me._chkOptDialler_13.Name = "_chkOptDialler_13"
        Me._chkOptDialler_13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkOptDialler_13.Size = New System.Drawing.Size(307, 20)
        Me._chkOptDialler_13.TabIndex = 760
        Me._chkOptDialler_13.Tag = "5097"
        Me._chkOptDialler_13.Text = "Sincronizza ora*"
        Me._chkOptDialler_13.UseVisualStyleBackColor = False
        Me._chkOptDialler_13.Visible = False
        '
        '_chkOptDialler_0
        '
        Me._chkOptDialler_0.BackColor = System.Drawing.SystemColors.Control
        Me._chkOptDialler_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkOptDialler_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkOptDialler_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkOptDialler.SetIndex(Me._chkOptDialler_0, CType(0, Short))
        Me._chkOptDialler_0.Location = New System.Drawing.Point(13, 125)
        Me._chkOptDialler_0.Name = "_chkOptDialler_0"
        Me._chkOptDialler_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkOptDialler_0.Size = New System.Drawing.Size(307, 20)
        Me._chkOptDialler_0.TabIndex = 429
        Me._chkOptDialler_0.Tag = "1425"
        Me._chkOptDialler_0.Text = "Check1"
        Me._chkOptDialler_0.UseVisualStyleBackColor = False
        '
        '_chkOptDialler_1
        '
        Me._chkOptDialler_1.BackColor = System.Drawing.SystemColors.Control
        Me._chkOptDialler_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkOptDialler_1.Enabled = False
        Me._chkOptDialler_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkOptDialler_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkOptDialler.SetIndex(Me._chkOptDialler_1, CType(1, Short))
        Me._chkOptDialler_1.Location = New System.Drawing.Point(13, 148)
        Me._chkOptDialler_1.Name = "_chkOptDialler_1"
        Me._chkOptDialler_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkOptDialler_1.Size = New System.Drawing.Size(307, 20)
        Me._chkOptDialler_1.TabIndex = 428
        Me._chkOptDialler_1.Tag = "1426"
        Me._chkOptDialler_1.Text = "Check1"
        Me._chkOptDialler_1.UseVisualStyleBackColor = False
        '
        '_chkOptTelefono_0
        '
        Me._chkOptTelefono_0.BackColor = System.Drawing.SystemColors.Control
        Me._chkOptTelefono_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkOptTelefono_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkOptTelefono_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkOptTelefono.SetIndex(Me._chkOptTelefono_0, CType(0, Short))
        Me._chkOptTelefono_0.Location = New System.Drawing.Point(8, 94)
        Me._chkOptTelefono_0.Name = "_chkOptTelefono_0"
        Me._chkOptTelefono_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkOptTelefono_0.Size = New System.Drawing.Size(153, 21)
        Me._chkOptTelefono_0.TabIndex = 726
        Me._chkOptTelefono_0.Tag = "5630"
        Me._chkOptTelefono_0.Text = "Controllo Campo GSM ***"
        Me._chkOptTelefono_0.UseVisualStyleBackColor = False
        Me._chkOptTelefono_0.Visible = False
        '
        '_chkOptTelefono_1
        '
        Me._chkOptTelefono_1.BackColor = System.Drawing.SystemColors.Control
        Me._chkOptTelefono_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkOptTelefono_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkOptTelefono_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkOptTelefono.SetIndex(Me._chkOptTelefono_1, CType(1, Short))
        Me._chkOptTelefono_1.Location = New System.Drawing.Point(177, 14)
        Me._chkOptTelefono_1.Name = "_chkOptTelefono_1"
        Me._chkOptTelefono_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkOptTelefono_1.Size = New System.Drawing.Size(150, 21)
        Me._chkOptTelefono_1.TabIndex = 725
        Me._chkOptTelefono_1.Tag = "5631"
        Me._chkOptTelefono_1.Text = "Allarme Scadenza SIM ***"
        Me._chkOptTelefono_1.UseVisualStyleBackColor = False
        Me._chkOptTelefono_1.Visible = False
        '
        '_chkOptTelefono_2
        '
        Me._chkOptTelefono_2.BackColor = System.Drawing.SystemColors.Control
        Me._chkOptTelefono_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkOptTelefono_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkOptTelefono_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkOptTelefono.SetIndex(Me._chkOptTelefono_2, CType(2, Short))
        Me._chkOptTelefono_2.Location = New System.Drawing.Point(177, 60)
        Me._chkOptTelefono_2.Name = "_chkOptTelefono_2"
        Me._chkOptTelefono_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkOptTelefono_2.Size = New System.Drawing.Size(134, 21)
        Me._chkOptTelefono_2.TabIndex = 724
        Me._chkOptTelefono_2.Tag = "5632"
        Me._chkOptTelefono_2.Text = "Allarme Credito ***"
        Me._chkOptTelefono_2.UseVisualStyleBackColor = False
        Me._chkOptTelefono_2.Visible = False
        '
        '_chkOptTelegest_6
        '
        Me._chkOptTelegest_6.BackColor = System.Drawing.SystemColors.Control
        Me._chkOptTelegest_6.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkOptTelegest_6.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkOptTelegest_6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkOptTelegest.SetIndex(Me._chkOptTelegest_6, CType(6, Short))
        Me._chkOptTelegest_6.Location = New System.Drawing.Point(429, 16)
        Me._chkOptTelegest_6.Name = "_chkOptTelegest_6"
        Me._chkOptTelegest_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkOptTelegest_6.Size = New System.Drawing.Size(181, 21)
        Me._chkOptTelegest_6.TabIndex = 781
        Me._chkOptTelegest_6.Tag = "1194"
        Me._chkOptTelegest_6.Text = "Controllo Uscite da Remoto **"
        Me._chkOptTelegest_6.UseVisualStyleBackColor = False
        '
        '_chkOptTelegest_5
        '
        Me._chkOptTelegest_5.BackColor = System.Drawing.SystemColors.Control
        Me._chkOptTelegest_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkOptTelegest_5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkOptTelegest_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkOptTelegest.SetIndex(Me._chkOptTelegest_5, CType(5, Short))
        Me._chkOptTelegest_5.Location = New System.Drawing.Point(429, 41)
        Me._chkOptTelegest_5.Name = "_chkOptTelegest_5"
        Me._chkOptTelegest_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkOptTelegest_5.Size = New System.Drawing.Size(181, 21)
        Me._chkOptTelegest_5.TabIndex = 780
        Me._chkOptTelegest_5.Tag = "1193"
        Me._chkOptTelegest_5.Text = "Comandi Centrale da Remoto **"
        Me._chkOptTelegest_5.UseVisualStyleBackColor = False
        '
        '_chkOptTelegest_4
        '
        Me._chkOptTelegest_4.BackColor = System.Drawing.SystemColors.Control
        Me._chkOptTelegest_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkOptTelegest_4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkOptTelegest_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkOptTelegest.SetIndex(Me._chkOptTelegest_4, CType(4, Short))
        Me._chkOptTelegest_4.Location = New System.Drawing.Point(256, 16)
        Me._chkOptTelegest_4.Name = "_chkOptTelegest_4"
        Me._chkOptTelegest_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkOptTelegest_4.Size = New System.Drawing.Size(169, 21)
        Me._chkOptTelegest_4.TabIndex = 779
        Me._chkOptTelegest_4.Tag = "1192"
        Me._chkOptTelegest_4.Text = "Blocco Totale Chiamate **"
        Me._chkOptTelegest_4.UseVisualStyleBackColor = False
        '
        '_chkOptTelegest_3
        '
        Me._chkOptTelegest_3.BackColor = System.Drawing.SystemColors.Control
        Me._chkOptTelegest_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkOptTelegest_3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkOptTelegest_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkOptTelegest.SetIndex(Me._chkOptTelegest_3, CType(3, Short))
        Me._chkOptTelegest_3.Location = New System.Drawing.Point(256, 83)
        Me._chkOptTelegest_3.Name = "_chkOptTelegest_3"
        Me._chkOptTelegest_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkOptTelegest_3.Size = New System.Drawing.Size(146, 21)
        Me._chkOptTelegest_3.TabIndex = 775
        Me._chkOptTelegest_3.Tag = "1191"
        Me._chkOptTelegest_3.Text = "Conferma DTMF **"
        Me._chkOptTelegest_3.UseVisualStyleBackColor = False
        '
        '_chkOptTelegest_2
        '
        Me._chkOptTelegest_2.BackColor = System.Drawing.SystemColors.Control
        Me._chkOptTelegest_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkOptTelegest_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkOptTelegest_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkOptTelegest.SetIndex(Me._chkOptTelegest_2, CType(2, Short))
        Me._chkOptTelegest_2.Location = New System.Drawing.Point(9, 62)
        Me._chkOptTelegest_2.Name = "_chkOptTelegest_2"
        Me._chkOptTelegest_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkOptTelegest_2.Size = New System.Drawing.Size(130, 17)
        Me._chkOptTelegest_2.TabIndex = 770
        Me._chkOptTelegest_2.Tag = "5622"
        Me._chkOptTelegest_2.Text = "Blocco Accesso***"
        Me._chkOptTelegest_2.UseVisualStyleBackColor = False
        '
        '_chkOptTelegest_1
        '
        Me._chkOptTelegest_1.BackColor = System.Drawing.SystemColors.Control
        Me._chkOptTelegest_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkOptTelegest_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkOptTelegest_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkOptTelegest.SetIndex(Me._chkOptTelegest_1, CType(1, Short))
        Me._chkOptTelegest_1.Location = New System.Drawing.Point(256, 43)
        Me._chkOptTelegest_1.Name = "_chkOptTelegest_1"
        Me._chkOptTelegest_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkOptTelegest_1.Size = New System.Drawing.Size(167, 17)
        Me._chkOptTelegest_1.TabIndex = 767
        Me._chkOptTelegest_1.Tag = "5620"
        Me._chkOptTelegest_1.Text = "Allarme Codice False ***"
        Me._chkOptTelegest_1.UseVisualStyleBackColor = False
        '
        '_chkOptTelegest_0
        '
        Me._chkOptTelegest_0.BackColor = System.Drawing.SystemColors.Control
        Me._chkOptTelegest_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkOptTelegest_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkOptTelegest_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkOptTelegest.SetIndex(Me._chkOptTelegest_0, CType(0, Short))
        Me._chkOptTelegest_0.Location = New System.Drawing.Point(9, 15)
        Me._chkOptTelegest_0.Name = "_chkOptTelegest_0"
        Me._chkOptTelegest_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkOptTelegest_0.Size = New System.Drawing.Size(167, 17)
        Me._chkOptTelegest_0.TabIndex = 764
        Me._chkOptTelegest_0.Tag = "5624"
        Me._chkOptTelegest_0.Text = "Reset Allarme ***"
        Me._chkOptTelegest_0.UseVisualStyleBackColor = False
        '
        '_chkOpzioniLinea_5
        '
        Me._chkOpzioniLinea_5.BackColor = System.Drawing.SystemColors.Control
        Me._chkOpzioniLinea_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkOpzioniLinea_5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkOpzioniLinea_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkOpzioniLinea.SetIndex(Me._chkOpzioniLinea_5, CType(5, Short))
        Me._chkOpzioniLinea_5.Location = New System.Drawing.Point(7, 64)
        Me._chkOpzioniLinea_5.Name = "_chkOpzioniLinea_5"
        Me._chkOpzioniLinea_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkOpzioniLinea_5.Size = New System.Drawing.Size(154, 14)
        Me._chkOpzioniLinea_5.TabIndex = 751
        Me._chkOpzioniLinea_5.Tag = "5094"
        Me._chkOpzioniLinea_5.Text = "Allarme Confermato *"
        Me._chkOpzioniLinea_5.UseVisualStyleBackColor = False
        Me._chkOpzioniLinea_5.Visible = False
        '
        '_chkOpzioniLinea_4
        '
        Me._chkOpzioniLinea_4.BackColor = System.Drawing.SystemColors.Control
        Me._chkOpzioniLinea_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkOpzioniLinea_4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkOpzioniLinea_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkOpzioniLinea.SetIndex(Me._chkOpzioniLinea_4, CType(4, Short))
        Me._chkOpzioniLinea_4.Location = New System.Drawing.Point(8, 80)
        Me._chkOpzioniLinea_4.Name = "_chkOpzioniLinea_4"
        Me._chkOpzioniLinea_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkOpzioniLinea_4.Size = New System.Drawing.Size(100, 14)
        Me._chkOpzioniLinea_4.TabIndex = 692
        Me._chkOpzioniLinea_4.Tag = "1204"
        Me._chkOpzioniLinea_4.Text = "Opzione 1 **"
        Me._chkOpzioniLinea_4.UseVisualStyleBackColor = False
        Me._chkOpzioniLinea_4.Visible = False
        '
        '_chkOpzioniLinea_3
        '
        Me._chkOpzioniLinea_3.BackColor = System.Drawing.SystemColors.Control
        Me._chkOpzioniLinea_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkOpzioniLinea_3.Enabled = False
        Me._chkOpzioniLinea_3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkOpzioniLinea_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkOpzioniLinea.SetIndex(Me._chkOpzioniLinea_3, CType(3, Short))
        Me._chkOpzioniLinea_3.Location = New System.Drawing.Point(8, 64)
        Me._chkOpzioniLinea_3.Name = "_chkOpzioniLinea_3"
        Me._chkOpzioniLinea_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkOpzioniLinea_3.Size = New System.Drawing.Size(100, 14)
        Me._chkOpzioniLinea_3.TabIndex = 691
        Me._chkOpzioniLinea_3.Tag = "1201"
        Me._chkOpzioniLinea_3.Text = "Opzione 1 **"
        Me._chkOpzioniLinea_3.UseVisualStyleBackColor = False
        Me._chkOpzioniLinea_3.Visible = False
        '
        '_chkOpzioniLinea_2
        '
        Me._chkOpzioniLinea_2.BackColor = System.Drawing.SystemColors.Control
        Me._chkOpzioniLinea_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkOpzioniLinea_2.Enabled = False
        Me._chkOpzioniLinea_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkOpzioniLinea_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkOpzioniLinea.SetIndex(Me._chkOpzioniLinea_2, CType(2, Short))
        Me._chkOpzioniLinea_2.Location = New System.Drawing.Point(8, 48)
        Me._chkOpzioniLinea_2.Name = "_chkOpzioniLinea_2"
        Me._chkOpzioniLinea_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkOpzioniLinea_2.Size = New System.Drawing.Size(100, 14)
        Me._chkOpzioniLinea_2.TabIndex = 690
        Me._chkOpzioniLinea_2.Tag = "1200"
        Me._chkOpzioniLinea_2.Text = "Opzione 1 **"
        Me._chkOpzioniLinea_2.UseVisualStyleBackColor = False
        Me._chkOpzioniLinea_2.Visible = False
        '
        '_chkOpzioniLinea_1
        '
        Me._chkOpzioniLinea_1.BackColor = System.Drawing.SystemColors.Control
        Me._chkOpzioniLinea_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkOpzioniLinea_1.Enabled = False
        Me._chkOpzioniLinea_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkOpzioniLinea_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkOpzioniLinea.SetIndex(Me._chkOpzioniLinea_1, CType(1, Short))
        Me._chkOpzioniLinea_1.Location = New System.Drawing.Point(8, 32)
        Me._chkOpzioniLinea_1.Name = "_chkOpzioniLinea_1"
        Me._chkOpzioniLinea_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkOpzioniLinea_1.Size = New System.Drawing.Size(100, 14)
        Me._chkOpzioniLinea_1.TabIndex = 689
        Me._chkOpzioniLinea_1.Tag = "1202"
        Me._chkOpzioniLinea_1.Text = "Opzione 1 **"
        Me._chkOpzioniLinea_1.UseVisualStyleBackColor = False
        Me._chkOpzioniLinea_1.Visible = False
        '
        '_chkOpzioniLinea_0
        '
        Me._chkOpzioniLinea_0.BackColor = System.Drawing.SystemColors.Control
        Me._chkOpzioniLinea_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkOpzioniLinea_0.Enabled = False
        Me._chkOpzioniLinea_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkOpzioniLinea_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkOpzioniLinea.SetIndex(Me._chkOpzioniLinea_0, CType(0, Short))
        Me._chkOpzioniLinea_0.Location = New System.Drawing.Point(8, 17)
        Me._chkOpzioniLinea_0.Name = "_chkOpzioniLinea_0"
        Me._chkOpzioniLinea_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkOpzioniLinea_0.Size = New System.Drawing.Size(100, 14)
        Me._chkOpzioniLinea_0.TabIndex = 688
        Me._chkOpzioniLinea_0.Tag = "1203"
        Me._chkOpzioniLinea_0.Text = "Opzione 1 **"
        Me._chkOpzioniLinea_0.UseVisualStyleBackColor = False
        Me._chkOpzioniLinea_0.Visible = False
        '
        '_chkParOpz_2
        '
        Me._chkParOpz_2.BackColor = System.Drawing.SystemColors.Control
        Me._chkParOpz_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkParOpz_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkParOpz_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkParOpz.SetIndex(Me._chkParOpz_2, CType(2, Short))
        Me._chkParOpz_2.Location = New System.Drawing.Point(12, 71)
        Me._chkParOpz_2.Name = "_chkParOpz_2"
        Me._chkParOpz_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkParOpz_2.Size = New System.Drawing.Size(175, 17)
        Me._chkParOpz_2.TabIndex = 635
        Me._chkParOpz_2.Tag = "5273"
        Me._chkParOpz_2.Text = "Partizione Ritardata*"
        Me._chkParOpz_2.UseVisualStyleBackColor = False
        '
        '_chkParOpz_1
        '
        Me._chkParOpz_1.BackColor = System.Drawing.SystemColors.Control
        Me._chkParOpz_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkParOpz_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkParOpz_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkParOpz.SetIndex(Me._chkParOpz_1, CType(1, Short))
        Me._chkParOpz_1.Location = New System.Drawing.Point(12, 48)
        Me._chkParOpz_1.Name = "_chkParOpz_1"
        Me._chkParOpz_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkParOpz_1.Size = New System.Drawing.Size(175, 17)
        Me._chkParOpz_1.TabIndex = 634
        Me._chkParOpz_1.Tag = "5272"
        Me._chkParOpz_1.Text = "Partizionec Attivante*"
        Me._chkParOpz_1.UseVisualStyleBackColor = False
        '
        '_chkParOpz_0
        '
        Me._chkParOpz_0.BackColor = System.Drawing.SystemColors.Control
        Me._chkParOpz_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkParOpz_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkParOpz_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkParOpz.SetIndex(Me._chkParOpz_0, CType(0, Short))
        Me._chkParOpz_0.Location = New System.Drawing.Point(12, 25)
        Me._chkParOpz_0.Name = "_chkParOpz_0"
        Me._chkParOpz_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkParOpz_0.Size = New System.Drawing.Size(175, 17)
        Me._chkParOpz_0.TabIndex = 633
        Me._chkParOpz_0.Tag = "5271"
        Me._chkParOpz_0.Text = "Partizione Comune*"
        Me._chkParOpz_0.UseVisualStyleBackColor = False
        '
        '_chkTastieraSuoni_2
        '
        Me._chkTastieraSuoni_2.BackColor = System.Drawing.SystemColors.Control
        Me._chkTastieraSuoni_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkTastieraSuoni_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkTastieraSuoni.SetIndex(Me._chkTastieraSuoni_2, CType(2, Short))
        Me._chkTastieraSuoni_2.Location = New System.Drawing.Point(20, 70)
        Me._chkTastieraSuoni_2.Name = "_chkTastieraSuoni_2"
        Me._chkTastieraSuoni_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkTastieraSuoni_2.Size = New System.Drawing.Size(193, 20)
        Me._chkTastieraSuoni_2.TabIndex = 785
        Me._chkTastieraSuoni_2.Tag = "5276"
        Me._chkTastieraSuoni_2.Text = "Guasto***"
        Me._chkTastieraSuoni_2.UseVisualStyleBackColor = False
        '
        '_chkTastieraSuoni_1
        '
        Me._chkTastieraSuoni_1.BackColor = System.Drawing.SystemColors.Control
        Me._chkTastieraSuoni_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkTastieraSuoni_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkTastieraSuoni.SetIndex(Me._chkTastieraSuoni_1, CType(1, Short))
        Me._chkTastieraSuoni_1.Location = New System.Drawing.Point(20, 49)
        Me._chkTastieraSuoni_1.Name = "_chkTastieraSuoni_1"
    End Sub
End Class
