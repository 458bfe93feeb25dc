Partial Class frmMonitor
    Inherits System.Windows.Forms.Form
#Region "Codice generato da Progettazione Windows Form "

	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart5()
        Me._shpStato9_12.Location = New System.Drawing.Point(40, 12)
        Me._shpStato9_12.Name = "_shpStato9_12"
        Me._shpStato9_12.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato10_12
        '
        Me._shpStato10_12.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato10_12.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato10_12.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato10_12.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato10.SetIndex(Me._shpStato10_12, CType(12, Short))
        Me._shpStato10_12.Location = New System.Drawing.Point(50, 12)
        Me._shpStato10_12.Name = "_shpStato10_12"
        Me._shpStato10_12.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato5_12
        '
        Me._shpStato5_12.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato5_12.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato5_12.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato5_12.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato5.SetIndex(Me._shpStato5_12, CType(12, Short))
        Me._shpStato5_12.Location = New System.Drawing.Point(50, 2)
        Me._shpStato5_12.Name = "_shpStato5_12"
        Me._shpStato5_12.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato4_12
        '
        Me._shpStato4_12.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato4_12.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato4_12.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato4_12.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato4.SetIndex(Me._shpStato4_12, CType(12, Short))
        Me._shpStato4_12.Location = New System.Drawing.Point(40, 2)
        Me._shpStato4_12.Name = "_shpStato4_12"
        Me._shpStato4_12.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato3_12
        '
        Me._shpStato3_12.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato3_12.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato3_12.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato3_12.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato3.SetIndex(Me._shpStato3_12, CType(12, Short))
        Me._shpStato3_12.Location = New System.Drawing.Point(30, 2)
        Me._shpStato3_12.Name = "_shpStato3_12"
        Me._shpStato3_12.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato2_12
        '
        Me._shpStato2_12.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato2_12.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato2_12.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato2_12.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato2.SetIndex(Me._shpStato2_12, CType(12, Short))
        Me._shpStato2_12.Location = New System.Drawing.Point(20, 2)
        Me._shpStato2_12.Name = "_shpStato2_12"
        Me._shpStato2_12.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato1_12
        '
        Me._shpStato1_12.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato1_12.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato1_12.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato1_12.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato1.SetIndex(Me._shpStato1_12, CType(12, Short))
        Me._shpStato1_12.Location = New System.Drawing.Point(10, 2)
        Me._shpStato1_12.Name = "_shpStato1_12"
        Me._shpStato1_12.Size = New System.Drawing.Size(10, 10)
        '
        'ShapeContainer62
        '
        Me.ShapeContainer62.Location = New System.Drawing.Point(0, 13)
        Me.ShapeContainer62.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer62.Name = "ShapeContainer62"
        Me.ShapeContainer62.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me._shpStato6_13, Me._shpStato7_13, Me._shpStato8_13, Me._shpStato9_13, Me._shpStato10_13, Me._shpStato5_13, Me._shpStato4_13, Me._shpStato3_13, Me._shpStato2_13, Me._shpStato1_13})
        Me.ShapeContainer62.Size = New System.Drawing.Size(67, 27)
        Me.ShapeContainer62.TabIndex = 0
        Me.ShapeContainer62.TabStop = False
        '
        '_shpStato6_13
        '
        Me._shpStato6_13.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato6_13.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato6_13.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato6_13.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato6.SetIndex(Me._shpStato6_13, CType(13, Short))
        Me._shpStato6_13.Location = New System.Drawing.Point(10, 12)
        Me._shpStato6_13.Name = "_shpStato6_13"
        Me._shpStato6_13.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato7_13
        '
        Me._shpStato7_13.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato7_13.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato7_13.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato7_13.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato7.SetIndex(Me._shpStato7_13, CType(13, Short))
        Me._shpStato7_13.Location = New System.Drawing.Point(20, 12)
        Me._shpStato7_13.Name = "_shpStato7_13"
        Me._shpStato7_13.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato8_13
        '
        Me._shpStato8_13.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato8_13.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato8_13.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato8_13.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato8.SetIndex(Me._shpStato8_13, CType(13, Short))
        Me._shpStato8_13.Location = New System.Drawing.Point(30, 12)
        Me._shpStato8_13.Name = "_shpStato8_13"
        Me._shpStato8_13.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato9_13
        '
        Me._shpStato9_13.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato9_13.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato9_13.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato9_13.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato9.SetIndex(Me._shpStato9_13, CType(13, Short))
        Me._shpStato9_13.Location = New System.Drawing.Point(40, 12)
        Me._shpStato9_13.Name = "_shpStato9_13"
        Me._shpStato9_13.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato10_13
        '
        Me._shpStato10_13.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato10_13.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato10_13.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato10_13.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato10.SetIndex(Me._shpStato10_13, CType(13, Short))
        Me._shpStato10_13.Location = New System.Drawing.Point(50, 12)
        Me._shpStato10_13.Name = "_shpStato10_13"
        Me._shpStato10_13.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato5_13
        '
        Me._shpStato5_13.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato5_13.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato5_13.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato5_13.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato5.SetIndex(Me._shpStato5_13, CType(13, Short))
        Me._shpStato5_13.Location = New System.Drawing.Point(50, 2)
        Me._shpStato5_13.Name = "_shpStato5_13"
        Me._shpStato5_13.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato4_13
        '
        Me._shpStato4_13.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato4_13.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato4_13.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato4_13.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato4.SetIndex(Me._shpStato4_13, CType(13, Short))
        Me._shpStato4_13.Location = New System.Drawing.Point(40, 2)
        Me._shpStato4_13.Name = "_shpStato4_13"
        Me._shpStato4_13.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato3_13
        '
        Me._shpStato3_13.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato3_13.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato3_13.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato3_13.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato3.SetIndex(Me._shpStato3_13, CType(13, Short))
        Me._shpStato3_13.Location = New System.Drawing.Point(30, 2)
        Me._shpStato3_13.Name = "_shpStato3_13"
        Me._shpStato3_13.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato2_13
        '
        Me._shpStato2_13.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato2_13.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato2_13.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato2_13.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato2.SetIndex(Me._shpStato2_13, CType(13, Short))
        Me._shpStato2_13.Location = New System.Drawing.Point(20, 2)
        Me._shpStato2_13.Name = "_shpStato2_13"
        Me._shpStato2_13.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato1_13
        '
        Me._shpStato1_13.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato1_13.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato1_13.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato1_13.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato1.SetIndex(Me._shpStato1_13, CType(13, Short))
        Me._shpStato1_13.Location = New System.Drawing.Point(10, 2)
        Me._shpStato1_13.Name = "_shpStato1_13"
        Me._shpStato1_13.Size = New System.Drawing.Size(10, 10)
        '
        'ShapeContainer61
        '
        Me.ShapeContainer61.Location = New System.Drawing.Point(0, 13)
        Me.ShapeContainer61.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer61.Name = "ShapeContainer61"
        Me.ShapeContainer61.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me._shpStato6_14, Me._shpStato7_14, Me._shpStato8_14, Me._shpStato9_14, Me._shpStato10_14, Me._shpStato5_14, Me._shpStato4_14, Me._shpStato3_14, Me._shpStato2_14, Me._shpStato1_14})
        Me.ShapeContainer61.Size = New System.Drawing.Size(67, 27)
        Me.ShapeContainer61.TabIndex = 0
        Me.ShapeContainer61.TabStop = False
        '
        '_shpStato6_14
        '
        Me._shpStato6_14.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato6_14.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato6_14.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato6_14.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato6.SetIndex(Me._shpStato6_14, CType(14, Short))
        Me._shpStato6_14.Location = New System.Drawing.Point(10, 12)
        Me._shpStato6_14.Name = "_shpStato6_14"
        Me._shpStato6_14.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato7_14
        '
        Me._shpStato7_14.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato7_14.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato7_14.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato7_14.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato7.SetIndex(Me._shpStato7_14, CType(14, Short))
        Me._shpStato7_14.Location = New System.Drawing.Point(20, 12)
        Me._shpStato7_14.Name = "_shpStato7_14"
        Me._shpStato7_14.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato8_14
        '
        Me._shpStato8_14.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato8_14.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato8_14.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato8_14.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato8.SetIndex(Me._shpStato8_14, CType(14, Short))
        Me._shpStato8_14.Location = New System.Drawing.Point(30, 12)
        Me._shpStato8_14.Name = "_shpStato8_14"
        Me._shpStato8_14.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato9_14
        '
        Me._shpStato9_14.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato9_14.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato9_14.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato9_14.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato9.SetIndex(Me._shpStato9_14, CType(14, Short))
        Me._shpStato9_14.Location = New System.Drawing.Point(40, 12)
        Me._shpStato9_14.Name = "_shpStato9_14"
        Me._shpStato9_14.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato10_14
        '
        Me._shpStato10_14.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato10_14.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato10_14.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato10_14.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato10.SetIndex(Me._shpStato10_14, CType(14, Short))
        Me._shpStato10_14.Location = New System.Drawing.Point(50, 12)
        Me._shpStato10_14.Name = "_shpStato10_14"
        Me._shpStato10_14.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato5_14
        '
        Me._shpStato5_14.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato5_14.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato5_14.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato5_14.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato5.SetIndex(Me._shpStato5_14, CType(14, Short))
        Me._shpStato5_14.Location = New System.Drawing.Point(50, 2)
        Me._shpStato5_14.Name = "_shpStato5_14"
        Me._shpStato5_14.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato4_14
        '
        Me._shpStato4_14.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato4_14.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato4_14.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato4_14.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato4.SetIndex(Me._shpStato4_14, CType(14, Short))
        Me._shpStato4_14.Location = New System.Drawing.Point(40, 2)
        Me._shpStato4_14.Name = "_shpStato4_14"
        Me._shpStato4_14.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato3_14
        '
        Me._shpStato3_14.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato3_14.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato3_14.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato3_14.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato3.SetIndex(Me._shpStato3_14, CType(14, Short))
        Me._shpStato3_14.Location = New System.Drawing.Point(30, 2)
        Me._shpStato3_14.Name = "_shpStato3_14"
        Me._shpStato3_14.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato2_14
        '
        Me._shpStato2_14.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato2_14.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato2_14.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato2_14.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato2.SetIndex(Me._shpStato2_14, CType(14, Short))
        Me._shpStato2_14.Location = New System.Drawing.Point(20, 2)
        Me._shpStato2_14.Name = "_shpStato2_14"
        Me._shpStato2_14.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato1_14
        '
        Me._shpStato1_14.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato1_14.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato1_14.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato1_14.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato1.SetIndex(Me._shpStato1_14, CType(14, Short))
        Me._shpStato1_14.Location = New System.Drawing.Point(10, 2)
        Me._shpStato1_14.Name = "_shpStato1_14"
        Me._shpStato1_14.Size = New System.Drawing.Size(10, 10)
        '
        'ShapeContainer60
        '
        Me.ShapeContainer60.Location = New System.Drawing.Point(0, 13)
        Me.ShapeContainer60.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer60.Name = "ShapeContainer60"
        Me.ShapeContainer60.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me._shpStato6_15, Me._shpStato7_15, Me._shpStato8_15, Me._shpStato9_15, Me._shpStato10_15, Me._shpStato5_15, Me._shpStato4_15, Me._shpStato3_15, Me._shpStato2_15, Me._shpStato1_15})
        Me.ShapeContainer60.Size = New System.Drawing.Size(67, 27)
        Me.ShapeContainer60.TabIndex = 0
        Me.ShapeContainer60.TabStop = False
        '
        '_shpStato6_15
        '
        Me._shpStato6_15.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato6_15.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato6_15.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato6_15.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato6.SetIndex(Me._shpStato6_15, CType(15, Short))
        Me._shpStato6_15.Location = New System.Drawing.Point(10, 12)
        Me._shpStato6_15.Name = "_shpStato6_15"
        Me._shpStato6_15.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato7_15
        '
        Me._shpStato7_15.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato7_15.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato7_15.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato7_15.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato7.SetIndex(Me._shpStato7_15, CType(15, Short))
        Me._shpStato7_15.Location = New System.Drawing.Point(20, 12)
        Me._shpStato7_15.Name = "_shpStato7_15"
        Me._shpStato7_15.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato8_15
        '
        Me._shpStato8_15.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato8_15.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato8_15.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato8_15.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato8.SetIndex(Me._shpStato8_15, CType(15, Short))
        Me._shpStato8_15.Location = New System.Drawing.Point(30, 12)
        Me._shpStato8_15.Name = "_shpStato8_15"
        Me._shpStato8_15.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato9_15
        '
        Me._shpStato9_15.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato9_15.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato9_15.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato9_15.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato9.SetIndex(Me._shpStato9_15, CType(15, Short))
        Me._shpStato9_15.Location = New System.Drawing.Point(40, 12)
        Me._shpStato9_15.Name = "_shpStato9_15"
        Me._shpStato9_15.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato10_15
        '
        Me._shpStato10_15.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato10_15.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato10_15.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato10_15.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato10.SetIndex(Me._shpStato10_15, CType(15, Short))
        Me._shpStato10_15.Location = New System.Drawing.Point(50, 12)
        Me._shpStato10_15.Name = "_shpStato10_15"
        Me._shpStato10_15.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato5_15
        '
        Me._shpStato5_15.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato5_15.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato5_15.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato5_15.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato5.SetIndex(Me._shpStato5_15, CType(15, Short))
        Me._shpStato5_15.Location = New System.Drawing.Point(50, 2)
        Me._shpStato5_15.Name = "_shpStato5_15"
        Me._shpStato5_15.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato4_15
        '
        Me._shpStato4_15.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato4_15.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato4_15.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato4_15.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato4.SetIndex(Me._shpStato4_15, CType(15, Short))
        Me._shpStato4_15.Location = New System.Drawing.Point(40, 2)
        Me._shpStato4_15.Name = "_shpStato4_15"
        Me._shpStato4_15.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato3_15
        '
        Me._shpStato3_15.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato3_15.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato3_15.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato3_15.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato3.SetIndex(Me._shpStato3_15, CType(15, Short))
        Me._shpStato3_15.Location = New System.Drawing.Point(30, 2)
        Me._shpStato3_15.Name = "_shpStato3_15"
        Me._shpStato3_15.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato2_15
        '
        Me._shpStato2_15.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato2_15.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato2_15.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato2_15.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato2.SetIndex(Me._shpStato2_15, CType(15, Short))
        Me._shpStato2_15.Location = New System.Drawing.Point(20, 2)
        Me._shpStato2_15.Name = "_shpStato2_15"
        Me._shpStato2_15.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato1_15
        '
        Me._shpStato1_15.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato1_15.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato1_15.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato1_15.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato1.SetIndex(Me._shpStato1_15, CType(15, Short))
        Me._shpStato1_15.Location = New System.Drawing.Point(10, 2)
        Me._shpStato1_15.Name = "_shpStato1_15"
        Me._shpStato1_15.Size = New System.Drawing.Size(10, 10)
        '
        'ShapeContainer59
        '
        Me.ShapeContainer59.Location = New System.Drawing.Point(0, 13)
        Me.ShapeContainer59.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer59.Name = "ShapeContainer59"
        Me.ShapeContainer59.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me._shpStato1_16, Me._shpStato2_16, Me._shpStato3_16, Me._shpStato4_16, Me._shpStato5_16, Me._shpStato10_16, Me._shpStato9_16, Me._shpStato8_16, Me._shpStato7_16, Me._shpStato6_16})
        Me.ShapeContainer59.Size = New System.Drawing.Size(67, 27)
        Me.ShapeContainer59.TabIndex = 0
        Me.ShapeContainer59.TabStop = False
        '
        '_shpStato1_16
        '
        Me._shpStato1_16.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato1_16.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato1_16.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato1_16.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato1.SetIndex(Me._shpStato1_16, CType(16, Short))
        Me._shpStato1_16.Location = New System.Drawing.Point(10, 2)
        Me._shpStato1_16.Name = "_shpStato1_16"
        Me._shpStato1_16.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato2_16
        '
        Me._shpStato2_16.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato2_16.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato2_16.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato2_16.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato2.SetIndex(Me._shpStato2_16, CType(16, Short))
        Me._shpStato2_16.Location = New System.Drawing.Point(20, 2)
        Me._shpStato2_16.Name = "_shpStato2_16"
        Me._shpStato2_16.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato3_16
        '
        Me._shpStato3_16.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato3_16.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato3_16.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato3_16.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato3.SetIndex(Me._shpStato3_16, CType(16, Short))
        Me._shpStato3_16.Location = New System.Drawing.Point(30, 2)
        Me._shpStato3_16.Name = "_shpStato3_16"
        Me._shpStato3_16.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato4_16
        '
        Me._shpStato4_16.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato4_16.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato4_16.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato4_16.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato4.SetIndex(Me._shpStato4_16, CType(16, Short))
        Me._shpStato4_16.Location = New System.Drawing.Point(40, 2)
        Me._shpStato4_16.Name = "_shpStato4_16"
        Me._shpStato4_16.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato5_16
        '
        Me._shpStato5_16.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato5_16.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato5_16.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato5_16.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato5.SetIndex(Me._shpStato5_16, CType(16, Short))
        Me._shpStato5_16.Location = New System.Drawing.Point(50, 2)
        Me._shpStato5_16.Name = "_shpStato5_16"
        Me._shpStato5_16.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato10_16
        '
        Me._shpStato10_16.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato10_16.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato10_16.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato10_16.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato10.SetIndex(Me._shpStato10_16, CType(16, Short))
        Me._shpStato10_16.Location = New System.Drawing.Point(50, 12)
        Me._shpStato10_16.Name = "_shpStato10_16"
        Me._shpStato10_16.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato9_16
        '
        Me._shpStato9_16.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato9_16.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato9_16.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato9_16.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato9.SetIndex(Me._shpStato9_16, CType(16, Short))
        Me._shpStato9_16.Location = New System.Drawing.Point(40, 12)
        Me._shpStato9_16.Name = "_shpStato9_16"
        Me._shpStato9_16.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato8_16
        '
        Me._shpStato8_16.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato8_16.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato8_16.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato8_16.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato8.SetIndex(Me._shpStato8_16, CType(16, Short))
        Me._shpStato8_16.Location = New System.Drawing.Point(30, 12)
        Me._shpStato8_16.Name = "_shpStato8_16"
        Me._shpStato8_16.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato7_16
        '
        Me._shpStato7_16.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato7_16.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato7_16.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato7_16.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato7.SetIndex(Me._shpStato7_16, CType(16, Short))
        Me._shpStato7_16.Location = New System.Drawing.Point(20, 12)
        Me._shpStato7_16.Name = "_shpStato7_16"
        Me._shpStato7_16.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato6_16
        '
        Me._shpStato6_16.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato6_16.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato6_16.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato6_16.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato6.SetIndex(Me._shpStato6_16, CType(16, Short))
        Me._shpStato6_16.Location = New System.Drawing.Point(10, 12)
        Me._shpStato6_16.Name = "_shpStato6_16"
        Me._shpStato6_16.Size = New System.Drawing.Size(10, 10)
        '
        'ShapeContainer58
        '
        Me.ShapeContainer58.Location = New System.Drawing.Point(0, 13)
        Me.ShapeContainer58.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer58.Name = "ShapeContainer58"
        Me.ShapeContainer58.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me._shpStato6_17, Me._shpStato7_17, Me._shpStato8_17, Me._shpStato9_17, Me._shpStato10_17, Me._shpStato5_17, Me._shpStato4_17, Me._shpStato3_17, Me._shpStato2_17, Me._shpStato1_17})
        Me.ShapeContainer58.Size = New System.Drawing.Size(67, 27)
        Me.ShapeContainer58.TabIndex = 0
        Me.ShapeContainer58.TabStop = False
        '
        '_shpStato6_17
        '
        Me._shpStato6_17.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato6_17.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato6_17.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato6_17.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato6.SetIndex(Me._shpStato6_17, CType(17, Short))
        Me._shpStato6_17.Location = New System.Drawing.Point(10, 12)
        Me._shpStato6_17.Name = "_shpStato6_17"
        Me._shpStato6_17.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato7_17
        '
        Me._shpStato7_17.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato7_17.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato7_17.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato7_17.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato7.SetIndex(Me._shpStato7_17, CType(17, Short))
        Me._shpStato7_17.Location = New System.Drawing.Point(20, 12)
        Me._shpStato7_17.Name = "_shpStato7_17"
        Me._shpStato7_17.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato8_17
        '
        Me._shpStato8_17.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato8_17.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato8_17.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato8_17.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato8.SetIndex(Me._shpStato8_17, CType(17, Short))
        Me._shpStato8_17.Location = New System.Drawing.Point(30, 12)
        Me._shpStato8_17.Name = "_shpStato8_17"
        Me._shpStato8_17.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato9_17
        '
        Me._shpStato9_17.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato9_17.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato9_17.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato9_17.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato9.SetIndex(Me._shpStato9_17, CType(17, Short))
        Me._shpStato9_17.Location = New System.Drawing.Point(40, 12)
        Me._shpStato9_17.Name = "_shpStato9_17"
        Me._shpStato9_17.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato10_17
        '
        Me._shpStato10_17.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato10_17.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato10_17.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato10_17.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato10.SetIndex(Me._shpStato10_17, CType(17, Short))
        Me._shpStato10_17.Location = New System.Drawing.Point(50, 12)
        Me._shpStato10_17.Name = "_shpStato10_17"
        Me._shpStato10_17.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato5_17
        '
        Me._shpStato5_17.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato5_17.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato5_17.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato5_17.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato5.SetIndex(Me._shpStato5_17, CType(17, Short))
        Me._shpStato5_17.Location = New System.Drawing.Point(50, 2)
        Me._shpStato5_17.Name = "_shpStato5_17"
        Me._shpStato5_17.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato4_17
        '
        Me._shpStato4_17.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato4_17.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato4_17.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato4_17.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato4.SetIndex(Me._shpStato4_17, CType(17, Short))
        Me._shpStato4_17.Location = New System.Drawing.Point(40, 2)
        Me._shpStato4_17.Name = "_shpStato4_17"
        Me._shpStato4_17.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato3_17
        '
        Me._shpStato3_17.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato3_17.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato3_17.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato3_17.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato3.SetIndex(Me._shpStato3_17, CType(17, Short))
        Me._shpStato3_17.Location = New System.Drawing.Point(30, 2)
        Me._shpStato3_17.Name = "_shpStato3_17"
        Me._shpStato3_17.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato2_17
        '
        Me._shpStato2_17.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato2_17.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato2_17.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato2_17.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato2.SetIndex(Me._shpStato2_17, CType(17, Short))
        Me._shpStato2_17.Location = New System.Drawing.Point(20, 2)
        Me._shpStato2_17.Name = "_shpStato2_17"
        Me._shpStato2_17.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato1_17
        '
        Me._shpStato1_17.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato1_17.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato1_17.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato1_17.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato1.SetIndex(Me._shpStato1_17, CType(17, Short))
        Me._shpStato1_17.Location = New System.Drawing.Point(10, 2)
        Me._shpStato1_17.Name = "_shpStato1_17"
        Me._shpStato1_17.Size = New System.Drawing.Size(10, 10)
        '
        'ShapeContainer57
        '
        Me.ShapeContainer57.Location = New System.Drawing.Point(0, 13)
        Me.ShapeContainer57.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer57.Name = "ShapeContainer57"
        Me.ShapeContainer57.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me._shpStato6_18, Me._shpStato7_18, Me._shpStato8_18, Me._shpStato9_18, Me._shpStato10_18, Me._shpStato5_18, Me._shpStato4_18, Me._shpStato3_18, Me._shpStato2_18, Me._shpStato1_18})
        Me.ShapeContainer57.Size = New System.Drawing.Size(67, 27)
        Me.ShapeContainer57.TabIndex = 0
        Me.ShapeContainer57.TabStop = False
        '
        '_shpStato6_18
        '
        Me._shpStato6_18.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato6_18.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato6_18.FillColor = System.Drawing.SystemColors.Control
    End Sub
#End Region
End Class
