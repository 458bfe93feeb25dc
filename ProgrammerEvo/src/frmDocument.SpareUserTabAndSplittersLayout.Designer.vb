Partial Class frmDocument
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart17()
        Me.GroupBox1.Controls.Add(Me.AxDTPicker3)
        Me.GroupBox1.Controls.Add(Me.CheckBox21)
        Me.GroupBox1.Controls.Add(Me.CheckBox22)
        Me.GroupBox1.Controls.Add(Me.GroupBox2)
        Me.GroupBox1.Controls.Add(Me.GroupBox3)
        Me.GroupBox1.Controls.Add(Me.AxDTPicker4)
        Me.GroupBox1.Controls.Add(Me.AxDTPicker5)
        Me.GroupBox1.Controls.Add(Me.AxDTPicker6)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBox1.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(0)
        Me.GroupBox1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GroupBox1.Size = New System.Drawing.Size(656, 295)
        Me.GroupBox1.TabIndex = 432
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Tag = "1849"
        Me.GroupBox1.Text = "Frame1"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 4
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 49.27536!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 6.956522!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 35.65217!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 7.826087!))
        Me.TableLayoutPanel1.Controls.Add(Me.Label5, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.TextBox1, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.TextBox2, 3, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.CheckBox4, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.CheckBox5, 2, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.CheckBox6, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.CheckBox7, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.CheckBox8, 2, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.Label6, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label7, 2, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.TextBox3, 3, 1)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(303, 16)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 4
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(345, 112)
        Me.TableLayoutPanel1.TabIndex = 433
        '
        'Label5
        '
        Me.Label5.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(3, 6)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(110, 16)
        Me.Label5.TabIndex = 441
        Me.Label5.Tag = "1297"
        Me.Label5.Text = "Nome Utente : **"
        '
        'TextBox1
        '
        Me.TextBox1.AcceptsReturn = True
        Me.TextBox1.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.TextBox1.BackColor = System.Drawing.SystemColors.Window
        Me.TextBox1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextBox1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox1.Location = New System.Drawing.Point(173, 3)
        Me.TextBox1.MaxLength = 1
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextBox1.Size = New System.Drawing.Size(18, 23)
        Me.TextBox1.TabIndex = 442
        Me.TextBox1.Text = "4"
        Me.TextBox1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox2
        '
        Me.TextBox2.AcceptsReturn = True
        Me.TextBox2.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.TextBox2.BackColor = System.Drawing.SystemColors.Window
        Me.TextBox2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextBox2.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox2.Location = New System.Drawing.Point(322, 3)
        Me.TextBox2.MaxLength = 1
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextBox2.Size = New System.Drawing.Size(20, 23)
        Me.TextBox2.TabIndex = 761
        Me.TextBox2.Text = "4"
        Me.TextBox2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TextBox2.Visible = False
        '
        'CheckBox4
        '
        Me.CheckBox4.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox4.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.TableLayoutPanel1.SetColumnSpan(Me.CheckBox4, 2)
        Me.CheckBox4.Cursor = System.Windows.Forms.Cursors.Default
        Me.CheckBox4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CheckBox4.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckBox4.Location = New System.Drawing.Point(3, 31)
        Me.CheckBox4.Name = "CheckBox4"
        Me.CheckBox4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CheckBox4.Size = New System.Drawing.Size(188, 22)
        Me.CheckBox4.TabIndex = 443
        Me.CheckBox4.Tag = "1308"
        Me.CheckBox4.Text = "Codice Abilitato **"
        Me.CheckBox4.UseVisualStyleBackColor = False
        '
        'CheckBox5
        '
        Me.CheckBox5.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox5.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.TableLayoutPanel1.SetColumnSpan(Me.CheckBox5, 2)
        Me.CheckBox5.Cursor = System.Windows.Forms.Cursors.Default
        Me.CheckBox5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CheckBox5.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckBox5.Location = New System.Drawing.Point(197, 59)
        Me.CheckBox5.Name = "CheckBox5"
        Me.CheckBox5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CheckBox5.Size = New System.Drawing.Size(145, 22)
        Me.CheckBox5.TabIndex = 622
        Me.CheckBox5.Tag = "5087"
        Me.CheckBox5.Text = "Comanda Uscite **"
        Me.CheckBox5.UseVisualStyleBackColor = False
        Me.CheckBox5.Visible = False
        '
        'CheckBox6
        '
        Me.CheckBox6.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox6.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.TableLayoutPanel1.SetColumnSpan(Me.CheckBox6, 2)
        Me.CheckBox6.Cursor = System.Windows.Forms.Cursors.Default
        Me.CheckBox6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CheckBox6.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckBox6.Location = New System.Drawing.Point(3, 59)
        Me.CheckBox6.Name = "CheckBox6"
        Me.CheckBox6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CheckBox6.Size = New System.Drawing.Size(188, 22)
        Me.CheckBox6.TabIndex = 444
        Me.CheckBox6.Tag = "1302"
        Me.CheckBox6.Text = "Anche Fesrtivi **"
        Me.CheckBox6.UseVisualStyleBackColor = False
        '
        'CheckBox7
        '
        Me.CheckBox7.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox7.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.TableLayoutPanel1.SetColumnSpan(Me.CheckBox7, 2)
        Me.CheckBox7.Cursor = System.Windows.Forms.Cursors.Default
        Me.CheckBox7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CheckBox7.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckBox7.Location = New System.Drawing.Point(3, 87)
        Me.CheckBox7.Name = "CheckBox7"
        Me.CheckBox7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CheckBox7.Size = New System.Drawing.Size(188, 22)
        Me.CheckBox7.TabIndex = 710
        Me.CheckBox7.Tag = "5085"
        Me.CheckBox7.Text = "Ascolto da Remoto ***"
        Me.CheckBox7.UseVisualStyleBackColor = False
        Me.CheckBox7.Visible = False
        '
        'CheckBox8
        '
        Me.CheckBox8.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox8.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.TableLayoutPanel1.SetColumnSpan(Me.CheckBox8, 2)
        Me.CheckBox8.Cursor = System.Windows.Forms.Cursors.Default
        Me.CheckBox8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CheckBox8.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckBox8.Location = New System.Drawing.Point(197, 87)
        Me.CheckBox8.Name = "CheckBox8"
        Me.CheckBox8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CheckBox8.Size = New System.Drawing.Size(145, 22)
        Me.CheckBox8.TabIndex = 621
        Me.CheckBox8.Tag = "5086"
        Me.CheckBox8.Text = "Abilitato a ritardare **"
        Me.CheckBox8.UseVisualStyleBackColor = False
        Me.CheckBox8.Visible = False
        '
        'Label6
        '
        Me.Label6.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(197, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(75, 28)
        Me.Label6.TabIndex = 762
        Me.Label6.Tag = "5098"
        Me.Label6.Text = "Num.Parz. Remoto:*"
        Me.Label6.Visible = False
        '
        'Label7
        '
        Me.Label7.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(197, 28)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(74, 28)
        Me.Label7.TabIndex = 804
        Me.Label7.Tag = "5108"
        Me.Label7.Text = "Num. Usc. Remoto:*"
        Me.Label7.Visible = False
        '
        'TextBox3
        '
        Me.TextBox3.AcceptsReturn = True
        Me.TextBox3.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.TextBox3.BackColor = System.Drawing.SystemColors.Window
        Me.TextBox3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextBox3.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox3.Location = New System.Drawing.Point(322, 31)
        Me.TextBox3.MaxLength = 1
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextBox3.Size = New System.Drawing.Size(20, 23)
        Me.TextBox3.TabIndex = 803
        Me.TextBox3.Text = "4"
        Me.TextBox3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TextBox3.Visible = False
        '
        'CheckBox9
        '
        Me.CheckBox9.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox9.Cursor = System.Windows.Forms.Cursors.Default
        Me.CheckBox9.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckBox9.Location = New System.Drawing.Point(185, 271)
        Me.CheckBox9.Name = "CheckBox9"
        Me.CheckBox9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CheckBox9.Size = New System.Drawing.Size(273, 21)
        Me.CheckBox9.TabIndex = 749
        Me.CheckBox9.Tag = "5092"
        Me.CheckBox9.Text = "Resetta memoria tamper sistema **"
        Me.CheckBox9.UseVisualStyleBackColor = False
        Me.CheckBox9.Visible = False
        '
        'CheckBox10
        '
        Me.CheckBox10.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox10.Cursor = System.Windows.Forms.Cursors.Default
        Me.CheckBox10.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckBox10.Location = New System.Drawing.Point(20, 272)
        Me.CheckBox10.Name = "CheckBox10"
        Me.CheckBox10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CheckBox10.Size = New System.Drawing.Size(191, 20)
        Me.CheckBox10.TabIndex = 748
        Me.CheckBox10.Tag = "5091"
        Me.CheckBox10.Text = "Resetta tamper sistema **"
        Me.CheckBox10.UseVisualStyleBackColor = False
        Me.CheckBox10.Visible = False
        '
        'CheckBox11
        '
        Me.CheckBox11.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox11.Cursor = System.Windows.Forms.Cursors.Default
        Me.CheckBox11.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckBox11.Location = New System.Drawing.Point(185, 253)
        Me.CheckBox11.Name = "CheckBox11"
        Me.CheckBox11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CheckBox11.Size = New System.Drawing.Size(273, 21)
        Me.CheckBox11.TabIndex = 747
        Me.CheckBox11.Tag = "5090"
        Me.CheckBox11.Text = "Resetta memoria eventi sistema **"
        Me.CheckBox11.UseVisualStyleBackColor = False
        Me.CheckBox11.Visible = False
        '
        'CheckBox12
        '
        Me.CheckBox12.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox12.Cursor = System.Windows.Forms.Cursors.Default
        Me.CheckBox12.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckBox12.Location = New System.Drawing.Point(20, 253)
        Me.CheckBox12.Name = "CheckBox12"
        Me.CheckBox12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CheckBox12.Size = New System.Drawing.Size(191, 21)
        Me.CheckBox12.TabIndex = 742
        Me.CheckBox12.Tag = "5088"
        Me.CheckBox12.Text = "Resetta eventi sistema **"
        Me.CheckBox12.UseVisualStyleBackColor = False
        Me.CheckBox12.Visible = False
        '
        'CheckBox13
        '
        Me.CheckBox13.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox13.Cursor = System.Windows.Forms.Cursors.Default
        Me.CheckBox13.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckBox13.Location = New System.Drawing.Point(562, 232)
        Me.CheckBox13.Name = "CheckBox13"
        Me.CheckBox13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CheckBox13.Size = New System.Drawing.Size(88, 21)
        Me.CheckBox13.TabIndex = 620
        Me.CheckBox13.Tag = "1791"
        Me.CheckBox13.Text = "Festivi*"
        Me.CheckBox13.UseVisualStyleBackColor = False
        Me.CheckBox13.Visible = False
        '
        'CheckBox14
        '
        Me.CheckBox14.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox14.Cursor = System.Windows.Forms.Cursors.Default
        Me.CheckBox14.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckBox14.Location = New System.Drawing.Point(562, 210)
        Me.CheckBox14.Name = "CheckBox14"
        Me.CheckBox14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CheckBox14.Size = New System.Drawing.Size(88, 21)
        Me.CheckBox14.TabIndex = 619
        Me.CheckBox14.Tag = "1790"
        Me.CheckBox14.Text = "Domenica*"
        Me.CheckBox14.UseVisualStyleBackColor = False
        Me.CheckBox14.Visible = False
        '
        'CheckBox15
        '
        Me.CheckBox15.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox15.Cursor = System.Windows.Forms.Cursors.Default
        Me.CheckBox15.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckBox15.Location = New System.Drawing.Point(562, 188)
        Me.CheckBox15.Name = "CheckBox15"
        Me.CheckBox15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CheckBox15.Size = New System.Drawing.Size(88, 21)
        Me.CheckBox15.TabIndex = 618
        Me.CheckBox15.Tag = "1789"
        Me.CheckBox15.Text = "Sabato*"
        Me.CheckBox15.UseVisualStyleBackColor = False
        Me.CheckBox15.Visible = False
        '
        'CheckBox16
        '
        Me.CheckBox16.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox16.Cursor = System.Windows.Forms.Cursors.Default
        Me.CheckBox16.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckBox16.Location = New System.Drawing.Point(562, 166)
        Me.CheckBox16.Name = "CheckBox16"
        Me.CheckBox16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CheckBox16.Size = New System.Drawing.Size(88, 21)
        Me.CheckBox16.TabIndex = 617
        Me.CheckBox16.Tag = "1788"
        Me.CheckBox16.Text = "Venerdì*"
        Me.CheckBox16.UseVisualStyleBackColor = False
        Me.CheckBox16.Visible = False
        '
        'CheckBox17
        '
        Me.CheckBox17.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox17.Cursor = System.Windows.Forms.Cursors.Default
        Me.CheckBox17.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckBox17.Location = New System.Drawing.Point(460, 232)
        Me.CheckBox17.Name = "CheckBox17"
        Me.CheckBox17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CheckBox17.Size = New System.Drawing.Size(96, 21)
        Me.CheckBox17.TabIndex = 616
        Me.CheckBox17.Tag = "1787"
        Me.CheckBox17.Text = "Giovedì*"
        Me.CheckBox17.UseVisualStyleBackColor = False
        Me.CheckBox17.Visible = False
        '
        'CheckBox18
        '
        Me.CheckBox18.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox18.Cursor = System.Windows.Forms.Cursors.Default
        Me.CheckBox18.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckBox18.Location = New System.Drawing.Point(460, 210)
        Me.CheckBox18.Name = "CheckBox18"
        Me.CheckBox18.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CheckBox18.Size = New System.Drawing.Size(96, 21)
        Me.CheckBox18.TabIndex = 615
        Me.CheckBox18.Tag = "1786"
        Me.CheckBox18.Text = "Mercoledì*"
        Me.CheckBox18.UseVisualStyleBackColor = False
        Me.CheckBox18.Visible = False
        '
        'CheckBox19
        '
        Me.CheckBox19.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox19.Cursor = System.Windows.Forms.Cursors.Default
        Me.CheckBox19.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox19.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckBox19.Location = New System.Drawing.Point(460, 188)
        Me.CheckBox19.Name = "CheckBox19"
        Me.CheckBox19.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CheckBox19.Size = New System.Drawing.Size(96, 21)
        Me.CheckBox19.TabIndex = 614
        Me.CheckBox19.Tag = "1785"
        Me.CheckBox19.Text = "Martedì*"
        Me.CheckBox19.UseVisualStyleBackColor = False
        Me.CheckBox19.Visible = False
        '
        'CheckBox20
        '
        Me.CheckBox20.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox20.Cursor = System.Windows.Forms.Cursors.Default
        Me.CheckBox20.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox20.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckBox20.Location = New System.Drawing.Point(460, 166)
        Me.CheckBox20.Name = "CheckBox20"
        Me.CheckBox20.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CheckBox20.Size = New System.Drawing.Size(96, 21)
        Me.CheckBox20.TabIndex = 613
        Me.CheckBox20.Tag = "1784"
        Me.CheckBox20.Text = "Lunedì*"
        Me.CheckBox20.UseVisualStyleBackColor = False
        Me.CheckBox20.Visible = False
        '
        'AxDTPicker3
        '
        Me.AxDTPicker3.Location = New System.Drawing.Point(77, 180)
        Me.AxDTPicker3.Name = "AxDTPicker3"
        Me.AxDTPicker3.Size = New System.Drawing.Size(105, 23)
        Me.AxDTPicker3.TabIndex = 450
        '
        'CheckBox21
        '
        Me.CheckBox21.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox21.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CheckBox21.Cursor = System.Windows.Forms.Cursors.Default
        Me.CheckBox21.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox21.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckBox21.Location = New System.Drawing.Point(253, 145)
        Me.CheckBox21.Name = "CheckBox21"
        Me.CheckBox21.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CheckBox21.Size = New System.Drawing.Size(153, 19)
        Me.CheckBox21.TabIndex = 446
        Me.CheckBox21.Tag = "1303"
        Me.CheckBox21.Text = "Scadenza **"
        Me.CheckBox21.UseVisualStyleBackColor = False
        '
        'CheckBox22
        '
        Me.CheckBox22.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox22.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CheckBox22.Cursor = System.Windows.Forms.Cursors.Default
        Me.CheckBox22.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox22.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckBox22.Location = New System.Drawing.Point(14, 145)
        Me.CheckBox22.Name = "CheckBox22"
        Me.CheckBox22.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CheckBox22.Size = New System.Drawing.Size(168, 19)
        Me.CheckBox22.TabIndex = 445
        Me.CheckBox22.Tag = "1300"
        Me.CheckBox22.Text = "Scadenza **"
        Me.CheckBox22.UseVisualStyleBackColor = False
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox2.Controls.Add(Me.CheckBox23)
        Me.GroupBox2.Controls.Add(Me.CheckBox24)
        Me.GroupBox2.Controls.Add(Me.RadioButton1)
        Me.GroupBox2.Controls.Add(Me.RadioButton2)
        Me.GroupBox2.Controls.Add(Me.RadioButton3)
        Me.GroupBox2.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBox2.Location = New System.Drawing.Point(149, 20)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(0)
        Me.GroupBox2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GroupBox2.Size = New System.Drawing.Size(150, 93)
        Me.GroupBox2.TabIndex = 437
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Tag = "1299"
        Me.GroupBox2.Text = "Frame1"
        '
        'CheckBox23
        '
        Me.CheckBox23.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox23.Cursor = System.Windows.Forms.Cursors.Default
        Me.CheckBox23.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox23.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckBox23.Location = New System.Drawing.Point(6, 59)
        Me.CheckBox23.Name = "CheckBox23"
        Me.CheckBox23.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CheckBox23.Size = New System.Drawing.Size(116, 19)
        Me.CheckBox23.TabIndex = 746
        Me.CheckBox23.Tag = "1078"
        Me.CheckBox23.Text = "Partizioni ***"
        Me.CheckBox23.UseVisualStyleBackColor = False
        Me.CheckBox23.Visible = False
        '
        'CheckBox24
        '
        Me.CheckBox24.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox24.Cursor = System.Windows.Forms.Cursors.Default
        Me.CheckBox24.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox24.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckBox24.Location = New System.Drawing.Point(6, 34)
        Me.CheckBox24.Name = "CheckBox24"
        Me.CheckBox24.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CheckBox24.Size = New System.Drawing.Size(116, 19)
        Me.CheckBox24.TabIndex = 745
        Me.CheckBox24.Tag = "1974"
        Me.CheckBox24.Text = "Totale ***"
        Me.CheckBox24.UseVisualStyleBackColor = False
        Me.CheckBox24.Visible = False
        '
        'RadioButton1
        '
        Me.RadioButton1.BackColor = System.Drawing.SystemColors.Control
        Me.RadioButton1.Checked = True
        Me.RadioButton1.Cursor = System.Windows.Forms.Cursors.Default
        Me.RadioButton1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.RadioButton1.Location = New System.Drawing.Point(6, 18)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.RadioButton1.Size = New System.Drawing.Size(116, 19)
        Me.RadioButton1.TabIndex = 440
        Me.RadioButton1.TabStop = True
        Me.RadioButton1.Tag = "1850"
        Me.RadioButton1.Text = "Option1"
        Me.RadioButton1.UseVisualStyleBackColor = False
        '
        'RadioButton2
        '
        Me.RadioButton2.BackColor = System.Drawing.SystemColors.Control
        Me.RadioButton2.Cursor = System.Windows.Forms.Cursors.Default
        Me.RadioButton2.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.RadioButton2.Location = New System.Drawing.Point(6, 43)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.RadioButton2.Size = New System.Drawing.Size(116, 19)
        Me.RadioButton2.TabIndex = 439
        Me.RadioButton2.TabStop = True
        Me.RadioButton2.Tag = "1851"
        Me.RadioButton2.Text = "Option1"
        Me.RadioButton2.UseVisualStyleBackColor = False
        '
        'RadioButton3
        '
        Me.RadioButton3.BackColor = System.Drawing.SystemColors.Control
        Me.RadioButton3.Cursor = System.Windows.Forms.Cursors.Default
        Me.RadioButton3.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.RadioButton3.Location = New System.Drawing.Point(6, 68)
        Me.RadioButton3.Name = "RadioButton3"
        Me.RadioButton3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.RadioButton3.Size = New System.Drawing.Size(116, 19)
        Me.RadioButton3.TabIndex = 438
        Me.RadioButton3.TabStop = True
        Me.RadioButton3.Tag = "1852"
        Me.RadioButton3.Text = "Option1"
        Me.RadioButton3.UseVisualStyleBackColor = False
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox3.Controls.Add(Me.CheckBox25)
        Me.GroupBox3.Controls.Add(Me.CheckBox26)
        Me.GroupBox3.Controls.Add(Me.RadioButton4)
        Me.GroupBox3.Controls.Add(Me.RadioButton5)
        Me.GroupBox3.Controls.Add(Me.RadioButton6)
        Me.GroupBox3.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBox3.Location = New System.Drawing.Point(5, 20)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Padding = New System.Windows.Forms.Padding(0)
        Me.GroupBox3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GroupBox3.Size = New System.Drawing.Size(140, 93)
        Me.GroupBox3.TabIndex = 433
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Tag = "1298"
        Me.GroupBox3.Text = "Frame1"
        '
        'CheckBox25
        '
        Me.CheckBox25.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox25.Cursor = System.Windows.Forms.Cursors.Default
        Me.CheckBox25.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox25.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckBox25.Location = New System.Drawing.Point(6, 57)
        Me.CheckBox25.Name = "CheckBox25"
        Me.CheckBox25.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CheckBox25.Size = New System.Drawing.Size(116, 19)
        Me.CheckBox25.TabIndex = 744
        Me.CheckBox25.Tag = "1078"
        Me.CheckBox25.Text = "Partizioni ***"
        Me.CheckBox25.UseVisualStyleBackColor = False
        Me.CheckBox25.Visible = False
        '
        'CheckBox26
        '
        Me.CheckBox26.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox26.Cursor = System.Windows.Forms.Cursors.Default
        Me.CheckBox26.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox26.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckBox26.Location = New System.Drawing.Point(6, 32)
        Me.CheckBox26.Name = "CheckBox26"
        Me.CheckBox26.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CheckBox26.Size = New System.Drawing.Size(116, 19)
        Me.CheckBox26.TabIndex = 743
        Me.CheckBox26.Tag = "1974"
        Me.CheckBox26.Text = "Totale ***"
        Me.CheckBox26.UseVisualStyleBackColor = False
        Me.CheckBox26.Visible = False
        '
        'RadioButton4
        '
        Me.RadioButton4.BackColor = System.Drawing.SystemColors.Control
        Me.RadioButton4.Cursor = System.Windows.Forms.Cursors.Default
        Me.RadioButton4.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.RadioButton4.Location = New System.Drawing.Point(6, 68)
        Me.RadioButton4.Name = "RadioButton4"
        Me.RadioButton4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.RadioButton4.Size = New System.Drawing.Size(116, 19)
        Me.RadioButton4.TabIndex = 436
        Me.RadioButton4.TabStop = True
        Me.RadioButton4.Tag = "1852"
        Me.RadioButton4.Text = "Option1"
        Me.RadioButton4.UseVisualStyleBackColor = False
        '
        'RadioButton5
        '
        Me.RadioButton5.BackColor = System.Drawing.SystemColors.Control
        Me.RadioButton5.Cursor = System.Windows.Forms.Cursors.Default
        Me.RadioButton5.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.RadioButton5.Location = New System.Drawing.Point(6, 43)
        Me.RadioButton5.Name = "RadioButton5"
        Me.RadioButton5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.RadioButton5.Size = New System.Drawing.Size(116, 19)
        Me.RadioButton5.TabIndex = 435
        Me.RadioButton5.TabStop = True
        Me.RadioButton5.Tag = "1851"
        Me.RadioButton5.Text = "Option1"
        Me.RadioButton5.UseVisualStyleBackColor = False
        '
        'RadioButton6
        '
        Me.RadioButton6.BackColor = System.Drawing.SystemColors.Control
        Me.RadioButton6.Checked = True
        Me.RadioButton6.Cursor = System.Windows.Forms.Cursors.Default
        Me.RadioButton6.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.RadioButton6.Location = New System.Drawing.Point(6, 18)
        Me.RadioButton6.Name = "RadioButton6"
        Me.RadioButton6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.RadioButton6.Size = New System.Drawing.Size(116, 19)
        Me.RadioButton6.TabIndex = 434
        Me.RadioButton6.TabStop = True
        Me.RadioButton6.Tag = "1850"
        Me.RadioButton6.Text = "Option1"
        Me.RadioButton6.UseVisualStyleBackColor = False
        '
        'AxDTPicker4
        '
        Me.AxDTPicker4.Location = New System.Drawing.Point(77, 218)
        Me.AxDTPicker4.Name = "AxDTPicker4"
        Me.AxDTPicker4.Size = New System.Drawing.Size(105, 23)
        Me.AxDTPicker4.TabIndex = 451
        '
        'AxDTPicker5
        '
        Me.AxDTPicker5.Location = New System.Drawing.Point(266, 218)
        Me.AxDTPicker5.Name = "AxDTPicker5"
        Me.AxDTPicker5.Size = New System.Drawing.Size(165, 23)
        Me.AxDTPicker5.TabIndex = 452
        '
        'AxDTPicker6
        '
        Me.AxDTPicker6.Location = New System.Drawing.Point(266, 180)
        Me.AxDTPicker6.Name = "AxDTPicker6"
        Me.AxDTPicker6.Size = New System.Drawing.Size(165, 23)
        Me.AxDTPicker6.TabIndex = 610
        Me.AxDTPicker6.Visible = False
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(457, 146)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(185, 19)
        Me.Label8.TabIndex = 612
        Me.Label8.Tag = "1783"
        Me.Label8.Text = "Abilitazione Settimanale*"
        Me.Label8.Visible = False
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.Enabled = False
        Me.Label9.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(182, 184)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(77, 19)
        Me.Label9.TabIndex = 611
        Me.Label9.Tag = "1781"
        Me.Label9.Text = "Dal : **"
        Me.Label9.Visible = False
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.SystemColors.Control
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label10.Enabled = False
        Me.Label10.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(182, 222)
        Me.Label10.Name = "Label10"
        Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label10.Size = New System.Drawing.Size(77, 19)
        Me.Label10.TabIndex = 449
        Me.Label10.Tag = "1301"
        Me.Label10.Text = "Fino Al : **"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.SystemColors.Control
        Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label11.Enabled = False
        Me.Label11.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(17, 222)
        Me.Label11.Name = "Label11"
        Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label11.Size = New System.Drawing.Size(49, 16)
        Me.Label11.TabIndex = 448
        Me.Label11.Tag = "1856"
        Me.Label11.Text = "Fine **"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.SystemColors.Control
        Me.Label12.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label12.Enabled = False
        Me.Label12.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(17, 184)
        Me.Label12.Name = "Label12"
        Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label12.Size = New System.Drawing.Size(43, 16)
        Me.Label12.TabIndex = 447
        Me.Label12.Tag = "1855"
        Me.Label12.Text = "Inizio*"
        '
        'MainSplitContainer
        '
        Me.MainSplitContainer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MainSplitContainer.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.MainSplitContainer.Location = New System.Drawing.Point(3, 3)
        Me.MainSplitContainer.Margin = New System.Windows.Forms.Padding(0)
        Me.MainSplitContainer.Name = "MainSplitContainer"
        '
        'MainSplitContainer.Panel1
        '
        Me.MainSplitContainer.Panel1.Controls.Add(Me.TabControlTrees)
        Me.MainSplitContainer.Panel1.Margin = New System.Windows.Forms.Padding(0, 3, 0, 0)
        Me.MainSplitContainer.Panel1.Padding = New System.Windows.Forms.Padding(0, 3, 0, 0)
        Me.MainSplitContainer.Panel1MinSize = 330
        '
        'MainSplitContainer.Panel2
        '
        Me.MainSplitContainer.Panel2.Controls.Add(Me.SplitContainerContent)
        Me.MainSplitContainer.Size = New System.Drawing.Size(1124, 697)
        Me.MainSplitContainer.SplitterDistance = 330
        Me.MainSplitContainer.SplitterWidth = 1
        Me.MainSplitContainer.TabIndex = 715
        '
        'TabControlTrees
        '
        Me.TabControlTrees.Appearance = System.Windows.Forms.TabAppearance.FlatButtons
        Me.TabControlTrees.Controls.Add(Me.TabPageCentale)
        Me.TabControlTrees.Controls.Add(Me.TabPageHardware)
        Me.TabControlTrees.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControlTrees.ImageList = Me.imglargeDocument
        Me.TabControlTrees.ItemSize = New System.Drawing.Size(400, 40)
        Me.TabControlTrees.Location = New System.Drawing.Point(0, 3)
        Me.TabControlTrees.Margin = New System.Windows.Forms.Padding(0, 2, 1, 1)
        Me.TabControlTrees.Name = "TabControlTrees"
        Me.TabControlTrees.Padding = New System.Drawing.Point(10, 3)
        Me.TabControlTrees.SelectedIndex = 0
        Me.TabControlTrees.Size = New System.Drawing.Size(330, 694)
        Me.TabControlTrees.TabIndex = 0
        Me.TabControlTrees.Tag = ""
        '
        'TabPageCentale
        '
        Me.TabPageCentale.BackColor = System.Drawing.SystemColors.Control
        Me.TabPageCentale.Controls.Add(Me.trvwCentrale)
        Me.TabPageCentale.ImageIndex = 0
        Me.TabPageCentale.Location = New System.Drawing.Point(4, 44)
        Me.TabPageCentale.Margin = New System.Windows.Forms.Padding(0)
        Me.TabPageCentale.Name = "TabPageCentale"
        Me.TabPageCentale.Size = New System.Drawing.Size(322, 646)
        Me.TabPageCentale.TabIndex = 0
        Me.TabPageCentale.Tag = "1050-1059"
        Me.TabPageCentale.Text = "Impianto**"
        Me.TabPageCentale.ToolTipText = "Struttura logica dell'impianto**"
        '
        'TabPageHardware
        '
        Me.TabPageHardware.Controls.Add(Me.trvwHardWare)
        Me.TabPageHardware.ImageIndex = 3
        Me.TabPageHardware.Location = New System.Drawing.Point(4, 44)
        Me.TabPageHardware.Margin = New System.Windows.Forms.Padding(0)
        Me.TabPageHardware.Name = "TabPageHardware"
        Me.TabPageHardware.Size = New System.Drawing.Size(322, 646)
        Me.TabPageHardware.TabIndex = 1
        Me.TabPageHardware.Tag = "1054-1060"
        Me.TabPageHardware.Text = "HardWare**"
        Me.TabPageHardware.ToolTipText = "Schema della centrale**"
        Me.TabPageHardware.UseVisualStyleBackColor = True
        '
        'SplitContainerContent
        '
        Me.SplitContainerContent.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainerContent.IsSplitterFixed = True
        Me.SplitContainerContent.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainerContent.Name = "SplitContainerContent"
        Me.SplitContainerContent.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainerContent.Panel1
        '
        Me.SplitContainerContent.Panel1.Controls.Add(Me.TabControlDocuments)
        '
        'SplitContainerContent.Panel2
        '
        Me.SplitContainerContent.Panel2.BackColor = System.Drawing.SystemColors.Control
        Me.SplitContainerContent.Panel2.Controls.Add(Me.Panel1)
        Me.SplitContainerContent.Panel2.Margin = New System.Windows.Forms.Padding(6, 0, 0, 0)
        Me.SplitContainerContent.Size = New System.Drawing.Size(793, 697)
        Me.SplitContainerContent.SplitterDistance = 518
        Me.SplitContainerContent.TabIndex = 0
        '
        'TabControlDocuments
        '
        Me.TabControlDocuments.Controls.Add(Me.TabPage1)
        Me.TabControlDocuments.Controls.Add(Me.TabPage2)
        Me.TabControlDocuments.Controls.Add(Me.TabPage3)
        Me.TabControlDocuments.Controls.Add(Me.TabPage4)
        Me.TabControlDocuments.Controls.Add(Me.TabPage5)
        Me.TabControlDocuments.Controls.Add(Me.TabPage6)
        Me.TabControlDocuments.Controls.Add(Me.TabPage7)
        Me.TabControlDocuments.Controls.Add(Me.TabPage8)
        Me.TabControlDocuments.Controls.Add(Me.TabPage9)
        Me.TabControlDocuments.Controls.Add(Me.TabPage10)
        Me.TabControlDocuments.Controls.Add(Me.TabPage11)
        Me.TabControlDocuments.Controls.Add(Me.TabPage12)
        Me.TabControlDocuments.Controls.Add(Me.TabPage13)
        Me.TabControlDocuments.Controls.Add(Me.TabPage14)
        Me.TabControlDocuments.Controls.Add(Me.TabPage15)
        Me.TabControlDocuments.Controls.Add(Me.TabPage16)
        Me.TabControlDocuments.Controls.Add(Me.TabPage17)
        Me.TabControlDocuments.Controls.Add(Me.TabPage18)
        Me.TabControlDocuments.Controls.Add(Me.TabPage19)
        Me.TabControlDocuments.Controls.Add(Me.TabPage20)
        Me.TabControlDocuments.Controls.Add(Me.TabPage21)
        Me.TabControlDocuments.Controls.Add(Me.TabPage31)
        Me.TabControlDocuments.Controls.Add(Me.TabPage34)
        Me.TabControlDocuments.Controls.Add(Me.TabPage35)
        Me.TabControlDocuments.Controls.Add(Me.TabPage36)
        Me.TabControlDocuments.Controls.Add(Me.TabPage37)
        Me.TabControlDocuments.Controls.Add(Me.TabPage38)
        Me.TabControlDocuments.Controls.Add(Me.TabPage39)
        Me.TabControlDocuments.Controls.Add(Me.TabPage40)
        Me.TabControlDocuments.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControlDocuments.Location = New System.Drawing.Point(0, 0)
        Me.TabControlDocuments.Margin = New System.Windows.Forms.Padding(0)
        Me.TabControlDocuments.Name = "TabControlDocuments"
        Me.TabControlDocuments.Padding = New System.Drawing.Point(3, 3)
        Me.TabControlDocuments.RightToLeftLayout = True
        Me.TabControlDocuments.SelectedIndex = 0
        Me.TabControlDocuments.Size = New System.Drawing.Size(793, 518)
        Me.TabControlDocuments.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.AutoScroll = True
        Me.TabPage1.Controls.Add(Me._picDocument_0)
        Me.TabPage1.Location = New System.Drawing.Point(4, 26)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(785, 488)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Impianto"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.AutoScroll = True
        Me.TabPage2.Controls.Add(Me._picDocument_1)
        Me.TabPage2.Location = New System.Drawing.Point(4, 26)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(785, 488)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Area/Centrale"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'TabPage3
        '
        Me.TabPage3.AutoScroll = True
        Me.TabPage3.Controls.Add(Me._picDocument_2)
        Me.TabPage3.Location = New System.Drawing.Point(4, 26)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(785, 488)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Partizione"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'TabPage4
        '
        Me.TabPage4.AutoScroll = True
        Me.TabPage4.Controls.Add(Me._picDocument_3)
        Me.TabPage4.Location = New System.Drawing.Point(4, 26)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(785, 488)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "Linea"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'TabPage5
        '
        Me.TabPage5.AutoScroll = True
        Me.TabPage5.Controls.Add(Me._picDocument_4)
        Me.TabPage5.Location = New System.Drawing.Point(4, 26)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage5.Size = New System.Drawing.Size(785, 488)
        Me.TabPage5.TabIndex = 4
        Me.TabPage5.Text = "ModIn"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'TabPage6
        '
        Me.TabPage6.AutoScroll = True
        Me.TabPage6.Controls.Add(Me._picDocument_5)
        Me.TabPage6.Location = New System.Drawing.Point(4, 26)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage6.Size = New System.Drawing.Size(785, 488)
        Me.TabPage6.TabIndex = 5
        Me.TabPage6.Text = "Uscita"
        Me.TabPage6.UseVisualStyleBackColor = True
        '
        'TabPage7
        '
        Me.TabPage7.AutoScroll = True
        Me.TabPage7.Controls.Add(Me._picDocument_6)
        Me.TabPage7.Location = New System.Drawing.Point(4, 26)
        Me.TabPage7.Name = "TabPage7"
        Me.TabPage7.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage7.Size = New System.Drawing.Size(785, 488)
        Me.TabPage7.TabIndex = 6
        Me.TabPage7.Text = "Tastiera"
        Me.TabPage7.UseVisualStyleBackColor = True
        '
        'TabPage8
        '
        Me.TabPage8.AutoScroll = True
        Me.TabPage8.Controls.Add(Me._picDocument_7)
        Me.TabPage8.Location = New System.Drawing.Point(4, 26)
        Me.TabPage8.Name = "TabPage8"
        Me.TabPage8.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage8.Size = New System.Drawing.Size(785, 488)
        Me.TabPage8.TabIndex = 7
        Me.TabPage8.Text = "Inseritore"
        Me.TabPage8.UseVisualStyleBackColor = True
        '
        'TabPage9
        '
        Me.TabPage9.AutoScroll = True
        Me.TabPage9.Controls.Add(Me._picDocument_8)
        Me.TabPage9.Location = New System.Drawing.Point(4, 26)
        Me.TabPage9.Name = "TabPage9"
        Me.TabPage9.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage9.Size = New System.Drawing.Size(785, 488)
        Me.TabPage9.TabIndex = 8
        Me.TabPage9.Text = "ModOut"
        Me.TabPage9.UseVisualStyleBackColor = True
        '
        'TabPage10
        '
        Me.TabPage10.AutoScroll = True
        Me.TabPage10.Controls.Add(Me._picDocument_9)
        Me.TabPage10.Location = New System.Drawing.Point(4, 26)
        Me.TabPage10.Name = "TabPage10"
        Me.TabPage10.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage10.Size = New System.Drawing.Size(785, 488)
        Me.TabPage10.TabIndex = 9
        Me.TabPage10.Text = "Utente"
        Me.TabPage10.UseVisualStyleBackColor = True
        '
        'TabPage11
        '
        Me.TabPage11.AutoScroll = True
        Me.TabPage11.Controls.Add(Me._picDocument_10)
        Me.TabPage11.Location = New System.Drawing.Point(4, 26)
        Me.TabPage11.Name = "TabPage11"
        Me.TabPage11.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage11.Size = New System.Drawing.Size(785, 488)
        Me.TabPage11.TabIndex = 10
        Me.TabPage11.Text = "Vuoto"
        Me.TabPage11.UseVisualStyleBackColor = True
        '
        'TabPage12
        '
        Me.TabPage12.AutoScroll = True
        Me.TabPage12.Controls.Add(Me._picDocument_11)
        Me.TabPage12.Location = New System.Drawing.Point(4, 26)
        Me.TabPage12.Name = "TabPage12"
        Me.TabPage12.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage12.Size = New System.Drawing.Size(785, 488)
        Me.TabPage12.TabIndex = 11
        Me.TabPage12.Text = "PartArea"
        Me.TabPage12.UseVisualStyleBackColor = True
        '
        'TabPage13
        '
        Me.TabPage13.AutoScroll = True
        Me.TabPage13.Controls.Add(Me._picDocument_12)
        Me.TabPage13.Location = New System.Drawing.Point(4, 26)
        Me.TabPage13.Name = "TabPage13"
        Me.TabPage13.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage13.Size = New System.Drawing.Size(785, 488)
        Me.TabPage13.TabIndex = 12
        Me.TabPage13.Text = "AscoltoAmb"
        Me.TabPage13.UseVisualStyleBackColor = True
        '
        'TabPage14
        '
        Me.TabPage14.AutoScroll = True
        Me.TabPage14.Controls.Add(Me._picDocument_13)
        Me.TabPage14.Location = New System.Drawing.Point(4, 26)
        Me.TabPage14.Name = "TabPage14"
        Me.TabPage14.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage14.Size = New System.Drawing.Size(785, 488)
        Me.TabPage14.TabIndex = 13
        Me.TabPage14.Text = "ProgOrCentrale"
        Me.TabPage14.UseVisualStyleBackColor = True
        '
        'TabPage15
        '
        Me.TabPage15.AutoScroll = True
        Me.TabPage15.Controls.Add(Me._picDocument_14)
        Me.TabPage15.Location = New System.Drawing.Point(4, 26)
        Me.TabPage15.Name = "TabPage15"
        Me.TabPage15.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage15.Size = New System.Drawing.Size(785, 488)
        Me.TabPage15.TabIndex = 14
        Me.TabPage15.Text = "Azione"
        Me.TabPage15.UseVisualStyleBackColor = True
        '
        'TabPage16
        '
        Me.TabPage16.AutoScroll = True
        Me.TabPage16.Controls.Add(Me._picDocument_15)
        Me.TabPage16.Location = New System.Drawing.Point(4, 26)
        Me.TabPage16.Name = "TabPage16"
        Me.TabPage16.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage16.Size = New System.Drawing.Size(785, 488)
        Me.TabPage16.TabIndex = 15
        Me.TabPage16.Text = "ProgOrArea"
        Me.TabPage16.UseVisualStyleBackColor = True
        '
        'TabPage17
        '
        Me.TabPage17.AutoScroll = True
        Me.TabPage17.Controls.Add(Me._picDocument_16)
        Me.TabPage17.Location = New System.Drawing.Point(4, 26)
        Me.TabPage17.Name = "TabPage17"
        Me.TabPage17.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage17.Size = New System.Drawing.Size(785, 488)
        Me.TabPage17.TabIndex = 16
        Me.TabPage17.Text = "Rubrica"
        Me.TabPage17.UseVisualStyleBackColor = True
        '
        'TabPage18
        '
        Me.TabPage18.AutoScroll = True
        Me.TabPage18.Controls.Add(Me._picDocument_17)
        Me.TabPage18.Location = New System.Drawing.Point(4, 26)
        Me.TabPage18.Name = "TabPage18"
        Me.TabPage18.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage18.Size = New System.Drawing.Size(785, 488)
        Me.TabPage18.TabIndex = 17
        Me.TabPage18.Text = "Canale"
        Me.TabPage18.UseVisualStyleBackColor = True
        '
        'TabPage19
        '
        Me.TabPage19.AutoScroll = True
        Me.TabPage19.Controls.Add(Me._picDocument_18)
        Me.TabPage19.Location = New System.Drawing.Point(4, 26)
        Me.TabPage19.Name = "TabPage19"
        Me.TabPage19.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage19.Size = New System.Drawing.Size(785, 488)
        Me.TabPage19.TabIndex = 18
        Me.TabPage19.Text = "Dialler"
        Me.TabPage19.UseVisualStyleBackColor = True
        '
        'TabPage20
        '
        Me.TabPage20.AutoScroll = True
        Me.TabPage20.Controls.Add(Me._picDocument_19)
        Me.TabPage20.Location = New System.Drawing.Point(4, 26)
        Me.TabPage20.Name = "TabPage20"
        Me.TabPage20.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage20.Size = New System.Drawing.Size(785, 488)
        Me.TabPage20.TabIndex = 19
        Me.TabPage20.Text = "Combinatore"
        Me.TabPage20.UseVisualStyleBackColor = True
        '
        'TabPage21
        '
        Me.TabPage21.AutoScroll = True
    End Sub
End Class
