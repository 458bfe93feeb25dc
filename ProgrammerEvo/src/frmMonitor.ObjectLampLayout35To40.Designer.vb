Partial Class frmMonitor
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart9()
        '
        '_shpStato7_35
        '
        Me._shpStato7_35.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato8_35
        '
        Me._shpStato8_35.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato8_35.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato8_35.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato8_35.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato8.SetIndex(Me._shpStato8_35, CType(35, Short))
        Me._shpStato8_35.Location = New System.Drawing.Point(30, 12)
        Me._shpStato8_35.Name = "_shpStato8_35"
        Me._shpStato8_35.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato9_35
        '
        Me._shpStato9_35.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato9_35.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato9_35.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato9_35.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato9.SetIndex(Me._shpStato9_35, CType(35, Short))
        Me._shpStato9_35.Location = New System.Drawing.Point(40, 12)
        Me._shpStato9_35.Name = "_shpStato9_35"
        Me._shpStato9_35.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato10_35
        '
        Me._shpStato10_35.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato10_35.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato10_35.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato10_35.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato10.SetIndex(Me._shpStato10_35, CType(35, Short))
        Me._shpStato10_35.Location = New System.Drawing.Point(50, 12)
        Me._shpStato10_35.Name = "_shpStato10_35"
        Me._shpStato10_35.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato5_35
        '
        Me._shpStato5_35.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato5_35.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato5_35.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato5_35.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato5.SetIndex(Me._shpStato5_35, CType(35, Short))
        Me._shpStato5_35.Location = New System.Drawing.Point(50, 2)
        Me._shpStato5_35.Name = "_shpStato5_35"
        Me._shpStato5_35.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato4_35
        '
        Me._shpStato4_35.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato4_35.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato4_35.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato4_35.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato4.SetIndex(Me._shpStato4_35, CType(35, Short))
        Me._shpStato4_35.Location = New System.Drawing.Point(40, 2)
        Me._shpStato4_35.Name = "_shpStato4_35"
        Me._shpStato4_35.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato3_35
        '
        Me._shpStato3_35.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato3_35.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato3_35.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato3_35.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato3.SetIndex(Me._shpStato3_35, CType(35, Short))
        Me._shpStato3_35.Location = New System.Drawing.Point(30, 2)
        Me._shpStato3_35.Name = "_shpStato3_35"
        Me._shpStato3_35.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato2_35
        '
        Me._shpStato2_35.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato2_35.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato2_35.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato2_35.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato2.SetIndex(Me._shpStato2_35, CType(35, Short))
        Me._shpStato2_35.Location = New System.Drawing.Point(20, 2)
        Me._shpStato2_35.Name = "_shpStato2_35"
        Me._shpStato2_35.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato1_35
        '
        Me._shpStato1_35.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato1_35.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato1_35.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato1_35.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato1.SetIndex(Me._shpStato1_35, CType(35, Short))
        Me._shpStato1_35.Location = New System.Drawing.Point(10, 2)
        Me._shpStato1_35.Name = "_shpStato1_35"
        Me._shpStato1_35.Size = New System.Drawing.Size(10, 10)
        '
        'ShapeContainer39
        '
        Me.ShapeContainer39.Location = New System.Drawing.Point(0, 13)
        Me.ShapeContainer39.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer39.Name = "ShapeContainer39"
        Me.ShapeContainer39.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me._shpStato6_36, Me._shpStato7_36, Me._shpStato8_36, Me._shpStato9_36, Me._shpStato10_36, Me._shpStato5_36, Me._shpStato4_36, Me._shpStato3_36, Me._shpStato2_36, Me._shpStato1_36})
        Me.ShapeContainer39.Size = New System.Drawing.Size(67, 27)
        Me.ShapeContainer39.TabIndex = 0
        Me.ShapeContainer39.TabStop = False
        '
        '_shpStato6_36
        '
        Me._shpStato6_36.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato6_36.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato6_36.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato6_36.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato6.SetIndex(Me._shpStato6_36, CType(36, Short))
        Me._shpStato6_36.Location = New System.Drawing.Point(10, 12)
        Me._shpStato6_36.Name = "_shpStato6_36"
        Me._shpStato6_36.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato7_36
        '
        Me._shpStato7_36.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato7_36.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato7_36.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato7_36.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato7.SetIndex(Me._shpStato7_36, CType(36, Short))
        Me._shpStato7_36.Location = New System.Drawing.Point(20, 12)
        Me._shpStato7_36.Name = "_shpStato7_36"
        Me._shpStato7_36.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato8_36
        '
        Me._shpStato8_36.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato8_36.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato8_36.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato8_36.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato8.SetIndex(Me._shpStato8_36, CType(36, Short))
        Me._shpStato8_36.Location = New System.Drawing.Point(30, 12)
        Me._shpStato8_36.Name = "_shpStato8_36"
        Me._shpStato8_36.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato9_36
        '
        Me._shpStato9_36.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato9_36.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato9_36.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato9_36.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato9.SetIndex(Me._shpStato9_36, CType(36, Short))
        Me._shpStato9_36.Location = New System.Drawing.Point(40, 12)
        Me._shpStato9_36.Name = "_shpStato9_36"
        Me._shpStato9_36.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato10_36
        '
        Me._shpStato10_36.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato10_36.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato10_36.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato10_36.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato10.SetIndex(Me._shpStato10_36, CType(36, Short))
        Me._shpStato10_36.Location = New System.Drawing.Point(50, 12)
        Me._shpStato10_36.Name = "_shpStato10_36"
        Me._shpStato10_36.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato5_36
        '
        Me._shpStato5_36.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato5_36.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato5_36.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato5_36.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato5.SetIndex(Me._shpStato5_36, CType(36, Short))
        Me._shpStato5_36.Location = New System.Drawing.Point(50, 2)
        Me._shpStato5_36.Name = "_shpStato5_36"
        Me._shpStato5_36.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato4_36
        '
        Me._shpStato4_36.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato4_36.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato4_36.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato4_36.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato4.SetIndex(Me._shpStato4_36, CType(36, Short))
        Me._shpStato4_36.Location = New System.Drawing.Point(40, 2)
        Me._shpStato4_36.Name = "_shpStato4_36"
        Me._shpStato4_36.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato3_36
        '
        Me._shpStato3_36.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato3_36.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato3_36.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato3_36.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato3.SetIndex(Me._shpStato3_36, CType(36, Short))
        Me._shpStato3_36.Location = New System.Drawing.Point(30, 2)
        Me._shpStato3_36.Name = "_shpStato3_36"
        Me._shpStato3_36.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato2_36
        '
        Me._shpStato2_36.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato2_36.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato2_36.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato2_36.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato2.SetIndex(Me._shpStato2_36, CType(36, Short))
        Me._shpStato2_36.Location = New System.Drawing.Point(20, 2)
        Me._shpStato2_36.Name = "_shpStato2_36"
        Me._shpStato2_36.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato1_36
        '
        Me._shpStato1_36.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato1_36.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato1_36.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato1_36.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato1.SetIndex(Me._shpStato1_36, CType(36, Short))
        Me._shpStato1_36.Location = New System.Drawing.Point(10, 2)
        Me._shpStato1_36.Name = "_shpStato1_36"
        Me._shpStato1_36.Size = New System.Drawing.Size(10, 10)
        '
        'ShapeContainer38
        '
        Me.ShapeContainer38.Location = New System.Drawing.Point(0, 13)
        Me.ShapeContainer38.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer38.Name = "ShapeContainer38"
        Me.ShapeContainer38.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me._shpStato6_37, Me._shpStato7_37, Me._shpStato8_37, Me._shpStato9_37, Me._shpStato10_37, Me._shpStato5_37, Me._shpStato4_37, Me._shpStato3_37, Me._shpStato2_37, Me._shpStato1_37})
        Me.ShapeContainer38.Size = New System.Drawing.Size(67, 27)
        Me.ShapeContainer38.TabIndex = 0
        Me.ShapeContainer38.TabStop = False
        '
        '_shpStato6_37
        '
        Me._shpStato6_37.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato6_37.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato6_37.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato6_37.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato6.SetIndex(Me._shpStato6_37, CType(37, Short))
        Me._shpStato6_37.Location = New System.Drawing.Point(10, 12)
        Me._shpStato6_37.Name = "_shpStato6_37"
        Me._shpStato6_37.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato7_37
        '
        Me._shpStato7_37.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato7_37.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato7_37.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato7_37.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato7.SetIndex(Me._shpStato7_37, CType(37, Short))
        Me._shpStato7_37.Location = New System.Drawing.Point(20, 12)
        Me._shpStato7_37.Name = "_shpStato7_37"
        Me._shpStato7_37.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato8_37
        '
        Me._shpStato8_37.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato8_37.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato8_37.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato8_37.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato8.SetIndex(Me._shpStato8_37, CType(37, Short))
        Me._shpStato8_37.Location = New System.Drawing.Point(30, 12)
        Me._shpStato8_37.Name = "_shpStato8_37"
        Me._shpStato8_37.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato9_37
        '
        Me._shpStato9_37.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato9_37.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato9_37.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato9_37.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato9.SetIndex(Me._shpStato9_37, CType(37, Short))
        Me._shpStato9_37.Location = New System.Drawing.Point(40, 12)
        Me._shpStato9_37.Name = "_shpStato9_37"
        Me._shpStato9_37.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato10_37
        '
        Me._shpStato10_37.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato10_37.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato10_37.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato10_37.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato10.SetIndex(Me._shpStato10_37, CType(37, Short))
        Me._shpStato10_37.Location = New System.Drawing.Point(50, 12)
        Me._shpStato10_37.Name = "_shpStato10_37"
        Me._shpStato10_37.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato5_37
        '
        Me._shpStato5_37.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato5_37.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato5_37.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato5_37.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato5.SetIndex(Me._shpStato5_37, CType(37, Short))
        Me._shpStato5_37.Location = New System.Drawing.Point(50, 2)
        Me._shpStato5_37.Name = "_shpStato5_37"
        Me._shpStato5_37.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato4_37
        '
        Me._shpStato4_37.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato4_37.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato4_37.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato4_37.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato4.SetIndex(Me._shpStato4_37, CType(37, Short))
        Me._shpStato4_37.Location = New System.Drawing.Point(40, 2)
        Me._shpStato4_37.Name = "_shpStato4_37"
        Me._shpStato4_37.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato3_37
        '
        Me._shpStato3_37.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato3_37.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato3_37.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato3_37.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato3.SetIndex(Me._shpStato3_37, CType(37, Short))
        Me._shpStato3_37.Location = New System.Drawing.Point(30, 2)
        Me._shpStato3_37.Name = "_shpStato3_37"
        Me._shpStato3_37.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato2_37
        '
        Me._shpStato2_37.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato2_37.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato2_37.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato2_37.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato2.SetIndex(Me._shpStato2_37, CType(37, Short))
        Me._shpStato2_37.Location = New System.Drawing.Point(20, 2)
        Me._shpStato2_37.Name = "_shpStato2_37"
        Me._shpStato2_37.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato1_37
        '
        Me._shpStato1_37.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato1_37.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato1_37.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato1_37.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato1.SetIndex(Me._shpStato1_37, CType(37, Short))
        Me._shpStato1_37.Location = New System.Drawing.Point(10, 2)
        Me._shpStato1_37.Name = "_shpStato1_37"
        Me._shpStato1_37.Size = New System.Drawing.Size(10, 10)
        '
        'ShapeContainer37
        '
        Me.ShapeContainer37.Location = New System.Drawing.Point(0, 13)
        Me.ShapeContainer37.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer37.Name = "ShapeContainer37"
        Me.ShapeContainer37.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me._shpStato6_38, Me._shpStato7_38, Me._shpStato8_38, Me._shpStato9_38, Me._shpStato10_38, Me._shpStato5_38, Me._shpStato4_38, Me._shpStato3_38, Me._shpStato2_38, Me._shpStato1_38})
        Me.ShapeContainer37.Size = New System.Drawing.Size(67, 27)
        Me.ShapeContainer37.TabIndex = 0
        Me.ShapeContainer37.TabStop = False
        '
        '_shpStato6_38
        '
        Me._shpStato6_38.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato6_38.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato6_38.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato6_38.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato6.SetIndex(Me._shpStato6_38, CType(38, Short))
        Me._shpStato6_38.Location = New System.Drawing.Point(10, 12)
        Me._shpStato6_38.Name = "_shpStato6_38"
        Me._shpStato6_38.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato7_38
        '
        Me._shpStato7_38.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato7_38.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato7_38.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato7_38.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato7.SetIndex(Me._shpStato7_38, CType(38, Short))
        Me._shpStato7_38.Location = New System.Drawing.Point(20, 12)
        Me._shpStato7_38.Name = "_shpStato7_38"
        Me._shpStato7_38.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato8_38
        '
        Me._shpStato8_38.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato8_38.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato8_38.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato8_38.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato8.SetIndex(Me._shpStato8_38, CType(38, Short))
        Me._shpStato8_38.Location = New System.Drawing.Point(30, 12)
        Me._shpStato8_38.Name = "_shpStato8_38"
        Me._shpStato8_38.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato9_38
        '
        Me._shpStato9_38.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato9_38.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato9_38.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato9_38.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato9.SetIndex(Me._shpStato9_38, CType(38, Short))
        Me._shpStato9_38.Location = New System.Drawing.Point(40, 12)
        Me._shpStato9_38.Name = "_shpStato9_38"
        Me._shpStato9_38.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato10_38
        '
        Me._shpStato10_38.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato10_38.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato10_38.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato10_38.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato10.SetIndex(Me._shpStato10_38, CType(38, Short))
        Me._shpStato10_38.Location = New System.Drawing.Point(50, 12)
        Me._shpStato10_38.Name = "_shpStato10_38"
        Me._shpStato10_38.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato5_38
        '
        Me._shpStato5_38.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato5_38.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato5_38.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato5_38.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato5.SetIndex(Me._shpStato5_38, CType(38, Short))
        Me._shpStato5_38.Location = New System.Drawing.Point(50, 2)
        Me._shpStato5_38.Name = "_shpStato5_38"
        Me._shpStato5_38.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato4_38
        '
        Me._shpStato4_38.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato4_38.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato4_38.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato4_38.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato4.SetIndex(Me._shpStato4_38, CType(38, Short))
        Me._shpStato4_38.Location = New System.Drawing.Point(40, 2)
        Me._shpStato4_38.Name = "_shpStato4_38"
        Me._shpStato4_38.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato3_38
        '
        Me._shpStato3_38.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato3_38.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato3_38.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato3_38.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato3.SetIndex(Me._shpStato3_38, CType(38, Short))
        Me._shpStato3_38.Location = New System.Drawing.Point(30, 2)
        Me._shpStato3_38.Name = "_shpStato3_38"
        Me._shpStato3_38.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato2_38
        '
        Me._shpStato2_38.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato2_38.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato2_38.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato2_38.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato2.SetIndex(Me._shpStato2_38, CType(38, Short))
        Me._shpStato2_38.Location = New System.Drawing.Point(20, 2)
        Me._shpStato2_38.Name = "_shpStato2_38"
        Me._shpStato2_38.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato1_38
        '
        Me._shpStato1_38.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato1_38.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato1_38.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato1_38.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato1.SetIndex(Me._shpStato1_38, CType(38, Short))
        Me._shpStato1_38.Location = New System.Drawing.Point(10, 2)
        Me._shpStato1_38.Name = "_shpStato1_38"
        Me._shpStato1_38.Size = New System.Drawing.Size(10, 10)
        '
        'ShapeContainer36
        '
        Me.ShapeContainer36.Location = New System.Drawing.Point(0, 13)
        Me.ShapeContainer36.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer36.Name = "ShapeContainer36"
        Me.ShapeContainer36.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me._shpStato1_39, Me._shpStato2_39, Me._shpStato3_39, Me._shpStato4_39, Me._shpStato5_39, Me._shpStato10_39, Me._shpStato9_39, Me._shpStato8_39, Me._shpStato7_39, Me._shpStato6_39})
        Me.ShapeContainer36.Size = New System.Drawing.Size(67, 27)
        Me.ShapeContainer36.TabIndex = 0
        Me.ShapeContainer36.TabStop = False
        '
        '_shpStato1_39
        '
        Me._shpStato1_39.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato1_39.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato1_39.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato1_39.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato1.SetIndex(Me._shpStato1_39, CType(39, Short))
        Me._shpStato1_39.Location = New System.Drawing.Point(10, 2)
        Me._shpStato1_39.Name = "_shpStato1_39"
        Me._shpStato1_39.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato2_39
        '
        Me._shpStato2_39.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato2_39.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato2_39.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato2_39.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato2.SetIndex(Me._shpStato2_39, CType(39, Short))
        Me._shpStato2_39.Location = New System.Drawing.Point(20, 2)
        Me._shpStato2_39.Name = "_shpStato2_39"
        Me._shpStato2_39.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato3_39
        '
        Me._shpStato3_39.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato3_39.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato3_39.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato3_39.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato3.SetIndex(Me._shpStato3_39, CType(39, Short))
        Me._shpStato3_39.Location = New System.Drawing.Point(30, 2)
        Me._shpStato3_39.Name = "_shpStato3_39"
        Me._shpStato3_39.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato4_39
        '
        Me._shpStato4_39.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato4_39.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato4_39.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato4_39.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato4.SetIndex(Me._shpStato4_39, CType(39, Short))
        Me._shpStato4_39.Location = New System.Drawing.Point(40, 2)
        Me._shpStato4_39.Name = "_shpStato4_39"
        Me._shpStato4_39.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato5_39
        '
        Me._shpStato5_39.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato5_39.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato5_39.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato5_39.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato5.SetIndex(Me._shpStato5_39, CType(39, Short))
        Me._shpStato5_39.Location = New System.Drawing.Point(50, 2)
        Me._shpStato5_39.Name = "_shpStato5_39"
        Me._shpStato5_39.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato10_39
        '
        Me._shpStato10_39.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato10_39.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato10_39.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato10_39.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato10.SetIndex(Me._shpStato10_39, CType(39, Short))
        Me._shpStato10_39.Location = New System.Drawing.Point(50, 12)
        Me._shpStato10_39.Name = "_shpStato10_39"
        Me._shpStato10_39.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato9_39
        '
        Me._shpStato9_39.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato9_39.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato9_39.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato9_39.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato9.SetIndex(Me._shpStato9_39, CType(39, Short))
        Me._shpStato9_39.Location = New System.Drawing.Point(40, 12)
        Me._shpStato9_39.Name = "_shpStato9_39"
        Me._shpStato9_39.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato8_39
        '
        Me._shpStato8_39.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato8_39.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato8_39.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato8_39.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato8.SetIndex(Me._shpStato8_39, CType(39, Short))
        Me._shpStato8_39.Location = New System.Drawing.Point(30, 12)
        Me._shpStato8_39.Name = "_shpStato8_39"
        Me._shpStato8_39.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato7_39
        '
        Me._shpStato7_39.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato7_39.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato7_39.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato7_39.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato7.SetIndex(Me._shpStato7_39, CType(39, Short))
        Me._shpStato7_39.Location = New System.Drawing.Point(20, 12)
        Me._shpStato7_39.Name = "_shpStato7_39"
        Me._shpStato7_39.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato6_39
        '
        Me._shpStato6_39.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato6_39.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato6_39.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato6_39.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato6.SetIndex(Me._shpStato6_39, CType(39, Short))
        Me._shpStato6_39.Location = New System.Drawing.Point(10, 12)
        Me._shpStato6_39.Name = "_shpStato6_39"
        Me._shpStato6_39.Size = New System.Drawing.Size(10, 10)
        '
        'ShapeContainer35
        '
        Me.ShapeContainer35.Location = New System.Drawing.Point(0, 13)
        Me.ShapeContainer35.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer35.Name = "ShapeContainer35"
        Me.ShapeContainer35.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me._shpStato6_40, Me._shpStato7_40, Me._shpStato8_40, Me._shpStato9_40, Me._shpStato10_40, Me._shpStato5_40, Me._shpStato4_40, Me._shpStato3_40, Me._shpStato2_40, Me._shpStato1_40})
        Me.ShapeContainer35.Size = New System.Drawing.Size(67, 27)
        Me.ShapeContainer35.TabIndex = 0
        Me.ShapeContainer35.TabStop = False
        '
        '_shpStato6_40
        '
        Me._shpStato6_40.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato6_40.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato6_40.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato6_40.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato6.SetIndex(Me._shpStato6_40, CType(40, Short))
        Me._shpStato6_40.Location = New System.Drawing.Point(10, 12)
        Me._shpStato6_40.Name = "_shpStato6_40"
        Me._shpStato6_40.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato7_40
        '
        Me._shpStato7_40.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato7_40.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato7_40.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato7_40.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato7.SetIndex(Me._shpStato7_40, CType(40, Short))
        Me._shpStato7_40.Location = New System.Drawing.Point(20, 12)
        Me._shpStato7_40.Name = "_shpStato7_40"
        Me._shpStato7_40.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato8_40
        '
        Me._shpStato8_40.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato8_40.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato8_40.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato8_40.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato8.SetIndex(Me._shpStato8_40, CType(40, Short))
        Me._shpStato8_40.Location = New System.Drawing.Point(30, 12)
        Me._shpStato8_40.Name = "_shpStato8_40"
        Me._shpStato8_40.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato9_40
        '
        Me._shpStato9_40.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato9_40.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato9_40.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato9_40.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato9.SetIndex(Me._shpStato9_40, CType(40, Short))
        Me._shpStato9_40.Location = New System.Drawing.Point(40, 12)
        Me._shpStato9_40.Name = "_shpStato9_40"
        Me._shpStato9_40.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato10_40
        '
        Me._shpStato10_40.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato10_40.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato10_40.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato10_40.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato10.SetIndex(Me._shpStato10_40, CType(40, Short))
        Me._shpStato10_40.Location = New System.Drawing.Point(50, 12)
        Me._shpStato10_40.Name = "_shpStato10_40"
        Me._shpStato10_40.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato5_40
        '
        Me._shpStato5_40.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato5_40.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato5_40.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato5_40.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato5.SetIndex(Me._shpStato5_40, CType(40, Short))
        Me._shpStato5_40.Location = New System.Drawing.Point(50, 2)
        Me._shpStato5_40.Name = "_shpStato5_40"
        Me._shpStato5_40.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato4_40
        '
        Me._shpStato4_40.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato4_40.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato4_40.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato4_40.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato4.SetIndex(Me._shpStato4_40, CType(40, Short))
        Me._shpStato4_40.Location = New System.Drawing.Point(40, 2)
        Me._shpStato4_40.Name = "_shpStato4_40"
        Me._shpStato4_40.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato3_40
        '
        Me._shpStato3_40.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato3_40.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato3_40.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato3_40.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato3.SetIndex(Me._shpStato3_40, CType(40, Short))
        Me._shpStato3_40.Location = New System.Drawing.Point(30, 2)
        Me._shpStato3_40.Name = "_shpStato3_40"
        Me._shpStato3_40.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato2_40
        '
        Me._shpStato2_40.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato2_40.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato2_40.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato2_40.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato2.SetIndex(Me._shpStato2_40, CType(40, Short))
        Me._shpStato2_40.Location = New System.Drawing.Point(20, 2)
        Me._shpStato2_40.Name = "_shpStato2_40"
        Me._shpStato2_40.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato1_40
        '
        Me._shpStato1_40.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato1_40.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato1_40.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato1_40.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato1.SetIndex(Me._shpStato1_40, CType(40, Short))
    End Sub

End Class
