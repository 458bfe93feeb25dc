Partial Class frmDocument
    Inherits System.Windows.Forms.Form

        <System.Diagnostics.DebuggerStepThrough()> _
        Private Sub InitializeComponentPart13()
        Me._lstUtenteUscita_0.Size = New System.Drawing.Size(256, 148)
        Me._lstUtenteUscita_0.Sorted = True
        Me._lstUtenteUscita_0.TabIndex = 469
        Me._optAreeModAudio_0.BackColor = System.Drawing.SystemColors.Control
        Me._optAreeModAudio_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._optAreeModAudio_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optAreeModAudio_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optAreeModAudio.SetIndex(Me._optAreeModAudio_0, CType(0, Short))
        Me._optAreeModAudio_0.Location = New System.Drawing.Point(138, 175)
        Me._optAreeModAudio_0.Name = "_optAreeModAudio_0"
        Me._optAreeModAudio_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optAreeModAudio_0.Size = New System.Drawing.Size(267, 20)
        Me._optAreeModAudio_0.TabIndex = 523
        Me._optAreeModAudio_0.TabStop = True
        Me._optAreeModAudio_0.Tag = "8113"
        Me._optAreeModAudio_0.Text = "Non Assegnato*"
        Me._optAreeModAudio_0.UseVisualStyleBackColor = False
        Me._optAreeModAudio_8.BackColor = System.Drawing.SystemColors.Control
        Me._optAreeModAudio_8.Cursor = System.Windows.Forms.Cursors.Default
        Me._optAreeModAudio_8.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optAreeModAudio_8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optAreeModAudio.SetIndex(Me._optAreeModAudio_8, CType(8, Short))
        Me._optAreeModAudio_8.Location = New System.Drawing.Point(376, 149)
        Me._optAreeModAudio_8.Name = "_optAreeModAudio_8"
        Me._optAreeModAudio_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optAreeModAudio_8.Size = New System.Drawing.Size(34, 20)
        Me._optAreeModAudio_8.TabIndex = 427
        Me._optAreeModAudio_8.TabStop = True
        Me._optAreeModAudio_8.Text = "8"
        Me._optAreeModAudio_8.UseVisualStyleBackColor = False
        Me._optAreeModAudio_7.BackColor = System.Drawing.SystemColors.Control
        Me._optAreeModAudio_7.Cursor = System.Windows.Forms.Cursors.Default
        Me._optAreeModAudio_7.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optAreeModAudio_7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optAreeModAudio.SetIndex(Me._optAreeModAudio_7, CType(7, Short))
        Me._optAreeModAudio_7.Location = New System.Drawing.Point(342, 149)
        Me._optAreeModAudio_7.Name = "_optAreeModAudio_7"
        Me._optAreeModAudio_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optAreeModAudio_7.Size = New System.Drawing.Size(34, 20)
        Me._optAreeModAudio_7.TabIndex = 426
        Me._optAreeModAudio_7.TabStop = True
        Me._optAreeModAudio_7.Text = "7"
        Me._optAreeModAudio_7.UseVisualStyleBackColor = False
        Me._optAreeModAudio_6.BackColor = System.Drawing.SystemColors.Control
        Me._optAreeModAudio_6.Cursor = System.Windows.Forms.Cursors.Default
        Me._optAreeModAudio_6.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optAreeModAudio_6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optAreeModAudio.SetIndex(Me._optAreeModAudio_6, CType(6, Short))
        Me._optAreeModAudio_6.Location = New System.Drawing.Point(308, 149)
        Me._optAreeModAudio_6.Name = "_optAreeModAudio_6"
        Me._optAreeModAudio_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optAreeModAudio_6.Size = New System.Drawing.Size(34, 20)
        Me._optAreeModAudio_6.TabIndex = 425
        Me._optAreeModAudio_6.TabStop = True
        Me._optAreeModAudio_6.Text = "6"
        Me._optAreeModAudio_6.UseVisualStyleBackColor = False
        Me._optAreeModAudio_5.BackColor = System.Drawing.SystemColors.Control
        Me._optAreeModAudio_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._optAreeModAudio_5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optAreeModAudio_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optAreeModAudio.SetIndex(Me._optAreeModAudio_5, CType(5, Short))
        Me._optAreeModAudio_5.Location = New System.Drawing.Point(274, 149)
        Me._optAreeModAudio_5.Name = "_optAreeModAudio_5"
        Me._optAreeModAudio_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optAreeModAudio_5.Size = New System.Drawing.Size(34, 20)
        Me._optAreeModAudio_5.TabIndex = 424
        Me._optAreeModAudio_5.TabStop = True
        Me._optAreeModAudio_5.Text = "5"
        Me._optAreeModAudio_5.UseVisualStyleBackColor = False
        Me._optAreeModAudio_4.BackColor = System.Drawing.SystemColors.Control
        Me._optAreeModAudio_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._optAreeModAudio_4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optAreeModAudio_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optAreeModAudio.SetIndex(Me._optAreeModAudio_4, CType(4, Short))
        Me._optAreeModAudio_4.Location = New System.Drawing.Point(240, 149)
        Me._optAreeModAudio_4.Name = "_optAreeModAudio_4"
        Me._optAreeModAudio_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optAreeModAudio_4.Size = New System.Drawing.Size(34, 20)
        Me._optAreeModAudio_4.TabIndex = 423
        Me._optAreeModAudio_4.TabStop = True
        Me._optAreeModAudio_4.Text = "4"
        Me._optAreeModAudio_4.UseVisualStyleBackColor = False
        Me._optAreeModAudio_3.BackColor = System.Drawing.SystemColors.Control
        Me._optAreeModAudio_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._optAreeModAudio_3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optAreeModAudio_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optAreeModAudio.SetIndex(Me._optAreeModAudio_3, CType(3, Short))
        Me._optAreeModAudio_3.Location = New System.Drawing.Point(206, 149)
        Me._optAreeModAudio_3.Name = "_optAreeModAudio_3"
        Me._optAreeModAudio_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optAreeModAudio_3.Size = New System.Drawing.Size(34, 20)
        Me._optAreeModAudio_3.TabIndex = 422
        Me._optAreeModAudio_3.TabStop = True
        Me._optAreeModAudio_3.Text = "3"
        Me._optAreeModAudio_3.UseVisualStyleBackColor = False
        Me._optAreeModAudio_2.BackColor = System.Drawing.SystemColors.Control
        Me._optAreeModAudio_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._optAreeModAudio_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optAreeModAudio_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optAreeModAudio.SetIndex(Me._optAreeModAudio_2, CType(2, Short))
        Me._optAreeModAudio_2.Location = New System.Drawing.Point(172, 149)
        Me._optAreeModAudio_2.Name = "_optAreeModAudio_2"
        Me._optAreeModAudio_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optAreeModAudio_2.Size = New System.Drawing.Size(34, 20)
        Me._optAreeModAudio_2.TabIndex = 421
        Me._optAreeModAudio_2.TabStop = True
        Me._optAreeModAudio_2.Text = "2"
        Me._optAreeModAudio_2.UseVisualStyleBackColor = False
        Me._optAreeModAudio_1.BackColor = System.Drawing.SystemColors.Control
        Me._optAreeModAudio_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._optAreeModAudio_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optAreeModAudio_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optAreeModAudio.SetIndex(Me._optAreeModAudio_1, CType(1, Short))
        Me._optAreeModAudio_1.Location = New System.Drawing.Point(138, 149)
        Me._optAreeModAudio_1.Name = "_optAreeModAudio_1"
        Me._optAreeModAudio_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optAreeModAudio_1.Size = New System.Drawing.Size(34, 20)
        Me._optAreeModAudio_1.TabIndex = 420
        Me._optAreeModAudio_1.TabStop = True
        Me._optAreeModAudio_1.Text = "1"
        Me._optAreeModAudio_1.UseVisualStyleBackColor = False
        Me._optBilanciamento_0.BackColor = System.Drawing.SystemColors.Control
        Me._optBilanciamento_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._optBilanciamento_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optBilanciamento_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optBilanciamento.SetIndex(Me._optBilanciamento_0, CType(0, Short))
        Me._optBilanciamento_0.Location = New System.Drawing.Point(0, 0)
        Me._optBilanciamento_0.Name = "_optBilanciamento_0"
        Me._optBilanciamento_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optBilanciamento_0.Size = New System.Drawing.Size(180, 23)
        Me._optBilanciamento_0.TabIndex = 810
        Me._optBilanciamento_0.TabStop = True
        Me._optBilanciamento_0.Tag = "1131"
        Me._optBilanciamento_0.Text = "Normalmente Chiusa **"
        Me._optBilanciamento_0.UseVisualStyleBackColor = False
        Me._optBilanciamento_1.BackColor = System.Drawing.SystemColors.Control
        Me._optBilanciamento_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._optBilanciamento_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optBilanciamento_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optBilanciamento.SetIndex(Me._optBilanciamento_1, CType(1, Short))
        Me._optBilanciamento_1.Location = New System.Drawing.Point(0, 23)
        Me._optBilanciamento_1.Name = "_optBilanciamento_1"
        Me._optBilanciamento_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optBilanciamento_1.Size = New System.Drawing.Size(180, 23)
        Me._optBilanciamento_1.TabIndex = 809
        Me._optBilanciamento_1.TabStop = True
        Me._optBilanciamento_1.Tag = "1132"
        Me._optBilanciamento_1.Text = "Singolo Bilanciamento **"
        Me._optBilanciamento_1.UseVisualStyleBackColor = False
        Me._optBilanciamento_2.BackColor = System.Drawing.SystemColors.Control
        Me._optBilanciamento_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._optBilanciamento_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optBilanciamento_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optBilanciamento.SetIndex(Me._optBilanciamento_2, CType(2, Short))
        Me._optBilanciamento_2.Location = New System.Drawing.Point(0, 46)
        Me._optBilanciamento_2.Name = "_optBilanciamento_2"
        Me._optBilanciamento_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optBilanciamento_2.Size = New System.Drawing.Size(180, 23)
        Me._optBilanciamento_2.TabIndex = 808
        Me._optBilanciamento_2.TabStop = True
        Me._optBilanciamento_2.Tag = "1133"
        Me._optBilanciamento_2.Text = "Doppio Bilanciamento **"
        Me._optBilanciamento_2.UseVisualStyleBackColor = False
        Me._optBilanciamento_3.BackColor = System.Drawing.SystemColors.Control
        Me._optBilanciamento_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._optBilanciamento_3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optBilanciamento_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optBilanciamento.SetIndex(Me._optBilanciamento_3, CType(3, Short))
        Me._optBilanciamento_3.Location = New System.Drawing.Point(0, 69)
        Me._optBilanciamento_3.Name = "_optBilanciamento_3"
        Me._optBilanciamento_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optBilanciamento_3.Size = New System.Drawing.Size(180, 23)
        Me._optBilanciamento_3.TabIndex = 807
        Me._optBilanciamento_3.TabStop = True
        Me._optBilanciamento_3.Tag = "1134"
        Me._optBilanciamento_3.Text = "Normalmente Aperta **"
        Me._optBilanciamento_3.UseVisualStyleBackColor = False
        Me._optBilanciamento_4.BackColor = System.Drawing.SystemColors.Control
        Me._optBilanciamento_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._optBilanciamento_4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optBilanciamento_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optBilanciamento.SetIndex(Me._optBilanciamento_4, CType(4, Short))
        Me._optBilanciamento_4.Location = New System.Drawing.Point(0, 92)
        Me._optBilanciamento_4.Name = "_optBilanciamento_4"
        Me._optBilanciamento_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optBilanciamento_4.Size = New System.Drawing.Size(180, 23)
        Me._optBilanciamento_4.TabIndex = 806
        Me._optBilanciamento_4.TabStop = True
        Me._optBilanciamento_4.Tag = "1135"
        Me._optBilanciamento_4.Text = "Wireless **"
        Me._optBilanciamento_4.UseVisualStyleBackColor = False
        Me._optBilanciamento_4.Visible = False
        Me._optMPE_2.BackColor = System.Drawing.SystemColors.Control
        Me._optMPE_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._optMPE_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optMPE_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optMPE.SetIndex(Me._optMPE_2, CType(2, Short))
        Me._optMPE_2.Location = New System.Drawing.Point(14, 148)
        Me._optMPE_2.Name = "_optMPE_2"
        Me._optMPE_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optMPE_2.Size = New System.Drawing.Size(280, 25)
        Me._optMPE_2.TabIndex = 583
        Me._optMPE_2.TabStop = True
        Me._optMPE_2.Tag = "1771"
        Me._optMPE_2.Text = "Modulo Wireless*"
        Me._optMPE_2.UseVisualStyleBackColor = False
        Me._optMPE_1.BackColor = System.Drawing.SystemColors.Control
        Me._optMPE_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._optMPE_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optMPE_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optMPE.SetIndex(Me._optMPE_1, CType(1, Short))
        Me._optMPE_1.Location = New System.Drawing.Point(14, 52)
        Me._optMPE_1.Name = "_optMPE_1"
        Me._optMPE_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optMPE_1.Size = New System.Drawing.Size(280, 25)
        Me._optMPE_1.TabIndex = 581
        Me._optMPE_1.TabStop = True
        Me._optMPE_1.Tag = "1770"
        Me._optMPE_1.Text = "Com. Tel. PSTN + GSM*"
        Me._optMPE_1.UseVisualStyleBackColor = False
        Me._optMPE_0.BackColor = System.Drawing.SystemColors.Control
        Me._optMPE_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._optMPE_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optMPE_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optMPE.SetIndex(Me._optMPE_0, CType(0, Short))
        Me._optMPE_0.Location = New System.Drawing.Point(14, 20)
        Me._optMPE_0.Name = "_optMPE_0"
        Me._optMPE_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optMPE_0.Size = New System.Drawing.Size(280, 25)
        Me._optMPE_0.TabIndex = 580
        Me._optMPE_0.TabStop = True
        Me._optMPE_0.Tag = "1769"
        Me._optMPE_0.Text = "Com. Tel. solo PSTN*"
        Me._optMPE_0.UseVisualStyleBackColor = False
        Me._optMPE_3.BackColor = System.Drawing.SystemColors.Control
        Me._optMPE_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._optMPE_3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optMPE_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optMPE.SetIndex(Me._optMPE_3, CType(3, Short))
        Me._optMPE_3.Location = New System.Drawing.Point(14, 116)
        Me._optMPE_3.Name = "_optMPE_3"
        Me._optMPE_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optMPE_3.Size = New System.Drawing.Size(280, 25)
        Me._optMPE_3.TabIndex = 582
        Me._optMPE_3.TabStop = True
        Me._optMPE_3.Tag = "9020"
        Me._optMPE_3.Text = "Modulo LAN*"
        Me._optMPE_3.UseVisualStyleBackColor = False
        Me._optMPE_4.BackColor = System.Drawing.SystemColors.Control
        Me._optMPE_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._optMPE_4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optMPE_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optMPE.SetIndex(Me._optMPE_4, CType(4, Short))
        Me._optMPE_4.Location = New System.Drawing.Point(14, 148)
        Me._optMPE_4.Name = "_optMPE_4"
        Me._optMPE_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optMPE_4.Size = New System.Drawing.Size(280, 25)
        Me._optMPE_4.TabIndex = 584
        Me._optMPE_4.TabStop = True
        Me._optMPE_4.Tag = "9149"
        Me._optMPE_4.Text = "Modulo Wireless*"
        Me._optMPE_4.UseVisualStyleBackColor = False
        Me._optMPE_5.BackColor = System.Drawing.SystemColors.Control
        Me._optMPE_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._optMPE_5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optMPE_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optMPE.SetIndex(Me._optMPE_5, CType(5, Short))
        Me._optMPE_5.Location = New System.Drawing.Point(14, 84)
        Me._optMPE_5.Name = "_optMPE_5"
        Me._optMPE_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optMPE_5.Size = New System.Drawing.Size(280, 25)
        Me._optMPE_5.TabIndex = 585
        Me._optMPE_5.TabStop = True
        Me._optMPE_5.Tag = "1981"
        Me._optMPE_5.Text = "Com. Tel. solo GSM*"
        Me._optMPE_5.UseVisualStyleBackColor = False
        Me._optMPE_7.BackColor = System.Drawing.SystemColors.Control
        Me._optMPE_7.Cursor = System.Windows.Forms.Cursors.Default
        Me._optMPE_7.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optMPE_7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optMPE.SetIndex(Me._optMPE_7, CType(7, Short))
        Me._optMPE_7.Location = New System.Drawing.Point(14, 180)
        Me._optMPE_7.Name = "_optMPE_7"
        Me._optMPE_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optMPE_7.Size = New System.Drawing.Size(280, 25)
        Me._optMPE_7.TabIndex = 584
        Me._optMPE_7.TabStop = True
        Me._optMPE_7.Tag = "9180"
        Me._optMPE_7.Text = "Modulo Wireless*"
        Me._optMPE_7.UseVisualStyleBackColor = False
        Me._optNUscite_0.BackColor = System.Drawing.SystemColors.Control
        Me._optNUscite_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._optNUscite_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optNUscite_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optNUscite.SetIndex(Me._optNUscite_0, CType(0, Short))
        Me._optNUscite_0.Location = New System.Drawing.Point(14, 20)
        Me._optNUscite_0.Name = "_optNUscite_0"
        Me._optNUscite_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optNUscite_0.Size = New System.Drawing.Size(45, 27)
        Me._optNUscite_0.TabIndex = 194
        Me._optNUscite_0.TabStop = True
        Me._optNUscite_0.Text = "&4"
        Me._optNUscite_0.UseVisualStyleBackColor = False
        Me._optNUscite_1.BackColor = System.Drawing.SystemColors.Control
        Me._optNUscite_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._optNUscite_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optNUscite_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optNUscite.SetIndex(Me._optNUscite_1, CType(1, Short))
        Me._optNUscite_1.Location = New System.Drawing.Point(94, 20)
        Me._optNUscite_1.Name = "_optNUscite_1"
        Me._optNUscite_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optNUscite_1.Size = New System.Drawing.Size(43, 27)
        Me._optNUscite_1.TabIndex = 193
        Me._optNUscite_1.TabStop = True
        Me._optNUscite_1.Text = "&8"
        Me._optNUscite_1.UseVisualStyleBackColor = False
        Me._optNlinee_2.BackColor = System.Drawing.SystemColors.Control
        Me._optNlinee_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._optNlinee_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optNlinee_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optNlinee.SetIndex(Me._optNlinee_2, CType(2, Short))
        Me._optNlinee_2.Location = New System.Drawing.Point(126, 20)
        Me._optNlinee_2.Name = "_optNlinee_2"
        Me._optNlinee_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optNlinee_2.Size = New System.Drawing.Size(42, 27)
        Me._optNlinee_2.TabIndex = 70
        Me._optNlinee_2.TabStop = True
        Me._optNlinee_2.Text = "&8"
        Me._optNlinee_2.UseVisualStyleBackColor = False
        Me._optNlinee_1.BackColor = System.Drawing.SystemColors.Control
        Me._optNlinee_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._optNlinee_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optNlinee_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optNlinee.SetIndex(Me._optNlinee_1, CType(1, Short))
        Me._optNlinee_1.Location = New System.Drawing.Point(70, 20)
        Me._optNlinee_1.Name = "_optNlinee_1"
        Me._optNlinee_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optNlinee_1.Size = New System.Drawing.Size(42, 27)
        Me._optNlinee_1.TabIndex = 69
        Me._optNlinee_1.TabStop = True
        Me._optNlinee_1.Text = "&4"
        Me._optNlinee_1.UseVisualStyleBackColor = False
        Me._optNlinee_0.BackColor = System.Drawing.SystemColors.Control
        Me._optNlinee_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._optNlinee_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optNlinee_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optNlinee.SetIndex(Me._optNlinee_0, CType(0, Short))
        Me._optNlinee_0.Location = New System.Drawing.Point(14, 20)
        Me._optNlinee_0.Name = "_optNlinee_0"
        Me._optNlinee_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optNlinee_0.Size = New System.Drawing.Size(42, 27)
        Me._optNlinee_0.TabIndex = 68
        Me._optNlinee_0.TabStop = True
        Me._optNlinee_0.Text = "&2"
        Me._optNlinee_0.UseVisualStyleBackColor = False
        Me._optSensibilità_2.BackColor = System.Drawing.SystemColors.Control
        Me._optSensibilità_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._optSensibilità_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optSensibilità_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optSensibilità.SetIndex(Me._optSensibilità_2, CType(2, Short))
        Me._optSensibilità_2.Location = New System.Drawing.Point(9, 53)
        Me._optSensibilità_2.Name = "_optSensibilità_2"
        Me._optSensibilità_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optSensibilità_2.Size = New System.Drawing.Size(77, 20)
        Me._optSensibilità_2.TabIndex = 82
        Me._optSensibilità_2.TabStop = True
        Me._optSensibilità_2.Tag = "1220"
        Me._optSensibilità_2.Text = "Filo **"
        Me._optSensibilità_2.UseVisualStyleBackColor = False
        Me._optSensibilità_1.BackColor = System.Drawing.SystemColors.Control
        Me._optSensibilità_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._optSensibilità_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optSensibilità_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optSensibilità.SetIndex(Me._optSensibilità_1, CType(1, Short))
        Me._optSensibilità_1.Location = New System.Drawing.Point(9, 30)
        Me._optSensibilità_1.Name = "_optSensibilità_1"
        Me._optSensibilità_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optSensibilità_1.Size = New System.Drawing.Size(91, 20)
        Me._optSensibilità_1.TabIndex = 81
        Me._optSensibilità_1.TabStop = True
        Me._optSensibilità_1.Tag = "1219"
        Me._optSensibilità_1.Text = "Vibrazione **"
        Me._optSensibilità_1.UseVisualStyleBackColor = False
        Me._optSensibilità_0.BackColor = System.Drawing.SystemColors.Control
        Me._optSensibilità_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._optSensibilità_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optSensibilità_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optSensibilità.SetIndex(Me._optSensibilità_0, CType(0, Short))
        Me._optSensibilità_0.Location = New System.Drawing.Point(9, 76)
        Me._optSensibilità_0.Name = "_optSensibilità_0"
        Me._optSensibilità_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optSensibilità_0.Size = New System.Drawing.Size(113, 20)
        Me._optSensibilità_0.TabIndex = 80
        Me._optSensibilità_0.TabStop = True
        Me._optSensibilità_0.Tag = "1218"
        Me._optSensibilità_0.Text = "Standard **"
        Me._optSensibilità_0.UseVisualStyleBackColor = False
        Me._optTipoCanale_3.BackColor = System.Drawing.SystemColors.Control
        Me._optTipoCanale_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._optTipoCanale_3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optTipoCanale_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optTipoCanale.SetIndex(Me._optTipoCanale_3, CType(3, Short))
        Me._optTipoCanale_3.Location = New System.Drawing.Point(109, 37)
        Me._optTipoCanale_3.Name = "_optTipoCanale_3"
        Me._optTipoCanale_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optTipoCanale_3.Size = New System.Drawing.Size(98, 20)
        Me._optTipoCanale_3.TabIndex = 584
        Me._optTipoCanale_3.TabStop = True
        Me._optTipoCanale_3.Tag = "1773"
        Me._optTipoCanale_3.Text = "Telecomando*"
        Me._optTipoCanale_3.UseVisualStyleBackColor = False
        Me._optTipoCanale_2.BackColor = System.Drawing.SystemColors.Control
        Me._optTipoCanale_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._optTipoCanale_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optTipoCanale_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optTipoCanale.SetIndex(Me._optTipoCanale_2, CType(2, Short))
        Me._optTipoCanale_2.Location = New System.Drawing.Point(7, 37)
        Me._optTipoCanale_2.Name = "_optTipoCanale_2"
        Me._optTipoCanale_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optTipoCanale_2.Size = New System.Drawing.Size(96, 20)
        Me._optTipoCanale_2.TabIndex = 583
        Me._optTipoCanale_2.TabStop = True
        Me._optTipoCanale_2.Text = "SMS"
        Me._optTipoCanale_2.UseVisualStyleBackColor = False
        Me._optTipoCanale_1.BackColor = System.Drawing.SystemColors.Control
        Me._optTipoCanale_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._optTipoCanale_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optTipoCanale_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optTipoCanale.SetIndex(Me._optTipoCanale_1, CType(1, Short))
        Me._optTipoCanale_1.Location = New System.Drawing.Point(109, 15)
        Me._optTipoCanale_1.Name = "_optTipoCanale_1"
        Me._optTipoCanale_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optTipoCanale_1.Size = New System.Drawing.Size(98, 20)
        Me._optTipoCanale_1.TabIndex = 311
        Me._optTipoCanale_1.TabStop = True
        Me._optTipoCanale_1.Tag = "1413"
        Me._optTipoCanale_1.Text = "Vocale*"
        Me._optTipoCanale_1.UseVisualStyleBackColor = False
        Me._optTipoCanale_0.BackColor = System.Drawing.SystemColors.Control
        Me._optTipoCanale_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._optTipoCanale_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optTipoCanale_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optTipoCanale.SetIndex(Me._optTipoCanale_0, CType(0, Short))
        Me._optTipoCanale_0.Location = New System.Drawing.Point(7, 15)
        Me._optTipoCanale_0.Name = "_optTipoCanale_0"
        Me._optTipoCanale_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optTipoCanale_0.Size = New System.Drawing.Size(96, 20)
        Me._optTipoCanale_0.TabIndex = 310
        Me._optTipoCanale_0.TabStop = True
        Me._optTipoCanale_0.Tag = "1412"
        Me._optTipoCanale_0.Text = "Digitale*"
        Me._optTipoCanale_0.UseVisualStyleBackColor = False
        Me._optTipoUtente_3.BackColor = System.Drawing.SystemColors.Control
        Me._optTipoUtente_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._optTipoUtente_3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optTipoUtente_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optTipoUtente.SetIndex(Me._optTipoUtente_3, CType(3, Short))
        Me._optTipoUtente_3.Location = New System.Drawing.Point(65, 16)
        Me._optTipoUtente_3.Name = "_optTipoUtente_3"
        Me._optTipoUtente_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optTipoUtente_3.Size = New System.Drawing.Size(63, 19)
        Me._optTipoUtente_3.TabIndex = 454
        Me._optTipoUtente_3.TabStop = True
        Me._optTipoUtente_3.Tag = "1312"
        Me._optTipoUtente_3.Text = "Option1"
        Me._optTipoUtente_3.UseVisualStyleBackColor = False
        Me._optTipoUtente_2.BackColor = System.Drawing.SystemColors.Control
        Me._optTipoUtente_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._optTipoUtente_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optTipoUtente_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optTipoUtente.SetIndex(Me._optTipoUtente_2, CType(2, Short))
        Me._optTipoUtente_2.Location = New System.Drawing.Point(3, 16)
        Me._optTipoUtente_2.Name = "_optTipoUtente_2"
        Me._optTipoUtente_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optTipoUtente_2.Size = New System.Drawing.Size(73, 19)
        Me._optTipoUtente_2.TabIndex = 453
        Me._optTipoUtente_2.TabStop = True
        Me._optTipoUtente_2.Tag = "1311"
        Me._optTipoUtente_2.Text = "Option1"
        Me._optTipoUtente_2.UseVisualStyleBackColor = False
        Me._optTipoUtente_1.BackColor = System.Drawing.SystemColors.Control
        Me._optTipoUtente_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._optTipoUtente_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optTipoUtente_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optTipoUtente.SetIndex(Me._optTipoUtente_1, CType(1, Short))
        Me._optTipoUtente_1.Location = New System.Drawing.Point(-133, 40)
        Me._optTipoUtente_1.Name = "_optTipoUtente_1"
        Me._optTipoUtente_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optTipoUtente_1.Size = New System.Drawing.Size(127, 17)
        Me._optTipoUtente_1.TabIndex = 217
        Me._optTipoUtente_1.TabStop = True
        Me._optTipoUtente_1.Tag = "1312"
        Me._optTipoUtente_1.Text = "Option1"
        Me._optTipoUtente_1.UseVisualStyleBackColor = False
        Me._optTipoUtente_0.BackColor = System.Drawing.SystemColors.Control
        Me._optTipoUtente_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._optTipoUtente_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optTipoUtente_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optTipoUtente.SetIndex(Me._optTipoUtente_0, CType(0, Short))
        Me._optTipoUtente_0.Location = New System.Drawing.Point(-1333, 20)
        Me._optTipoUtente_0.Name = "_optTipoUtente_0"
        Me._optTipoUtente_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optTipoUtente_0.Size = New System.Drawing.Size(127, 17)
        Me._optTipoUtente_0.TabIndex = 216
        Me._optTipoUtente_0.TabStop = True
        Me._optTipoUtente_0.Tag = "1311"
        Me._optTipoUtente_0.Text = "Option1"
        Me._optTipoUtente_0.UseVisualStyleBackColor = False
        Me._picDocument_20.BackColor = System.Drawing.SystemColors.Control
        Me._picDocument_20.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._picDocument_20.Controls.Add(Me.fraOptSuoniTastiera)
        Me._picDocument_20.Cursor = System.Windows.Forms.Cursors.Default
        Me._picDocument_20.Dock = System.Windows.Forms.DockStyle.Fill
        Me._picDocument_20.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._picDocument_20.ForeColor = System.Drawing.SystemColors.ControlText
        Me.picDocument.SetIndex(Me._picDocument_20, CType(20, Short))
        Me._picDocument_20.Location = New System.Drawing.Point(3, 3)
        Me._picDocument_20.Name = "_picDocument_20"
        Me._picDocument_20.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._picDocument_20.Size = New System.Drawing.Size(779, 482)
        Me._picDocument_20.TabIndex = 714
        Me._picDocument_20.TabStop = True
        Me.fraOptSuoniTastiera.BackColor = System.Drawing.SystemColors.Control
        Me.fraOptSuoniTastiera.Controls.Add(Me._chkTastieraSuoni_2)
        Me.fraOptSuoniTastiera.Controls.Add(Me._chkTastieraSuoni_1)
        Me.fraOptSuoniTastiera.Controls.Add(Me._chkTastieraSuoni_9)
        Me.fraOptSuoniTastiera.Controls.Add(Me._chkTastieraSuoni_8)
        Me.fraOptSuoniTastiera.Controls.Add(Me._chkTastieraSuoni_7)
        Me.fraOptSuoniTastiera.Controls.Add(Me._chkTastieraSuoni_6)
        Me.fraOptSuoniTastiera.Controls.Add(Me._chkTastieraSuoni_5)
        Me.fraOptSuoniTastiera.Controls.Add(Me._chkTastieraSuoni_4)
        Me.fraOptSuoniTastiera.Controls.Add(Me._chkTastieraSuoni_3)
        Me.fraOptSuoniTastiera.Controls.Add(Me._chkTastieraSuoni_0)
        Me.fraOptSuoniTastiera.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraOptSuoniTastiera.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraOptSuoniTastiera.Location = New System.Drawing.Point(20, 18)
        Me.fraOptSuoniTastiera.Name = "fraOptSuoniTastiera"
        Me.fraOptSuoniTastiera.Padding = New System.Windows.Forms.Padding(0)
        Me.fraOptSuoniTastiera.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraOptSuoniTastiera.Size = New System.Drawing.Size(397, 139)
        Me.fraOptSuoniTastiera.TabIndex = 715
        Me.fraOptSuoniTastiera.TabStop = False
        Me.fraOptSuoniTastiera.Tag = "5089"
        Me.fraOptSuoniTastiera.Text = "Suoni Tastiere***"
        Me._picDocument_19.BackColor = System.Drawing.SystemColors.Control
        Me._picDocument_19.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._picDocument_19.Controls.Add(Me.grpCom)
        Me._picDocument_19.Controls.Add(Me._cmdModifica_19)
        Me._picDocument_19.Cursor = System.Windows.Forms.Cursors.Default
        Me._picDocument_19.Dock = System.Windows.Forms.DockStyle.Fill
        Me._picDocument_19.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._picDocument_19.ForeColor = System.Drawing.SystemColors.ControlText
        Me.picDocument.SetIndex(Me._picDocument_19, CType(19, Short))
        Me._picDocument_19.Location = New System.Drawing.Point(3, 3)
        Me._picDocument_19.Name = "_picDocument_19"
        Me._picDocument_19.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._picDocument_19.Size = New System.Drawing.Size(779, 482)
        Me._picDocument_19.TabIndex = 572
        Me._picDocument_19.TabStop = True
        Me.grpCom.Controls.Add(Me.Serial_MPE)
        Me.grpCom.Controls.Add(Me.Label14)
        Me.grpCom.Controls.Add(Me.IFR_Versione_label)
        Me.grpCom.Controls.Add(Me.Versione_MPE)
        Me.grpCom.Controls.Add(Me._txtMPE_2)
        Me.grpCom.Controls.Add(Me._lblMPE_0)
        Me.grpCom.Controls.Add(Me.frmMPE)
        Me.grpCom.Controls.Add(Me._lblMPE_1)
        Me.grpCom.Controls.Add(Me._chkEscluso_19)
        Me.grpCom.Controls.Add(Me._txtMPE_0)
        Me.grpCom.Controls.Add(Me._txtMPE_1)
        Me.grpCom.Location = New System.Drawing.Point(25, 28)
        Me.grpCom.Name = "grpCom"
        Me.grpCom.Size = New System.Drawing.Size(456, 454)
        Me.grpCom.TabIndex = 732
        Me.grpCom.TabStop = False
        Me.Serial_MPE.AcceptsReturn = True
        Me.Serial_MPE.BackColor = System.Drawing.SystemColors.Window
        Me.Serial_MPE.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Serial_MPE.Enabled = False
        Me.Serial_MPE.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Serial_MPE.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Serial_MPE.Location = New System.Drawing.Point(178, 148)
        Me.Serial_MPE.MaxLength = 1
        Me.Serial_MPE.Name = "Serial_MPE"
        Me.Serial_MPE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Serial_MPE.Size = New System.Drawing.Size(111, 23)
        Me.Serial_MPE.TabIndex = 583
        Me.Serial_MPE.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Label14.BackColor = System.Drawing.SystemColors.Control
        Me.Label14.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label14.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label14.Location = New System.Drawing.Point(38, 151)
        Me.Label14.Name = "Label14"
        Me.Label14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label14.Size = New System.Drawing.Size(134, 21)
        Me.Label14.TabIndex = 582
        Me.Label14.Tag = "9119"
        Me.Label14.Text = "S/N Modulo **"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.IFR_Versione_label.BackColor = System.Drawing.SystemColors.Control
        Me.IFR_Versione_label.Cursor = System.Windows.Forms.Cursors.Default
        Me.IFR_Versione_label.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.IFR_Versione_label.ForeColor = System.Drawing.SystemColors.ControlText
        Me.IFR_Versione_label.Location = New System.Drawing.Point(38, 125)
        Me.IFR_Versione_label.Name = "IFR_Versione_label"
        Me.IFR_Versione_label.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.IFR_Versione_label.Size = New System.Drawing.Size(134, 21)
        Me.IFR_Versione_label.TabIndex = 580
        Me.IFR_Versione_label.Tag = "9118"
        Me.IFR_Versione_label.Text = "Versione SW **"
        Me.IFR_Versione_label.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.Versione_MPE.AcceptsReturn = True
        Me.Versione_MPE.BackColor = System.Drawing.SystemColors.Window
        Me.Versione_MPE.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Versione_MPE.Enabled = False
        Me.Versione_MPE.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Versione_MPE.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Versione_MPE.Location = New System.Drawing.Point(178, 122)
        Me.Versione_MPE.MaxLength = 1
        Me.Versione_MPE.Name = "Versione_MPE"
        Me.Versione_MPE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Versione_MPE.Size = New System.Drawing.Size(34, 23)
        Me.Versione_MPE.TabIndex = 581
        Me.Versione_MPE.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me._txtMPE_2.BackColor = System.Drawing.Color.Black
        Me._txtMPE_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtMPE_2.Font = New System.Drawing.Font("Arial", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtMPE_2.ForeColor = System.Drawing.Color.White
        Me.txtMPE.SetIndex(Me._txtMPE_2, CType(2, Short))
        Me._txtMPE_2.Location = New System.Drawing.Point(6, 10)
        Me._txtMPE_2.Name = "_txtMPE_2"
        Me._txtMPE_2.ReadOnly = True
        Me._txtMPE_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtMPE_2.Size = New System.Drawing.Size(64, 53)
        Me._txtMPE_2.TabIndex = 573
        Me._txtMPE_2.Text = "16"
        Me._txtMPE_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.frmMPE.BackColor = System.Drawing.SystemColors.Control
        Me.frmMPE.Controls.Add(Me._optMPE_7)
        Me.frmMPE.Controls.Add(Me._optMPE_5)
        Me.frmMPE.Controls.Add(Me._optMPE_4)
        Me.frmMPE.Controls.Add(Me._optMPE_3)
        Me.frmMPE.Controls.Add(Me._optMPE_1)
        Me.frmMPE.Controls.Add(Me._optMPE_0)
        Me.frmMPE.Enabled = False
        Me.frmMPE.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frmMPE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frmMPE.Location = New System.Drawing.Point(41, 175)
        Me.frmMPE.Name = "frmMPE"
        Me.frmMPE.Padding = New System.Windows.Forms.Padding(0)
        Me.frmMPE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frmMPE.Size = New System.Drawing.Size(310, 254)
        Me.frmMPE.TabIndex = 579
        Me.frmMPE.TabStop = False
        Me.frmMPE.Tag = "1384"
        Me.frmMPE.Text = "Frame1"
        Me._txtMPE_0.BackColor = System.Drawing.SystemColors.Window
        Me._txtMPE_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtMPE_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtMPE_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtMPE.SetIndex(Me._txtMPE_0, CType(0, Short))
        Me._txtMPE_0.Location = New System.Drawing.Point(178, 69)
        Me._txtMPE_0.MaxLength = 16
        Me._txtMPE_0.Name = "_txtMPE_0"
        Me._txtMPE_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtMPE_0.Size = New System.Drawing.Size(260, 23)
        Me._txtMPE_0.TabIndex = 574
        Me._txtMPE_1.BackColor = System.Drawing.SystemColors.Window
        Me._txtMPE_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtMPE_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtMPE_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtMPE.SetIndex(Me._txtMPE_1, CType(1, Short))
        Me._txtMPE_1.Location = New System.Drawing.Point(178, 96)
        Me._txtMPE_1.MaxLength = 50
        Me._txtMPE_1.Name = "_txtMPE_1"
        Me._txtMPE_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtMPE_1.Size = New System.Drawing.Size(260, 23)
        Me._txtMPE_1.TabIndex = 575
        Me._picDocument_1.BackColor = System.Drawing.SystemColors.Control
        Me._picDocument_1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._picDocument_1.Controls.Add(Me.TabControlAreaCentrale)
        Me._picDocument_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._picDocument_1.Dock = System.Windows.Forms.DockStyle.Fill
        Me._picDocument_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._picDocument_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.picDocument.SetIndex(Me._picDocument_1, CType(1, Short))
        Me._picDocument_1.Location = New System.Drawing.Point(3, 3)
        Me._picDocument_1.Name = "_picDocument_1"
        Me._picDocument_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._picDocument_1.Size = New System.Drawing.Size(779, 482)
        Me._picDocument_1.TabIndex = 22
        Me._picDocument_1.TabStop = True
        Me._picDocument_1.Visible = False
        Me.TabControlAreaCentrale.Appearance = System.Windows.Forms.TabAppearance.Buttons
        Me.TabControlAreaCentrale.Controls.Add(Me.TabPage25)
        Me.TabControlAreaCentrale.Controls.Add(Me.TabPage26)
        Me.TabControlAreaCentrale.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControlAreaCentrale.Location = New System.Drawing.Point(0, 0)
        Me.TabControlAreaCentrale.Name = "TabControlAreaCentrale"
        Me.TabControlAreaCentrale.SelectedIndex = 0
        Me.TabControlAreaCentrale.Size = New System.Drawing.Size(775, 478)
        Me.TabControlAreaCentrale.TabIndex = 660
        Me.TabPage25.Controls.Add(Me.grpArea)
        Me.TabPage25.Location = New System.Drawing.Point(4, 27)
        Me.TabPage25.Name = "TabPage25"
        Me.TabPage25.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage25.Size = New System.Drawing.Size(767, 447)
        Me.TabPage25.TabIndex = 0
        Me.TabPage25.Text = "Area"
        Me.TabPage25.UseVisualStyleBackColor = True
        Me.grpArea.Controls.Add(Me._txtArea_2)
        Me.grpArea.Controls.Add(Me._txtArea_0)
        Me.grpArea.Controls.Add(Me._chkArea_6)
        Me.grpArea.Controls.Add(Me._chkArea_4)
        Me.grpArea.Controls.Add(Me._txtArea_1)
        Me.grpArea.Controls.Add(Me._lblArea_2)
        Me.grpArea.Controls.Add(Me._lblArea_0)
        Me.grpArea.Controls.Add(Me._chkArea_2)
        Me.grpArea.Controls.Add(Me._chkArea_1)
        Me.grpArea.Controls.Add(Me._chkArea_3)
        Me.grpArea.Controls.Add(Me._chkArea_5)
        Me.grpArea.Controls.Add(Me._chkArea_7)
        Me.grpArea.Controls.Add(Me._chkArea_0)
        Me.grpArea.Controls.Add(Me._lblArea_1)
        Me.grpArea.Location = New System.Drawing.Point(146, 123)
        Me.grpArea.Name = "grpArea"
        Me.grpArea.Size = New System.Drawing.Size(445, 158)
        Me.grpArea.TabIndex = 76
        Me.grpArea.TabStop = False
        Me._txtArea_2.AcceptsReturn = True
        Me._txtArea_2.BackColor = System.Drawing.SystemColors.Window
        Me._txtArea_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtArea_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtArea_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtArea.SetIndex(Me._txtArea_2, CType(2, Short))
        Me._txtArea_2.Location = New System.Drawing.Point(149, 74)
        Me._txtArea_2.MaxLength = 177
        Me._txtArea_2.Multiline = True
        Me._txtArea_2.Name = "_txtArea_2"
        Me._txtArea_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtArea_2.Size = New System.Drawing.Size(276, 55)
        Me._txtArea_2.TabIndex = 30
        Me._txtArea_0.AcceptsReturn = True
        Me._txtArea_0.BackColor = System.Drawing.Color.Black
        Me._txtArea_0.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me._txtArea_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtArea_0.Font = New System.Drawing.Font("Arial", 13.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtArea_0.ForeColor = System.Drawing.Color.White
        Me.txtArea.SetIndex(Me._txtArea_0, CType(0, Short))
        Me._txtArea_0.Location = New System.Drawing.Point(8, 14)
        Me._txtArea_0.MaxLength = 0
        Me._txtArea_0.Name = "_txtArea_0"
        Me._txtArea_0.ReadOnly = True
        Me._txtArea_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtArea_0.Size = New System.Drawing.Size(36, 26)
        Me._txtArea_0.TabIndex = 74
        Me._txtArea_0.TabStop = False
        Me._txtArea_0.Text = "16"
        Me._txtArea_0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me._txtArea_1.AcceptsReturn = True
        Me._txtArea_1.BackColor = System.Drawing.Color.White
        Me._txtArea_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtArea_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtArea_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtArea.SetIndex(Me._txtArea_1, CType(1, Short))
        Me._txtArea_1.Location = New System.Drawing.Point(149, 45)
        Me._txtArea_1.MaxLength = 16
        Me._txtArea_1.Name = "_txtArea_1"
        Me._txtArea_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtArea_1.Size = New System.Drawing.Size(276, 23)
        Me._txtArea_1.TabIndex = 29
        Me._txtArea_1.Text = "MMMMMMMMMMMMMMMMMMMMMMMMM"
        Me.TabPage26.Controls.Add(Me.grpCen)
        Me.TabPage26.Controls.Add(Me.fraCodiceImp)
        Me.TabPage26.Controls.Add(Me._cmdAggiorna_1)
        Me.TabPage26.Controls.Add(Me._cmdModifica_1)
        Me.TabPage26.Location = New System.Drawing.Point(4, 27)
        Me.TabPage26.Name = "TabPage26"
        Me.TabPage26.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage26.Size = New System.Drawing.Size(767, 447)
        Me.TabPage26.TabIndex = 1
        Me.TabPage26.Text = "Centrale"
        Me.TabPage26.UseVisualStyleBackColor = True
        Me.grpCen.Controls.Add(Me._fraOptArea_4)
        Me.grpCen.Controls.Add(Me.fraSF)
        Me.grpCen.Controls.Add(Me._fraOptArea_5)
        Me.grpCen.Controls.Add(Me._fraOptArea_0)
        Me.grpCen.Controls.Add(Me._fraOptArea_2)
        Me.grpCen.Controls.Add(Me._fraOptArea_1)
        Me.grpCen.Location = New System.Drawing.Point(6, 6)
        Me.grpCen.Name = "grpCen"
        Me.grpCen.Size = New System.Drawing.Size(755, 439)
        Me.grpCen.TabIndex = 661
        Me.grpCen.TabStop = False
        Me.fraSF.BackColor = System.Drawing.SystemColors.Control
        Me.fraSF.Controls.Add(Me._UpDownTSF_0)
        Me.fraSF.Controls.Add(Me._UpDownTSF_1)
        Me.fraSF.Controls.Add(Me._lblTSF_3)
        Me.fraSF.Controls.Add(Me._lblTSF_1)
        Me.fraSF.Controls.Add(Me._lblTSF_2)
        Me.fraSF.Controls.Add(Me._lblTSF_0)
        Me.fraSF.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraSF.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraSF.Location = New System.Drawing.Point(14, 62)
        Me.fraSF.Name = "fraSF"
        Me.fraSF.Padding = New System.Windows.Forms.Padding(0)
        Me.fraSF.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraSF.Size = New System.Drawing.Size(334, 82)
        Me.fraSF.TabIndex = 659
        Me.fraSF.TabStop = False
        Me.fraSF.Tag = "5081"
        Me.fraSF.Text = "Sensori Fuoco ***"
        Me.fraSF.Visible = False
        Me._UpDownTSF_0.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UpDownTSF.SetIndex(Me._UpDownTSF_0, CType(0, Short))
        Me._UpDownTSF_0.Location = New System.Drawing.Point(185, 18)
        Me._UpDownTSF_0.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
        Me._UpDownTSF_0.Name = "_UpDownTSF_0"
        Me._UpDownTSF_0.Size = New System.Drawing.Size(53, 25)
        Me._UpDownTSF_0.TabIndex = 665
        Me._UpDownTSF_0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me._UpDownTSF_1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UpDownTSF.SetIndex(Me._UpDownTSF_1, CType(1, Short))
        Me._UpDownTSF_1.Location = New System.Drawing.Point(185, 45)
        Me._UpDownTSF_1.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
        Me._UpDownTSF_1.Name = "_UpDownTSF_1"
        Me._UpDownTSF_1.Size = New System.Drawing.Size(53, 25)
        Me._UpDownTSF_1.TabIndex = 668
        Me._UpDownTSF_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.fraCodiceImp.BackColor = System.Drawing.SystemColors.Control
        Me.fraCodiceImp.Controls.Add(Me.txtCodiceImp)
        Me.fraCodiceImp.Controls.Add(Me.lblCodiceImp)
        Me.fraCodiceImp.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraCodiceImp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraCodiceImp.Location = New System.Drawing.Point(3, 542)
        Me.fraCodiceImp.Name = "fraCodiceImp"
        Me.fraCodiceImp.Padding = New System.Windows.Forms.Padding(0)
        Me.fraCodiceImp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraCodiceImp.Size = New System.Drawing.Size(387, 40)
        Me.fraCodiceImp.TabIndex = 658
        Me.fraCodiceImp.TabStop = False
        Me.fraCodiceImp.Tag = "1417"
        Me.fraCodiceImp.Text = "Codice Impianto ***"
        Me.fraCodiceImp.Visible = False
        Me.txtCodiceImp.AcceptsReturn = True
        Me.txtCodiceImp.BackColor = System.Drawing.SystemColors.Window
        Me.txtCodiceImp.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCodiceImp.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCodiceImp.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCodiceImp.Location = New System.Drawing.Point(175, 14)
        Me.txtCodiceImp.MaxLength = 1
        Me.txtCodiceImp.Name = "txtCodiceImp"
        Me.txtCodiceImp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCodiceImp.Size = New System.Drawing.Size(27, 25)
        Me.txtCodiceImp.TabIndex = 661
        Me.txtCodiceImp.Text = "1"
        Me.txtCodiceImp.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    End Sub
End Class
