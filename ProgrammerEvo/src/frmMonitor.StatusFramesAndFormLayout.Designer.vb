Partial Friend Class frmMonitor
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart16()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMonitor))
        Me._ObjFrame_8.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._ObjFrame_8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ObjFrame.SetIndex(Me._ObjFrame_8, CType(8, Short))
        Me._ObjFrame_8.Location = New System.Drawing.Point(7, 94)
        Me._ObjFrame_8.Name = "_ObjFrame_8"
        Me._ObjFrame_8.Padding = New System.Windows.Forms.Padding(0)
        Me._ObjFrame_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._ObjFrame_8.Size = New System.Drawing.Size(67, 40)
        Me._ObjFrame_8.TabIndex = 58
        Me._ObjFrame_8.TabStop = False
        Me._ObjFrame_8.Text = "Zona 1"
        Me._ObjFrame_8.Visible = False
        Me._ObjFrame_7.BackColor = System.Drawing.SystemColors.Control
        Me._ObjFrame_7.Controls.Add(Me.ShapeContainer68)
        Me._ObjFrame_7.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._ObjFrame_7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ObjFrame.SetIndex(Me._ObjFrame_7, CType(7, Short))
        Me._ObjFrame_7.Location = New System.Drawing.Point(520, 54)
        Me._ObjFrame_7.Name = "_ObjFrame_7"
        Me._ObjFrame_7.Padding = New System.Windows.Forms.Padding(0)
        Me._ObjFrame_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._ObjFrame_7.Size = New System.Drawing.Size(67, 40)
        Me._ObjFrame_7.TabIndex = 57
        Me._ObjFrame_7.TabStop = False
        Me._ObjFrame_7.Text = "Zona 1"
        Me._ObjFrame_7.Visible = False
        Me._ObjFrame_6.BackColor = System.Drawing.SystemColors.Control
        Me._ObjFrame_6.Controls.Add(Me.ShapeContainer69)
        Me._ObjFrame_6.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._ObjFrame_6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ObjFrame.SetIndex(Me._ObjFrame_6, CType(6, Short))
        Me._ObjFrame_6.Location = New System.Drawing.Point(447, 54)
        Me._ObjFrame_6.Name = "_ObjFrame_6"
        Me._ObjFrame_6.Padding = New System.Windows.Forms.Padding(0)
        Me._ObjFrame_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._ObjFrame_6.Size = New System.Drawing.Size(67, 40)
        Me._ObjFrame_6.TabIndex = 56
        Me._ObjFrame_6.TabStop = False
        Me._ObjFrame_6.Text = "Zona 1"
        Me._ObjFrame_6.Visible = False
        Me._ObjFrame_5.BackColor = System.Drawing.SystemColors.Control
        Me._ObjFrame_5.Controls.Add(Me.ShapeContainer70)
        Me._ObjFrame_5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._ObjFrame_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ObjFrame.SetIndex(Me._ObjFrame_5, CType(5, Short))
        Me._ObjFrame_5.Location = New System.Drawing.Point(374, 54)
        Me._ObjFrame_5.Name = "_ObjFrame_5"
        Me._ObjFrame_5.Padding = New System.Windows.Forms.Padding(0)
        Me._ObjFrame_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._ObjFrame_5.Size = New System.Drawing.Size(67, 40)
        Me._ObjFrame_5.TabIndex = 55
        Me._ObjFrame_5.TabStop = False
        Me._ObjFrame_5.Text = "Zona 1"
        Me._ObjFrame_5.Visible = False
        Me._ObjFrame_4.BackColor = System.Drawing.SystemColors.Control
        Me._ObjFrame_4.Controls.Add(Me.ShapeContainer71)
        Me._ObjFrame_4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._ObjFrame_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ObjFrame.SetIndex(Me._ObjFrame_4, CType(4, Short))
        Me._ObjFrame_4.Location = New System.Drawing.Point(300, 54)
        Me._ObjFrame_4.Name = "_ObjFrame_4"
        Me._ObjFrame_4.Padding = New System.Windows.Forms.Padding(0)
        Me._ObjFrame_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._ObjFrame_4.Size = New System.Drawing.Size(67, 40)
        Me._ObjFrame_4.TabIndex = 54
        Me._ObjFrame_4.TabStop = False
        Me._ObjFrame_4.Text = "Zona 1"
        Me._ObjFrame_4.Visible = False
        Me._ObjFrame_3.BackColor = System.Drawing.SystemColors.Control
        Me._ObjFrame_3.Controls.Add(Me.ShapeContainer72)
        Me._ObjFrame_3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._ObjFrame_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ObjFrame.SetIndex(Me._ObjFrame_3, CType(3, Short))
        Me._ObjFrame_3.Location = New System.Drawing.Point(227, 54)
        Me._ObjFrame_3.Name = "_ObjFrame_3"
        Me._ObjFrame_3.Padding = New System.Windows.Forms.Padding(0)
        Me._ObjFrame_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._ObjFrame_3.Size = New System.Drawing.Size(67, 40)
        Me._ObjFrame_3.TabIndex = 53
        Me._ObjFrame_3.TabStop = False
        Me._ObjFrame_3.Text = "Zona 1"
        Me._ObjFrame_3.Visible = False
        Me._ObjFrame_2.BackColor = System.Drawing.SystemColors.Control
        Me._ObjFrame_2.Controls.Add(Me.ShapeContainer73)
        Me._ObjFrame_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._ObjFrame_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ObjFrame.SetIndex(Me._ObjFrame_2, CType(2, Short))
        Me._ObjFrame_2.Location = New System.Drawing.Point(154, 54)
        Me._ObjFrame_2.Name = "_ObjFrame_2"
        Me._ObjFrame_2.Padding = New System.Windows.Forms.Padding(0)
        Me._ObjFrame_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._ObjFrame_2.Size = New System.Drawing.Size(67, 40)
        Me._ObjFrame_2.TabIndex = 52
        Me._ObjFrame_2.TabStop = False
        Me._ObjFrame_2.Text = "Zona 1"
        Me._ObjFrame_2.Visible = False
        Me._ObjFrame_1.BackColor = System.Drawing.SystemColors.Control
        Me._ObjFrame_1.Controls.Add(Me.ShapeContainer74)
        Me._ObjFrame_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._ObjFrame_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ObjFrame.SetIndex(Me._ObjFrame_1, CType(1, Short))
        Me._ObjFrame_1.Location = New System.Drawing.Point(80, 54)
        Me._ObjFrame_1.Name = "_ObjFrame_1"
        Me._ObjFrame_1.Padding = New System.Windows.Forms.Padding(0)
        Me._ObjFrame_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._ObjFrame_1.Size = New System.Drawing.Size(67, 40)
        Me._ObjFrame_1.TabIndex = 51
        Me._ObjFrame_1.TabStop = False
        Me._ObjFrame_1.Text = "Zona 1"
        Me._ObjFrame_1.Visible = False
        Me._ObjFrame_0.BackColor = System.Drawing.SystemColors.Control
        Me._ObjFrame_0.Controls.Add(Me.ShapeContainer75)
        Me._ObjFrame_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._ObjFrame_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ObjFrame.SetIndex(Me._ObjFrame_0, CType(0, Short))
        Me._ObjFrame_0.Location = New System.Drawing.Point(7, 54)
        Me._ObjFrame_0.Name = "_ObjFrame_0"
        Me._ObjFrame_0.Padding = New System.Windows.Forms.Padding(0)
        Me._ObjFrame_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._ObjFrame_0.Size = New System.Drawing.Size(67, 40)
        Me._ObjFrame_0.TabIndex = 17
        Me._ObjFrame_0.TabStop = False
        Me._ObjFrame_0.Text = "Zona 1"
        Me._ObjFrame_0.Visible = False
        Me._fraStato_3.BackColor = System.Drawing.SystemColors.Control
        Me._fraStato_3.Controls.Add(Me._frmAllarmiCentrale_2)
        Me._fraStato_3.Controls.Add(Me._frmAllarmiCentrale_1)
        Me._fraStato_3.Controls.Add(Me._frmAllarmiCentrale_0)
        Me._fraStato_3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._fraStato_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraStato.SetIndex(Me._fraStato_3, CType(3, Short))
        Me._fraStato_3.Location = New System.Drawing.Point(3, 325)
        Me._fraStato_3.Name = "_fraStato_3"
        Me._fraStato_3.Padding = New System.Windows.Forms.Padding(0)
        Me._fraStato_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._fraStato_3.Size = New System.Drawing.Size(601, 200)
        Me._fraStato_3.TabIndex = 13
        Me._fraStato_3.TabStop = False
        Me._fraStato_3.Tag = "1555"
        Me._fraStato_3.Text = "Frame3"
        Me._frmAllarmiCentrale_2.BackColor = System.Drawing.SystemColors.Control
        Me._frmAllarmiCentrale_2.Controls.Add(Me._lblOverloads_7)
        Me._frmAllarmiCentrale_2.Controls.Add(Me._lblOverloads_6)
        Me._frmAllarmiCentrale_2.Controls.Add(Me._lblOverloads_5)
        Me._frmAllarmiCentrale_2.Controls.Add(Me._lblOverloads_4)
        Me._frmAllarmiCentrale_2.Controls.Add(Me._lblOverloads_3)
        Me._frmAllarmiCentrale_2.Controls.Add(Me._lblOverloads_2)
        Me._frmAllarmiCentrale_2.Controls.Add(Me._lblOverloads_1)
        Me._frmAllarmiCentrale_2.Controls.Add(Me._lblOverloads_0)
        Me._frmAllarmiCentrale_2.Controls.Add(Me.ShapeContainer78)
        Me._frmAllarmiCentrale_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._frmAllarmiCentrale_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frmAllarmiCentrale.SetIndex(Me._frmAllarmiCentrale_2, CType(2, Short))
        Me._frmAllarmiCentrale_2.Location = New System.Drawing.Point(7, 14)
        Me._frmAllarmiCentrale_2.Name = "_frmAllarmiCentrale_2"
        Me._frmAllarmiCentrale_2.Padding = New System.Windows.Forms.Padding(0)
        Me._frmAllarmiCentrale_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._frmAllarmiCentrale_2.Size = New System.Drawing.Size(190, 180)
        Me._frmAllarmiCentrale_2.TabIndex = 42
        Me._frmAllarmiCentrale_2.TabStop = False
        Me._frmAllarmiCentrale_2.Tag = ""
        Me._lblOverloads_7.AutoSize = True
        Me._lblOverloads_7.BackColor = System.Drawing.SystemColors.Control
        Me._lblOverloads_7.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblOverloads_7.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblOverloads_7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblOverloads.SetIndex(Me._lblOverloads_7, CType(7, Short))
        Me._lblOverloads_7.Location = New System.Drawing.Point(37, 160)
        Me._lblOverloads_7.Name = "_lblOverloads_7"
        Me._lblOverloads_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblOverloads_7.Size = New System.Drawing.Size(39, 14)
        Me._lblOverloads_7.TabIndex = 50
        Me._lblOverloads_7.Tag = "1574"
        Me._lblOverloads_7.Text = "Label1"
        Me._lblOverloads_6.AutoSize = True
        Me._lblOverloads_6.BackColor = System.Drawing.SystemColors.Control
        Me._lblOverloads_6.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblOverloads_6.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblOverloads_6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblOverloads.SetIndex(Me._lblOverloads_6, CType(6, Short))
        Me._lblOverloads_6.Location = New System.Drawing.Point(37, 140)
        Me._lblOverloads_6.Name = "_lblOverloads_6"
        Me._lblOverloads_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblOverloads_6.Size = New System.Drawing.Size(39, 14)
        Me._lblOverloads_6.TabIndex = 49
        Me._lblOverloads_6.Tag = "1573"
        Me._lblOverloads_6.Text = "Label1"
        Me._lblOverloads_5.AutoSize = True
        Me._lblOverloads_5.BackColor = System.Drawing.SystemColors.Control
        Me._lblOverloads_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblOverloads_5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblOverloads_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblOverloads.SetIndex(Me._lblOverloads_5, CType(5, Short))
        Me._lblOverloads_5.Location = New System.Drawing.Point(37, 120)
        Me._lblOverloads_5.Name = "_lblOverloads_5"
        Me._lblOverloads_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblOverloads_5.Size = New System.Drawing.Size(39, 14)
        Me._lblOverloads_5.TabIndex = 48
        Me._lblOverloads_5.Tag = "1572"
        Me._lblOverloads_5.Text = "Label1"
        Me._lblOverloads_4.AutoSize = True
        Me._lblOverloads_4.BackColor = System.Drawing.SystemColors.Control
        Me._lblOverloads_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblOverloads_4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblOverloads_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblOverloads.SetIndex(Me._lblOverloads_4, CType(4, Short))
        Me._lblOverloads_4.Location = New System.Drawing.Point(37, 100)
        Me._lblOverloads_4.Name = "_lblOverloads_4"
        Me._lblOverloads_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblOverloads_4.Size = New System.Drawing.Size(39, 14)
        Me._lblOverloads_4.TabIndex = 47
        Me._lblOverloads_4.Tag = "1571"
        Me._lblOverloads_4.Text = "Label1"
        Me._lblOverloads_3.AutoSize = True
        Me._lblOverloads_3.BackColor = System.Drawing.SystemColors.Control
        Me._lblOverloads_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblOverloads_3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblOverloads_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblOverloads.SetIndex(Me._lblOverloads_3, CType(3, Short))
        Me._lblOverloads_3.Location = New System.Drawing.Point(37, 80)
        Me._lblOverloads_3.Name = "_lblOverloads_3"
        Me._lblOverloads_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblOverloads_3.Size = New System.Drawing.Size(39, 14)
        Me._lblOverloads_3.TabIndex = 46
        Me._lblOverloads_3.Tag = "1570"
        Me._lblOverloads_3.Text = "Label1"
        Me._lblOverloads_2.AutoSize = True
        Me._lblOverloads_2.BackColor = System.Drawing.SystemColors.Control
        Me._lblOverloads_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblOverloads_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblOverloads_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblOverloads.SetIndex(Me._lblOverloads_2, CType(2, Short))
        Me._lblOverloads_2.Location = New System.Drawing.Point(37, 60)
        Me._lblOverloads_2.Name = "_lblOverloads_2"
        Me._lblOverloads_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblOverloads_2.Size = New System.Drawing.Size(39, 14)
        Me._lblOverloads_2.TabIndex = 45
        Me._lblOverloads_2.Tag = "1569"
        Me._lblOverloads_2.Text = "Label1"
        Me._lblOverloads_1.AutoSize = True
        Me._lblOverloads_1.BackColor = System.Drawing.SystemColors.Control
        Me._lblOverloads_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblOverloads_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblOverloads_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblOverloads.SetIndex(Me._lblOverloads_1, CType(1, Short))
        Me._lblOverloads_1.Location = New System.Drawing.Point(37, 40)
        Me._lblOverloads_1.Name = "_lblOverloads_1"
        Me._lblOverloads_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblOverloads_1.Size = New System.Drawing.Size(39, 14)
        Me._lblOverloads_1.TabIndex = 44
        Me._lblOverloads_1.Tag = "1568"
        Me._lblOverloads_1.Text = "Label1"
        Me._lblOverloads_0.AutoSize = True
        Me._lblOverloads_0.BackColor = System.Drawing.SystemColors.Control
        Me._lblOverloads_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblOverloads_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblOverloads_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblOverloads.SetIndex(Me._lblOverloads_0, CType(0, Short))
        Me._lblOverloads_0.Location = New System.Drawing.Point(37, 20)
        Me._lblOverloads_0.Name = "_lblOverloads_0"
        Me._lblOverloads_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblOverloads_0.Size = New System.Drawing.Size(39, 14)
        Me._lblOverloads_0.TabIndex = 43
        Me._lblOverloads_0.Tag = "1567"
        Me._lblOverloads_0.Text = "Label1"
        Me._frmAllarmiCentrale_1.BackColor = System.Drawing.SystemColors.Control
        Me._frmAllarmiCentrale_1.Controls.Add(Me._lblGuasti_7)
        Me._frmAllarmiCentrale_1.Controls.Add(Me._lblGuasti_6)
        Me._frmAllarmiCentrale_1.Controls.Add(Me._lblGuasti_5)
        Me._frmAllarmiCentrale_1.Controls.Add(Me._lblGuasti_4)
        Me._frmAllarmiCentrale_1.Controls.Add(Me._lblGuasti_3)
        Me._frmAllarmiCentrale_1.Controls.Add(Me._lblGuasti_2)
        Me._frmAllarmiCentrale_1.Controls.Add(Me.ShapeContainer77)
        Me._frmAllarmiCentrale_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._frmAllarmiCentrale_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frmAllarmiCentrale.SetIndex(Me._frmAllarmiCentrale_1, CType(1, Short))
        Me._frmAllarmiCentrale_1.Location = New System.Drawing.Point(205, 14)
        Me._frmAllarmiCentrale_1.Name = "_frmAllarmiCentrale_1"
        Me._frmAllarmiCentrale_1.Padding = New System.Windows.Forms.Padding(0)
        Me._frmAllarmiCentrale_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._frmAllarmiCentrale_1.Size = New System.Drawing.Size(190, 180)
        Me._frmAllarmiCentrale_1.TabIndex = 35
        Me._frmAllarmiCentrale_1.TabStop = False
        Me._frmAllarmiCentrale_1.Tag = "1559"
        Me._frmAllarmiCentrale_1.Text = "Guasti Centrale"
        Me._lblGuasti_7.AutoSize = True
        Me._lblGuasti_7.BackColor = System.Drawing.SystemColors.Control
        Me._lblGuasti_7.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblGuasti_7.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblGuasti_7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblGuasti.SetIndex(Me._lblGuasti_7, CType(7, Short))
        Me._lblGuasti_7.Location = New System.Drawing.Point(37, 120)
        Me._lblGuasti_7.Name = "_lblGuasti_7"
        Me._lblGuasti_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblGuasti_7.Size = New System.Drawing.Size(39, 14)
        Me._lblGuasti_7.TabIndex = 41
        Me._lblGuasti_7.Tag = "1565"
        Me._lblGuasti_7.Text = "Label1"
        Me._lblGuasti_6.AutoSize = True
        Me._lblGuasti_6.BackColor = System.Drawing.SystemColors.Control
        Me._lblGuasti_6.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblGuasti_6.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblGuasti_6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblGuasti.SetIndex(Me._lblGuasti_6, CType(6, Short))
        Me._lblGuasti_6.Location = New System.Drawing.Point(37, 100)
        Me._lblGuasti_6.Name = "_lblGuasti_6"
        Me._lblGuasti_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblGuasti_6.Size = New System.Drawing.Size(39, 14)
        Me._lblGuasti_6.TabIndex = 40
        Me._lblGuasti_6.Tag = "1564"
        Me._lblGuasti_6.Text = "Label1"
        Me._lblGuasti_5.AutoSize = True
        Me._lblGuasti_5.BackColor = System.Drawing.SystemColors.Control
        Me._lblGuasti_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblGuasti_5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblGuasti_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblGuasti.SetIndex(Me._lblGuasti_5, CType(5, Short))
        Me._lblGuasti_5.Location = New System.Drawing.Point(37, 80)
        Me._lblGuasti_5.Name = "_lblGuasti_5"
        Me._lblGuasti_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblGuasti_5.Size = New System.Drawing.Size(39, 14)
        Me._lblGuasti_5.TabIndex = 39
        Me._lblGuasti_5.Tag = "1563"
        Me._lblGuasti_5.Text = "Label1"
        Me._lblGuasti_4.AutoSize = True
        Me._lblGuasti_4.BackColor = System.Drawing.SystemColors.Control
        Me._lblGuasti_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblGuasti_4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblGuasti_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblGuasti.SetIndex(Me._lblGuasti_4, CType(4, Short))
        Me._lblGuasti_4.Location = New System.Drawing.Point(37, 60)
        Me._lblGuasti_4.Name = "_lblGuasti_4"
        Me._lblGuasti_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblGuasti_4.Size = New System.Drawing.Size(39, 14)
        Me._lblGuasti_4.TabIndex = 38
        Me._lblGuasti_4.Tag = "1562"
        Me._lblGuasti_4.Text = "Label1"
        Me._lblGuasti_3.AutoSize = True
        Me._lblGuasti_3.BackColor = System.Drawing.SystemColors.Control
        Me._lblGuasti_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblGuasti_3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblGuasti_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblGuasti.SetIndex(Me._lblGuasti_3, CType(3, Short))
        Me._lblGuasti_3.Location = New System.Drawing.Point(37, 40)
        Me._lblGuasti_3.Name = "_lblGuasti_3"
        Me._lblGuasti_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblGuasti_3.Size = New System.Drawing.Size(39, 14)
        Me._lblGuasti_3.TabIndex = 37
        Me._lblGuasti_3.Tag = "1561"
        Me._lblGuasti_3.Text = "Label1"
        Me._lblGuasti_2.AutoSize = True
        Me._lblGuasti_2.BackColor = System.Drawing.SystemColors.Control
        Me._lblGuasti_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblGuasti_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblGuasti_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblGuasti.SetIndex(Me._lblGuasti_2, CType(2, Short))
        Me._lblGuasti_2.Location = New System.Drawing.Point(37, 20)
        Me._lblGuasti_2.Name = "_lblGuasti_2"
        Me._lblGuasti_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblGuasti_2.Size = New System.Drawing.Size(39, 14)
        Me._lblGuasti_2.TabIndex = 36
        Me._lblGuasti_2.Tag = "1560"
        Me._lblGuasti_2.Text = "Label1"
        Me._frmAllarmiCentrale_0.BackColor = System.Drawing.SystemColors.Control
        Me._frmAllarmiCentrale_0.Controls.Add(Me._lblAllChiavi_1)
        Me._frmAllarmiCentrale_0.Controls.Add(Me._lblAllChiavi_0)
        Me._frmAllarmiCentrale_0.Controls.Add(Me._lblAllChiavi_2)
        Me._frmAllarmiCentrale_0.Controls.Add(Me._lblAllChiavi_3)
        Me._frmAllarmiCentrale_0.Controls.Add(Me._lblAllChiavi_4)
        Me._frmAllarmiCentrale_0.Controls.Add(Me._lblAllChiavi_5)
        Me._frmAllarmiCentrale_0.Controls.Add(Me._lblAllChiavi_6)
        Me._frmAllarmiCentrale_0.Controls.Add(Me._lblAllChiavi_7)
        Me._frmAllarmiCentrale_0.Controls.Add(Me.ShapeContainer76)
        Me._frmAllarmiCentrale_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._frmAllarmiCentrale_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frmAllarmiCentrale.SetIndex(Me._frmAllarmiCentrale_0, CType(0, Short))
        Me._frmAllarmiCentrale_0.Location = New System.Drawing.Point(404, 14)
        Me._frmAllarmiCentrale_0.Name = "_frmAllarmiCentrale_0"
        Me._frmAllarmiCentrale_0.Padding = New System.Windows.Forms.Padding(0)
        Me._frmAllarmiCentrale_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._frmAllarmiCentrale_0.Size = New System.Drawing.Size(190, 180)
        Me._frmAllarmiCentrale_0.TabIndex = 27
        Me._frmAllarmiCentrale_0.TabStop = False
        Me._frmAllarmiCentrale_0.Tag = "1557"
        Me._frmAllarmiCentrale_0.Text = "Allarme Chiavi / Codice Falsi"
        Me._lblAllChiavi_1.AutoSize = True
        Me._lblAllChiavi_1.BackColor = System.Drawing.SystemColors.Control
        Me._lblAllChiavi_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblAllChiavi_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblAllChiavi_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblAllChiavi.SetIndex(Me._lblAllChiavi_1, CType(1, Short))
        Me._lblAllChiavi_1.Location = New System.Drawing.Point(37, 40)
        Me._lblAllChiavi_1.Name = "_lblAllChiavi_1"
        Me._lblAllChiavi_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblAllChiavi_1.Size = New System.Drawing.Size(39, 14)
        Me._lblAllChiavi_1.TabIndex = 117
        Me._lblAllChiavi_1.Text = "Label1"
        Me._lblAllChiavi_0.AutoSize = True
        Me._lblAllChiavi_0.BackColor = System.Drawing.SystemColors.Control
        Me._lblAllChiavi_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblAllChiavi_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblAllChiavi_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblAllChiavi.SetIndex(Me._lblAllChiavi_0, CType(0, Short))
        Me._lblAllChiavi_0.Location = New System.Drawing.Point(37, 20)
        Me._lblAllChiavi_0.Name = "_lblAllChiavi_0"
        Me._lblAllChiavi_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblAllChiavi_0.Size = New System.Drawing.Size(39, 14)
        Me._lblAllChiavi_0.TabIndex = 34
        Me._lblAllChiavi_0.Text = "Label1"
        Me._lblAllChiavi_2.AutoSize = True
        Me._lblAllChiavi_2.BackColor = System.Drawing.SystemColors.Control
        Me._lblAllChiavi_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblAllChiavi_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblAllChiavi_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblAllChiavi.SetIndex(Me._lblAllChiavi_2, CType(2, Short))
        Me._lblAllChiavi_2.Location = New System.Drawing.Point(37, 60)
        Me._lblAllChiavi_2.Name = "_lblAllChiavi_2"
        Me._lblAllChiavi_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblAllChiavi_2.Size = New System.Drawing.Size(39, 14)
        Me._lblAllChiavi_2.TabIndex = 33
        Me._lblAllChiavi_2.Text = "Label1"
        Me._lblAllChiavi_3.AutoSize = True
        Me._lblAllChiavi_3.BackColor = System.Drawing.SystemColors.Control
        Me._lblAllChiavi_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblAllChiavi_3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblAllChiavi_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblAllChiavi.SetIndex(Me._lblAllChiavi_3, CType(3, Short))
        Me._lblAllChiavi_3.Location = New System.Drawing.Point(37, 80)
        Me._lblAllChiavi_3.Name = "_lblAllChiavi_3"
        Me._lblAllChiavi_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblAllChiavi_3.Size = New System.Drawing.Size(39, 14)
        Me._lblAllChiavi_3.TabIndex = 32
        Me._lblAllChiavi_3.Text = "Label1"
        Me._lblAllChiavi_4.AutoSize = True
        Me._lblAllChiavi_4.BackColor = System.Drawing.SystemColors.Control
        Me._lblAllChiavi_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblAllChiavi_4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblAllChiavi_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblAllChiavi.SetIndex(Me._lblAllChiavi_4, CType(4, Short))
        Me._lblAllChiavi_4.Location = New System.Drawing.Point(37, 100)
        Me._lblAllChiavi_4.Name = "_lblAllChiavi_4"
        Me._lblAllChiavi_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblAllChiavi_4.Size = New System.Drawing.Size(39, 14)
        Me._lblAllChiavi_4.TabIndex = 31
        Me._lblAllChiavi_4.Text = "Label1"
        Me._lblAllChiavi_5.AutoSize = True
        Me._lblAllChiavi_5.BackColor = System.Drawing.SystemColors.Control
        Me._lblAllChiavi_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblAllChiavi_5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblAllChiavi_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblAllChiavi.SetIndex(Me._lblAllChiavi_5, CType(5, Short))
        Me._lblAllChiavi_5.Location = New System.Drawing.Point(37, 120)
        Me._lblAllChiavi_5.Name = "_lblAllChiavi_5"
        Me._lblAllChiavi_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblAllChiavi_5.Size = New System.Drawing.Size(39, 14)
        Me._lblAllChiavi_5.TabIndex = 30
        Me._lblAllChiavi_5.Text = "Label1"
        Me._lblAllChiavi_6.AutoSize = True
        Me._lblAllChiavi_6.BackColor = System.Drawing.SystemColors.Control
        Me._lblAllChiavi_6.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblAllChiavi_6.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblAllChiavi_6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblAllChiavi.SetIndex(Me._lblAllChiavi_6, CType(6, Short))
        Me._lblAllChiavi_6.Location = New System.Drawing.Point(37, 140)
        Me._lblAllChiavi_6.Name = "_lblAllChiavi_6"
        Me._lblAllChiavi_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblAllChiavi_6.Size = New System.Drawing.Size(39, 14)
        Me._lblAllChiavi_6.TabIndex = 29
        Me._lblAllChiavi_6.Text = "Label1"
        Me._lblAllChiavi_7.AutoSize = True
        Me._lblAllChiavi_7.BackColor = System.Drawing.SystemColors.Control
        Me._lblAllChiavi_7.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblAllChiavi_7.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblAllChiavi_7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblAllChiavi.SetIndex(Me._lblAllChiavi_7, CType(7, Short))
        Me._lblAllChiavi_7.Location = New System.Drawing.Point(37, 160)
        Me._lblAllChiavi_7.Name = "_lblAllChiavi_7"
        Me._lblAllChiavi_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblAllChiavi_7.Size = New System.Drawing.Size(39, 14)
        Me._lblAllChiavi_7.TabIndex = 28
        Me._lblAllChiavi_7.Text = "Label1"
        Me._fraStato_1.BackColor = System.Drawing.SystemColors.Control
        Me._fraStato_1.Controls.Add(Me._SSCmdPagine_7_)
        Me._fraStato_1.Controls.Add(Me._SSCmdPagine_0_)
        Me._fraStato_1.Controls.Add(Me._SSCmdPagine_6_)
        Me._fraStato_1.Controls.Add(Me._SSCmdPagine_1_)
        Me._fraStato_1.Controls.Add(Me._SSCmdPagine_5_)
        Me._fraStato_1.Controls.Add(Me._SSCmdPagine_2_)
        Me._fraStato_1.Controls.Add(Me._SSCmdPagine_4_)
        Me._fraStato_1.Controls.Add(Me._SSCmdPagine_3_)
        Me._fraStato_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._fraStato_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraStato.SetIndex(Me._fraStato_1, CType(1, Short))
        Me._fraStato_1.Location = New System.Drawing.Point(2, 88)
        Me._fraStato_1.Name = "_fraStato_1"
        Me._fraStato_1.Padding = New System.Windows.Forms.Padding(0)
        Me._fraStato_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._fraStato_1.Size = New System.Drawing.Size(606, 41)
        Me._fraStato_1.TabIndex = 3
        Me._fraStato_1.TabStop = False
        Me._fraStato_1.Tag = "1554"
        Me._fraStato_1.Text = "Pagine Dettagli"
        Me.SSCmdPagine.SetIndex(Me._SSCmdPagine_7_, CType(7, Short))
        Me._SSCmdPagine_7_.Location = New System.Drawing.Point(504, 16)
        Me._SSCmdPagine_7_.Name = "_SSCmdPagine_7_"
        Me._SSCmdPagine_7_.Size = New System.Drawing.Size(74, 19)
        Me._SSCmdPagine_7_.TabIndex = 7
        Me._SSCmdPagine_7_.Tag = "1065"
        Me._SSCmdPagine_7_.Text = "Pagina 8"
        Me._SSCmdPagine_7_.UseVisualStyleBackColor = True
        Me.SSCmdPagine.SetIndex(Me._SSCmdPagine_0_, CType(0, Short))
        Me._SSCmdPagine_0_.Location = New System.Drawing.Point(24, 16)
        Me._SSCmdPagine_0_.Name = "_SSCmdPagine_0_"
        Me._SSCmdPagine_0_.Size = New System.Drawing.Size(74, 19)
        Me._SSCmdPagine_0_.TabIndex = 1
        Me._SSCmdPagine_0_.Tag = "1552"
        Me._SSCmdPagine_0_.Text = "Pagina 1"
        Me._SSCmdPagine_0_.UseVisualStyleBackColor = True
        Me.SSCmdPagine.SetIndex(Me._SSCmdPagine_6_, CType(6, Short))
        Me._SSCmdPagine_6_.Location = New System.Drawing.Point(424, 16)
        Me._SSCmdPagine_6_.Name = "_SSCmdPagine_6_"
        Me._SSCmdPagine_6_.Size = New System.Drawing.Size(74, 19)
        Me._SSCmdPagine_6_.TabIndex = 6
        Me._SSCmdPagine_6_.Tag = "1058"
        Me._SSCmdPagine_6_.Text = "Pagina 7"
        Me._SSCmdPagine_6_.UseVisualStyleBackColor = True
        Me.SSCmdPagine.SetIndex(Me._SSCmdPagine_1_, CType(1, Short))
        Me._SSCmdPagine_1_.Location = New System.Drawing.Point(504, 16)
        Me._SSCmdPagine_1_.Name = "_SSCmdPagine_1_"
        Me._SSCmdPagine_1_.Size = New System.Drawing.Size(74, 19)
        Me._SSCmdPagine_1_.TabIndex = 0
        Me._SSCmdPagine_1_.Text = "Mod. Aux"
        Me._SSCmdPagine_1_.UseVisualStyleBackColor = True
        Me.SSCmdPagine.SetIndex(Me._SSCmdPagine_5_, CType(5, Short))
        Me._SSCmdPagine_5_.Location = New System.Drawing.Point(344, 16)
        Me._SSCmdPagine_5_.Name = "_SSCmdPagine_5_"
        Me._SSCmdPagine_5_.Size = New System.Drawing.Size(74, 19)
        Me._SSCmdPagine_5_.TabIndex = 5
        Me._SSCmdPagine_5_.Tag = "1073"
        Me._SSCmdPagine_5_.Text = "Pagina 6"
        Me._SSCmdPagine_5_.UseVisualStyleBackColor = True
        Me.SSCmdPagine.SetIndex(Me._SSCmdPagine_2_, CType(2, Short))
        Me._SSCmdPagine_2_.Location = New System.Drawing.Point(104, 16)
        Me._SSCmdPagine_2_.Name = "_SSCmdPagine_2_"
        Me._SSCmdPagine_2_.Size = New System.Drawing.Size(74, 19)
        Me._SSCmdPagine_2_.TabIndex = 2
        Me._SSCmdPagine_2_.Tag = "1079"
        Me._SSCmdPagine_2_.Text = "Pagina 3"
        Me._SSCmdPagine_2_.UseVisualStyleBackColor = True
        Me.SSCmdPagine.SetIndex(Me._SSCmdPagine_4_, CType(4, Short))
        Me._SSCmdPagine_4_.Location = New System.Drawing.Point(264, 16)
        Me._SSCmdPagine_4_.Name = "_SSCmdPagine_4_"
        Me._SSCmdPagine_4_.Size = New System.Drawing.Size(74, 19)
        Me._SSCmdPagine_4_.TabIndex = 4
        Me._SSCmdPagine_4_.Tag = "1080"
        Me._SSCmdPagine_4_.Text = "Pagina 5"
        Me._SSCmdPagine_4_.UseVisualStyleBackColor = True
        Me.SSCmdPagine.SetIndex(Me._SSCmdPagine_3_, CType(3, Short))
        Me._SSCmdPagine_3_.Location = New System.Drawing.Point(184, 16)
        Me._SSCmdPagine_3_.Name = "_SSCmdPagine_3_"
        Me._SSCmdPagine_3_.Size = New System.Drawing.Size(74, 19)
        Me._SSCmdPagine_3_.TabIndex = 3
        Me._SSCmdPagine_3_.Tag = "1083"
        Me._SSCmdPagine_3_.Text = "Pagina 4"
        Me._SSCmdPagine_3_.UseVisualStyleBackColor = True
        Me._fraStato_2.BackColor = System.Drawing.SystemColors.Control
        Me._fraStato_2.Controls.Add(Me._CmdPerPagina_4_)
        Me._fraStato_2.Controls.Add(Me._CmdPerPagina_0_)
        Me._fraStato_2.Controls.Add(Me._CmdPerPagina_3_)
        Me._fraStato_2.Controls.Add(Me._CmdPerPagina_1_)
        Me._fraStato_2.Controls.Add(Me._CmdPerPagina_2_)
        Me._fraStato_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._fraStato_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraStato.SetIndex(Me._fraStato_2, CType(2, Short))
        Me._fraStato_2.Location = New System.Drawing.Point(2, 135)
        Me._fraStato_2.Name = "_fraStato_2"
        Me._fraStato_2.Padding = New System.Windows.Forms.Padding(0)
        Me._fraStato_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._fraStato_2.Size = New System.Drawing.Size(606, 46)
        Me._fraStato_2.TabIndex = 2
        Me._fraStato_2.TabStop = False
        Me._fraStato_2.Tag = "1558"
        Me._fraStato_2.Text = "Comandi Disponibili"
        Me.CmdPerPagina.SetIndex(Me._CmdPerPagina_4_, CType(4, Short))
        Me._CmdPerPagina_4_.Location = New System.Drawing.Point(467, 16)
        Me._CmdPerPagina_4_.Name = "_CmdPerPagina_4_"
        Me._CmdPerPagina_4_.Size = New System.Drawing.Size(100, 19)
        Me._CmdPerPagina_4_.TabIndex = 4
        Me._CmdPerPagina_4_.Text = "Comando 5"
        Me._CmdPerPagina_4_.UseVisualStyleBackColor = True
        Me.CmdPerPagina.SetIndex(Me._CmdPerPagina_0_, CType(0, Short))
        Me._CmdPerPagina_0_.Location = New System.Drawing.Point(38, 16)
        Me._CmdPerPagina_0_.Name = "_CmdPerPagina_0_"
        Me._CmdPerPagina_0_.Size = New System.Drawing.Size(99, 19)
        Me._CmdPerPagina_0_.TabIndex = 0
        Me._CmdPerPagina_0_.Text = "Comando 1"
        Me._CmdPerPagina_0_.UseVisualStyleBackColor = True
        Me.CmdPerPagina.SetIndex(Me._CmdPerPagina_3_, CType(3, Short))
        Me._CmdPerPagina_3_.Location = New System.Drawing.Point(357, 16)
        Me._CmdPerPagina_3_.Name = "_CmdPerPagina_3_"
        Me._CmdPerPagina_3_.Size = New System.Drawing.Size(104, 19)
        Me._CmdPerPagina_3_.TabIndex = 3
        Me._CmdPerPagina_3_.Text = "Comando 4"
        Me._CmdPerPagina_3_.UseVisualStyleBackColor = True
        Me.CmdPerPagina.SetIndex(Me._CmdPerPagina_1_, CType(1, Short))
        Me._CmdPerPagina_1_.Location = New System.Drawing.Point(144, 16)
        Me._CmdPerPagina_1_.Name = "_CmdPerPagina_1_"
        Me._CmdPerPagina_1_.Size = New System.Drawing.Size(104, 19)
        Me._CmdPerPagina_1_.TabIndex = 1
        Me._CmdPerPagina_1_.Text = "Comando 2"
        Me._CmdPerPagina_1_.UseVisualStyleBackColor = True
        Me.CmdPerPagina.SetIndex(Me._CmdPerPagina_2_, CType(2, Short))
        Me._CmdPerPagina_2_.Location = New System.Drawing.Point(254, 16)
        Me._CmdPerPagina_2_.Name = "_CmdPerPagina_2_"
        Me._CmdPerPagina_2_.Size = New System.Drawing.Size(98, 19)
        Me._CmdPerPagina_2_.TabIndex = 2
        Me._CmdPerPagina_2_.Text = "Comando 3"
        Me._CmdPerPagina_2_.UseVisualStyleBackColor = True
        Me._fraStato_0.BackColor = System.Drawing.SystemColors.Control
        Me._fraStato_0.Controls.Add(Me.sspComunic)
        Me._fraStato_0.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._fraStato_0.ForeColor = System.Drawing.Color.Blue
        Me.fraStato.SetIndex(Me._fraStato_0, CType(0, Short))
        Me._fraStato_0.Location = New System.Drawing.Point(2, 2)
        Me._fraStato_0.Name = "_fraStato_0"
        Me._fraStato_0.Padding = New System.Windows.Forms.Padding(0)
        Me._fraStato_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._fraStato_0.Size = New System.Drawing.Size(602, 86)
        Me._fraStato_0.TabIndex = 0
        Me._fraStato_0.TabStop = False
        Me._fraStato_0.Tag = "1553"
        Me._fraStato_0.Text = "Stato Comunicazione"
        Me.sspComunic.Location = New System.Drawing.Point(8, 18)
        Me.sspComunic.Multiline = True
        Me.sspComunic.Name = "sspComunic"
        Me.sspComunic.Size = New System.Drawing.Size(584, 62)
        Me.sspComunic.TabIndex = 1
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(922, 905)
        Me.Controls.Add(Me._fraStato_3)
        Me.Controls.Add(Me._fraStato_4)
        Me.Controls.Add(Me._fraStato_5)
        Me.Controls.Add(Me.fraLegend)
        Me.Controls.Add(Me._fraStato_1)
        Me.Controls.Add(Me._fraStato_2)
        Me.Controls.Add(Me._fraStato_0)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(3, 29)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmMonitor"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultBounds
        Me.Tag = "1551"
        Me._fraStato_5.ResumeLayout(False)
        Me._ObjFrameA_2.ResumeLayout(False)
        Me._ObjFrameA_1.ResumeLayout(False)
        Me.fraLegendA.ResumeLayout(False)
        Me._ObjFrameA_0.ResumeLayout(False)
        Me._ObjFrameA_4.ResumeLayout(False)
        Me._ObjFrameA_5.ResumeLayout(False)
        Me._ObjFrameA_6.ResumeLayout(False)
        Me._ObjFrameA_7.ResumeLayout(False)
        Me._ObjFrameA_3.ResumeLayout(False)
        Me.fraLegend.ResumeLayout(False)
        Me._fraStato_4.ResumeLayout(False)
        Me._ObjFrame_63.ResumeLayout(False)
        Me._ObjFrame_62.ResumeLayout(False)
        Me._ObjFrame_61.ResumeLayout(False)
        Me._ObjFrame_60.ResumeLayout(False)
        Me._ObjFrame_59.ResumeLayout(False)
        Me._ObjFrame_58.ResumeLayout(False)
        Me._ObjFrame_57.ResumeLayout(False)
        Me._ObjFrame_56.ResumeLayout(False)
        Me._ObjFrame_55.ResumeLayout(False)
        Me._ObjFrame_54.ResumeLayout(False)
        Me._ObjFrame_53.ResumeLayout(False)
        Me._ObjFrame_52.ResumeLayout(False)
        Me._ObjFrame_51.ResumeLayout(False)
        Me._ObjFrame_50.ResumeLayout(False)
        Me._ObjFrame_49.ResumeLayout(False)
        Me._ObjFrame_48.ResumeLayout(False)
        Me._ObjFrame_47.ResumeLayout(False)
        Me._ObjFrame_46.ResumeLayout(False)
        Me._ObjFrame_45.ResumeLayout(False)
        Me._ObjFrame_44.ResumeLayout(False)
        Me._ObjFrame_43.ResumeLayout(False)
        Me._ObjFrame_42.ResumeLayout(False)
        Me._ObjFrame_41.ResumeLayout(False)
        Me._ObjFrame_40.ResumeLayout(False)
        Me._ObjFrame_39.ResumeLayout(False)
        Me._ObjFrame_38.ResumeLayout(False)
        Me._ObjFrame_37.ResumeLayout(False)
        Me._ObjFrame_36.ResumeLayout(False)
        Me._ObjFrame_35.ResumeLayout(False)
        Me._ObjFrame_34.ResumeLayout(False)
        Me._ObjFrame_33.ResumeLayout(False)
        Me._ObjFrame_32.ResumeLayout(False)
        Me._ObjFrame_31.ResumeLayout(False)
        Me._ObjFrame_30.ResumeLayout(False)
        Me._ObjFrame_29.ResumeLayout(False)
        Me._ObjFrame_28.ResumeLayout(False)
        Me._ObjFrame_27.ResumeLayout(False)
        Me._ObjFrame_26.ResumeLayout(False)
        Me._ObjFrame_25.ResumeLayout(False)
        Me._ObjFrame_24.ResumeLayout(False)
        Me._ObjFrame_23.ResumeLayout(False)
        Me._ObjFrame_22.ResumeLayout(False)
        Me._ObjFrame_21.ResumeLayout(False)
        Me._ObjFrame_20.ResumeLayout(False)
        Me._ObjFrame_19.ResumeLayout(False)
        Me._ObjFrame_18.ResumeLayout(False)
        Me._ObjFrame_17.ResumeLayout(False)
        Me._ObjFrame_16.ResumeLayout(False)
        Me._ObjFrame_15.ResumeLayout(False)
        Me._ObjFrame_14.ResumeLayout(False)
        Me._ObjFrame_13.ResumeLayout(False)
        Me._ObjFrame_12.ResumeLayout(False)
        Me._ObjFrame_11.ResumeLayout(False)
        Me._ObjFrame_10.ResumeLayout(False)
        Me._ObjFrame_9.ResumeLayout(False)
        Me._ObjFrame_8.ResumeLayout(False)
        Me._ObjFrame_7.ResumeLayout(False)
        Me._ObjFrame_6.ResumeLayout(False)
        Me._ObjFrame_5.ResumeLayout(False)
        Me._ObjFrame_4.ResumeLayout(False)
        Me._ObjFrame_3.ResumeLayout(False)
        Me._ObjFrame_2.ResumeLayout(False)
        Me._ObjFrame_1.ResumeLayout(False)
        Me._ObjFrame_0.ResumeLayout(False)
        Me._fraStato_3.ResumeLayout(False)
        Me._frmAllarmiCentrale_2.ResumeLayout(False)
        Me._frmAllarmiCentrale_2.PerformLayout()
        Me._frmAllarmiCentrale_1.ResumeLayout(False)
        Me._frmAllarmiCentrale_1.PerformLayout()
        Me._frmAllarmiCentrale_0.ResumeLayout(False)
        Me._frmAllarmiCentrale_0.PerformLayout()
        Me._fraStato_1.ResumeLayout(False)
        Me._fraStato_2.ResumeLayout(False)
        Me._fraStato_0.ResumeLayout(False)
        Me._fraStato_0.PerformLayout()
        CType(Me.CmdPerPagina, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ObjFrame, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ObjFrameA, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SSCmdPagine, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ZoneRangeSSCommand, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fraStato, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.frmAllarmiCentrale, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblAllChiavi, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblGuasti, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblLegend, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblLegendA, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblOverloads, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.shpAllChiave, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.shpGuasti, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.shpLegend, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.shpLegendA, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.shpOverloads, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.shpStato1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.shpStato10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.shpStato2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.shpStato3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.shpStato4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.shpStato5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.shpStato6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.shpStato7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.shpStato8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.shpStato9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.shpStatoA, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
#End Region
End Class
