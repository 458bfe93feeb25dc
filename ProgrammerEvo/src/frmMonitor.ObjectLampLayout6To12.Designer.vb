Partial Class frmMonitor
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart4()
        Me._shpStato9_6.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Transparent
        Me.shpStato9.SetIndex(Me._shpStato9_6, CType(6, Short))
        Me._shpStato9_6.Location = New System.Drawing.Point(40, 12)
        Me._shpStato9_6.Name = "_shpStato9_6"
        Me._shpStato9_6.Size = New System.Drawing.Size(10, 10)
        Me._shpStato8_6.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato8_6.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato8_6.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato8_6.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Transparent
        Me.shpStato8.SetIndex(Me._shpStato8_6, CType(6, Short))
        Me._shpStato8_6.Location = New System.Drawing.Point(30, 12)
        Me._shpStato8_6.Name = "_shpStato8_6"
        Me._shpStato8_6.Size = New System.Drawing.Size(10, 10)
        Me._shpStato7_6.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato7_6.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato7_6.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato7_6.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Transparent
        Me.shpStato7.SetIndex(Me._shpStato7_6, CType(6, Short))
        Me._shpStato7_6.Location = New System.Drawing.Point(20, 12)
        Me._shpStato7_6.Name = "_shpStato7_6"
        Me._shpStato7_6.Size = New System.Drawing.Size(10, 10)
        Me._shpStato6_6.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato6_6.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato6_6.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato6_6.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Transparent
        Me.shpStato6.SetIndex(Me._shpStato6_6, CType(6, Short))
        Me._shpStato6_6.Location = New System.Drawing.Point(10, 12)
        Me._shpStato6_6.Name = "_shpStato6_6"
        Me._shpStato6_6.Size = New System.Drawing.Size(10, 10)
        Me.ShapeContainer68.Location = New System.Drawing.Point(0, 13)
        Me.ShapeContainer68.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer68.Name = "ShapeContainer68"
        Me.ShapeContainer68.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me._shpStato1_7, Me._shpStato2_7, Me._shpStato3_7, Me._shpStato4_7, Me._shpStato5_7, Me._shpStato10_7, Me._shpStato9_7, Me._shpStato8_7, Me._shpStato7_7, Me._shpStato6_7})
        Me.ShapeContainer68.Size = New System.Drawing.Size(67, 27)
        Me.ShapeContainer68.TabIndex = 0
        Me.ShapeContainer68.TabStop = False
        Me._shpStato1_7.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato1_7.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato1_7.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato1_7.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Transparent
        Me.shpStato1.SetIndex(Me._shpStato1_7, CType(7, Short))
        Me._shpStato1_7.Location = New System.Drawing.Point(10, 2)
        Me._shpStato1_7.Name = "_shpStato1_7"
        Me._shpStato1_7.Size = New System.Drawing.Size(10, 10)
        Me._shpStato2_7.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato2_7.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato2_7.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato2_7.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Transparent
        Me.shpStato2.SetIndex(Me._shpStato2_7, CType(7, Short))
        Me._shpStato2_7.Location = New System.Drawing.Point(20, 2)
        Me._shpStato2_7.Name = "_shpStato2_7"
        Me._shpStato2_7.Size = New System.Drawing.Size(10, 10)
        Me._shpStato3_7.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato3_7.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato3_7.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato3_7.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Transparent
        Me.shpStato3.SetIndex(Me._shpStato3_7, CType(7, Short))
        Me._shpStato3_7.Location = New System.Drawing.Point(30, 2)
        Me._shpStato3_7.Name = "_shpStato3_7"
        Me._shpStato3_7.Size = New System.Drawing.Size(10, 10)
        Me._shpStato4_7.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato4_7.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato4_7.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato4_7.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Transparent
        Me.shpStato4.SetIndex(Me._shpStato4_7, CType(7, Short))
        Me._shpStato4_7.Location = New System.Drawing.Point(40, 2)
        Me._shpStato4_7.Name = "_shpStato4_7"
        Me._shpStato4_7.Size = New System.Drawing.Size(10, 10)
        Me._shpStato5_7.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato5_7.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato5_7.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato5_7.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Transparent
        Me.shpStato5.SetIndex(Me._shpStato5_7, CType(7, Short))
        Me._shpStato5_7.Location = New System.Drawing.Point(50, 2)
        Me._shpStato5_7.Name = "_shpStato5_7"
        Me._shpStato5_7.Size = New System.Drawing.Size(10, 10)
        Me._shpStato10_7.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato10_7.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato10_7.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato10_7.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Transparent
        Me.shpStato10.SetIndex(Me._shpStato10_7, CType(7, Short))
        Me._shpStato10_7.Location = New System.Drawing.Point(50, 12)
        Me._shpStato10_7.Name = "_shpStato10_7"
        Me._shpStato10_7.Size = New System.Drawing.Size(10, 10)
        Me._shpStato9_7.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato9_7.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato9_7.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato9_7.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Transparent
        Me.shpStato9.SetIndex(Me._shpStato9_7, CType(7, Short))
        Me._shpStato9_7.Location = New System.Drawing.Point(40, 12)
        Me._shpStato9_7.Name = "_shpStato9_7"
        Me._shpStato9_7.Size = New System.Drawing.Size(10, 10)
        Me._shpStato8_7.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato8_7.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato8_7.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato8_7.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Transparent
        Me.shpStato8.SetIndex(Me._shpStato8_7, CType(7, Short))
        Me._shpStato8_7.Location = New System.Drawing.Point(30, 12)
        Me._shpStato8_7.Name = "_shpStato8_7"
        Me._shpStato8_7.Size = New System.Drawing.Size(10, 10)
        Me._shpStato7_7.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato7_7.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato7_7.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato7_7.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Transparent
        Me.shpStato7.SetIndex(Me._shpStato7_7, CType(7, Short))
        Me._shpStato7_7.Location = New System.Drawing.Point(20, 12)
        Me._shpStato7_7.Name = "_shpStato7_7"
        Me._shpStato7_7.Size = New System.Drawing.Size(10, 10)
        Me._shpStato6_7.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato6_7.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato6_7.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato6_7.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Transparent
        Me.shpStato6.SetIndex(Me._shpStato6_7, CType(7, Short))
        Me._shpStato6_7.Location = New System.Drawing.Point(10, 12)
        Me._shpStato6_7.Name = "_shpStato6_7"
        Me._shpStato6_7.Size = New System.Drawing.Size(10, 10)
        Me.ShapeContainer67.Location = New System.Drawing.Point(0, 13)
        Me.ShapeContainer67.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer67.Name = "ShapeContainer67"
        Me.ShapeContainer67.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me._shpStato1_8, Me._shpStato2_8, Me._shpStato3_8, Me._shpStato4_8, Me._shpStato5_8, Me._shpStato10_8, Me._shpStato9_8, Me._shpStato8_8, Me._shpStato7_8, Me._shpStato6_8})
        Me.ShapeContainer67.Size = New System.Drawing.Size(67, 27)
        Me.ShapeContainer67.TabIndex = 0
        Me.ShapeContainer67.TabStop = False
        Me._shpStato1_8.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato1_8.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato1_8.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato1_8.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Transparent
        Me.shpStato1.SetIndex(Me._shpStato1_8, CType(8, Short))
        Me._shpStato1_8.Location = New System.Drawing.Point(10, 2)
        Me._shpStato1_8.Name = "_shpStato1_8"
        Me._shpStato1_8.Size = New System.Drawing.Size(10, 10)
        Me._shpStato2_8.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato2_8.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato2_8.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato2_8.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Transparent
        Me.shpStato2.SetIndex(Me._shpStato2_8, CType(8, Short))
        Me._shpStato2_8.Location = New System.Drawing.Point(20, 2)
        Me._shpStato2_8.Name = "_shpStato2_8"
        Me._shpStato2_8.Size = New System.Drawing.Size(10, 10)
        Me._shpStato3_8.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato3_8.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato3_8.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato3_8.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Transparent
        Me.shpStato3.SetIndex(Me._shpStato3_8, CType(8, Short))
        Me._shpStato3_8.Location = New System.Drawing.Point(30, 2)
        Me._shpStato3_8.Name = "_shpStato3_8"
        Me._shpStato3_8.Size = New System.Drawing.Size(10, 10)
        Me._shpStato4_8.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato4_8.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato4_8.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato4_8.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Transparent
        Me.shpStato4.SetIndex(Me._shpStato4_8, CType(8, Short))
        Me._shpStato4_8.Location = New System.Drawing.Point(40, 2)
        Me._shpStato4_8.Name = "_shpStato4_8"
        Me._shpStato4_8.Size = New System.Drawing.Size(10, 10)
        Me._shpStato5_8.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato5_8.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato5_8.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato5_8.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Transparent
        Me.shpStato5.SetIndex(Me._shpStato5_8, CType(8, Short))
        Me._shpStato5_8.Location = New System.Drawing.Point(50, 2)
        Me._shpStato5_8.Name = "_shpStato5_8"
        Me._shpStato5_8.Size = New System.Drawing.Size(10, 10)
        Me._shpStato10_8.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato10_8.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato10_8.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato10_8.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Transparent
        Me.shpStato10.SetIndex(Me._shpStato10_8, CType(8, Short))
        Me._shpStato10_8.Location = New System.Drawing.Point(50, 12)
        Me._shpStato10_8.Name = "_shpStato10_8"
        Me._shpStato10_8.Size = New System.Drawing.Size(10, 10)
        Me._shpStato9_8.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato9_8.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato9_8.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato9_8.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Transparent
        Me.shpStato9.SetIndex(Me._shpStato9_8, CType(8, Short))
        Me._shpStato9_8.Location = New System.Drawing.Point(40, 12)
        Me._shpStato9_8.Name = "_shpStato9_8"
        Me._shpStato9_8.Size = New System.Drawing.Size(10, 10)
        Me._shpStato8_8.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato8_8.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato8_8.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato8_8.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Transparent
        Me.shpStato8.SetIndex(Me._shpStato8_8, CType(8, Short))
        Me._shpStato8_8.Location = New System.Drawing.Point(30, 12)
        Me._shpStato8_8.Name = "_shpStato8_8"
        Me._shpStato8_8.Size = New System.Drawing.Size(10, 10)
        Me._shpStato7_8.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato7_8.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato7_8.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato7_8.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Transparent
        Me.shpStato7.SetIndex(Me._shpStato7_8, CType(8, Short))
        Me._shpStato7_8.Location = New System.Drawing.Point(20, 12)
        Me._shpStato7_8.Name = "_shpStato7_8"
        Me._shpStato7_8.Size = New System.Drawing.Size(10, 10)
        Me._shpStato6_8.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato6_8.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato6_8.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato6_8.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Transparent
        Me.shpStato6.SetIndex(Me._shpStato6_8, CType(8, Short))
        Me._shpStato6_8.Location = New System.Drawing.Point(10, 12)
        Me._shpStato6_8.Name = "_shpStato6_8"
        Me._shpStato6_8.Size = New System.Drawing.Size(10, 10)
        Me.ShapeContainer66.Location = New System.Drawing.Point(0, 13)
        Me.ShapeContainer66.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer66.Name = "ShapeContainer66"
        Me.ShapeContainer66.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me._shpStato6_9, Me._shpStato7_9, Me._shpStato8_9, Me._shpStato9_9, Me._shpStato10_9, Me._shpStato5_9, Me._shpStato4_9, Me._shpStato3_9, Me._shpStato2_9, Me._shpStato1_9})
        Me.ShapeContainer66.Size = New System.Drawing.Size(67, 27)
        Me.ShapeContainer66.TabIndex = 0
        Me.ShapeContainer66.TabStop = False
        Me._shpStato6_9.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato6_9.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato6_9.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato6_9.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Transparent
        Me.shpStato6.SetIndex(Me._shpStato6_9, CType(9, Short))
        Me._shpStato6_9.Location = New System.Drawing.Point(10, 12)
        Me._shpStato6_9.Name = "_shpStato6_9"
        Me._shpStato6_9.Size = New System.Drawing.Size(10, 10)
        Me._shpStato7_9.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato7_9.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato7_9.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato7_9.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Transparent
        Me.shpStato7.SetIndex(Me._shpStato7_9, CType(9, Short))
        Me._shpStato7_9.Location = New System.Drawing.Point(20, 12)
        Me._shpStato7_9.Name = "_shpStato7_9"
        Me._shpStato7_9.Size = New System.Drawing.Size(10, 10)
        Me._shpStato8_9.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato8_9.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato8_9.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato8_9.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Transparent
        Me.shpStato8.SetIndex(Me._shpStato8_9, CType(9, Short))
        Me._shpStato8_9.Location = New System.Drawing.Point(30, 12)
        Me._shpStato8_9.Name = "_shpStato8_9"
        Me._shpStato8_9.Size = New System.Drawing.Size(10, 10)
        Me._shpStato9_9.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato9_9.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato9_9.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato9_9.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Transparent
        Me.shpStato9.SetIndex(Me._shpStato9_9, CType(9, Short))
        Me._shpStato9_9.Location = New System.Drawing.Point(40, 12)
        Me._shpStato9_9.Name = "_shpStato9_9"
        Me._shpStato9_9.Size = New System.Drawing.Size(10, 10)
        Me._shpStato10_9.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato10_9.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato10_9.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato10_9.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Transparent
        Me.shpStato10.SetIndex(Me._shpStato10_9, CType(9, Short))
        Me._shpStato10_9.Location = New System.Drawing.Point(50, 12)
        Me._shpStato10_9.Name = "_shpStato10_9"
        Me._shpStato10_9.Size = New System.Drawing.Size(10, 10)
        Me._shpStato5_9.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato5_9.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato5_9.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato5_9.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Transparent
        Me.shpStato5.SetIndex(Me._shpStato5_9, CType(9, Short))
        Me._shpStato5_9.Location = New System.Drawing.Point(50, 2)
        Me._shpStato5_9.Name = "_shpStato5_9"
        Me._shpStato5_9.Size = New System.Drawing.Size(10, 10)
        Me._shpStato4_9.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato4_9.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato4_9.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato4_9.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Transparent
        Me.shpStato4.SetIndex(Me._shpStato4_9, CType(9, Short))
        Me._shpStato4_9.Location = New System.Drawing.Point(40, 2)
        Me._shpStato4_9.Name = "_shpStato4_9"
        Me._shpStato4_9.Size = New System.Drawing.Size(10, 10)
        Me._shpStato3_9.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato3_9.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato3_9.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato3_9.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Transparent
        Me.shpStato3.SetIndex(Me._shpStato3_9, CType(9, Short))
        Me._shpStato3_9.Location = New System.Drawing.Point(30, 2)
        Me._shpStato3_9.Name = "_shpStato3_9"
        Me._shpStato3_9.Size = New System.Drawing.Size(10, 10)
        Me._shpStato2_9.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato2_9.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato2_9.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato2_9.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Transparent
        Me.shpStato2.SetIndex(Me._shpStato2_9, CType(9, Short))
        Me._shpStato2_9.Location = New System.Drawing.Point(20, 2)
        Me._shpStato2_9.Name = "_shpStato2_9"
        Me._shpStato2_9.Size = New System.Drawing.Size(10, 10)
        Me._shpStato1_9.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato1_9.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato1_9.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato1_9.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Transparent
        Me.shpStato1.SetIndex(Me._shpStato1_9, CType(9, Short))
        Me._shpStato1_9.Location = New System.Drawing.Point(10, 2)
        Me._shpStato1_9.Name = "_shpStato1_9"
        Me._shpStato1_9.Size = New System.Drawing.Size(10, 10)
        Me.ShapeContainer65.Location = New System.Drawing.Point(0, 13)
        Me.ShapeContainer65.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer65.Name = "ShapeContainer65"
        Me.ShapeContainer65.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me._shpStato6_10, Me._shpStato7_10, Me._shpStato8_10, Me._shpStato9_10, Me._shpStato10_10, Me._shpStato5_10, Me._shpStato4_10, Me._shpStato3_10, Me._shpStato2_10, Me._shpStato1_10})
        Me.ShapeContainer65.Size = New System.Drawing.Size(67, 27)
        Me.ShapeContainer65.TabIndex = 0
        Me.ShapeContainer65.TabStop = False
        Me._shpStato6_10.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato6_10.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato6_10.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato6_10.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Transparent
        Me.shpStato6.SetIndex(Me._shpStato6_10, CType(10, Short))
        Me._shpStato6_10.Location = New System.Drawing.Point(10, 12)
        Me._shpStato6_10.Name = "_shpStato6_10"
        Me._shpStato6_10.Size = New System.Drawing.Size(10, 10)
        Me._shpStato7_10.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato7_10.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato7_10.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato7_10.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Transparent
        Me.shpStato7.SetIndex(Me._shpStato7_10, CType(10, Short))
        Me._shpStato7_10.Location = New System.Drawing.Point(20, 12)
        Me._shpStato7_10.Name = "_shpStato7_10"
        Me._shpStato7_10.Size = New System.Drawing.Size(10, 10)
        Me._shpStato8_10.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato8_10.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato8_10.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato8_10.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Transparent
        Me.shpStato8.SetIndex(Me._shpStato8_10, CType(10, Short))
        Me._shpStato8_10.Location = New System.Drawing.Point(30, 12)
        Me._shpStato8_10.Name = "_shpStato8_10"
        Me._shpStato8_10.Size = New System.Drawing.Size(10, 10)
        Me._shpStato9_10.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato9_10.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato9_10.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato9_10.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Transparent
        Me.shpStato9.SetIndex(Me._shpStato9_10, CType(10, Short))
        Me._shpStato9_10.Location = New System.Drawing.Point(40, 12)
        Me._shpStato9_10.Name = "_shpStato9_10"
        Me._shpStato9_10.Size = New System.Drawing.Size(10, 10)
        Me._shpStato10_10.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato10_10.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato10_10.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato10_10.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Transparent
        Me.shpStato10.SetIndex(Me._shpStato10_10, CType(10, Short))
        Me._shpStato10_10.Location = New System.Drawing.Point(50, 12)
        Me._shpStato10_10.Name = "_shpStato10_10"
        Me._shpStato10_10.Size = New System.Drawing.Size(10, 10)
        Me._shpStato5_10.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato5_10.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato5_10.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato5_10.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Transparent
        Me.shpStato5.SetIndex(Me._shpStato5_10, CType(10, Short))
        Me._shpStato5_10.Location = New System.Drawing.Point(50, 2)
        Me._shpStato5_10.Name = "_shpStato5_10"
        Me._shpStato5_10.Size = New System.Drawing.Size(10, 10)
        Me._shpStato4_10.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato4_10.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato4_10.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato4_10.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Transparent
        Me.shpStato4.SetIndex(Me._shpStato4_10, CType(10, Short))
        Me._shpStato4_10.Location = New System.Drawing.Point(40, 2)
        Me._shpStato4_10.Name = "_shpStato4_10"
        Me._shpStato4_10.Size = New System.Drawing.Size(10, 10)
        Me._shpStato3_10.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato3_10.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato3_10.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato3_10.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Transparent
        Me.shpStato3.SetIndex(Me._shpStato3_10, CType(10, Short))
        Me._shpStato3_10.Location = New System.Drawing.Point(30, 2)
        Me._shpStato3_10.Name = "_shpStato3_10"
        Me._shpStato3_10.Size = New System.Drawing.Size(10, 10)
        Me._shpStato2_10.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato2_10.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato2_10.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato2_10.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Transparent
        Me.shpStato2.SetIndex(Me._shpStato2_10, CType(10, Short))
        Me._shpStato2_10.Location = New System.Drawing.Point(20, 2)
        Me._shpStato2_10.Name = "_shpStato2_10"
        Me._shpStato2_10.Size = New System.Drawing.Size(10, 10)
        Me._shpStato1_10.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato1_10.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato1_10.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato1_10.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Transparent
        Me.shpStato1.SetIndex(Me._shpStato1_10, CType(10, Short))
        Me._shpStato1_10.Location = New System.Drawing.Point(10, 2)
        Me._shpStato1_10.Name = "_shpStato1_10"
        Me._shpStato1_10.Size = New System.Drawing.Size(10, 10)
        Me.ShapeContainer64.Location = New System.Drawing.Point(0, 13)
        Me.ShapeContainer64.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer64.Name = "ShapeContainer64"
        Me.ShapeContainer64.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me._shpStato6_11, Me._shpStato7_11, Me._shpStato8_11, Me._shpStato9_11, Me._shpStato10_11, Me._shpStato5_11, Me._shpStato4_11, Me._shpStato3_11, Me._shpStato2_11, Me._shpStato1_11})
        Me.ShapeContainer64.Size = New System.Drawing.Size(67, 27)
        Me.ShapeContainer64.TabIndex = 0
        Me.ShapeContainer64.TabStop = False
        Me._shpStato6_11.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato6_11.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato6_11.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato6_11.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Transparent
        Me.shpStato6.SetIndex(Me._shpStato6_11, CType(11, Short))
        Me._shpStato6_11.Location = New System.Drawing.Point(10, 12)
        Me._shpStato6_11.Name = "_shpStato6_11"
        Me._shpStato6_11.Size = New System.Drawing.Size(10, 10)
        Me._shpStato7_11.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato7_11.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato7_11.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato7_11.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Transparent
        Me.shpStato7.SetIndex(Me._shpStato7_11, CType(11, Short))
        Me._shpStato7_11.Location = New System.Drawing.Point(20, 12)
        Me._shpStato7_11.Name = "_shpStato7_11"
        Me._shpStato7_11.Size = New System.Drawing.Size(10, 10)
        Me._shpStato8_11.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato8_11.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato8_11.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato8_11.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Transparent
        Me.shpStato8.SetIndex(Me._shpStato8_11, CType(11, Short))
        Me._shpStato8_11.Location = New System.Drawing.Point(30, 12)
        Me._shpStato8_11.Name = "_shpStato8_11"
        Me._shpStato8_11.Size = New System.Drawing.Size(10, 10)
        Me._shpStato9_11.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato9_11.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato9_11.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato9_11.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Transparent
        Me.shpStato9.SetIndex(Me._shpStato9_11, CType(11, Short))
        Me._shpStato9_11.Location = New System.Drawing.Point(40, 12)
        Me._shpStato9_11.Name = "_shpStato9_11"
        Me._shpStato9_11.Size = New System.Drawing.Size(10, 10)
        Me._shpStato10_11.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato10_11.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato10_11.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato10_11.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Transparent
        Me.shpStato10.SetIndex(Me._shpStato10_11, CType(11, Short))
        Me._shpStato10_11.Location = New System.Drawing.Point(50, 12)
        Me._shpStato10_11.Name = "_shpStato10_11"
        Me._shpStato10_11.Size = New System.Drawing.Size(10, 10)
        Me._shpStato5_11.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato5_11.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato5_11.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato5_11.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Transparent
        Me.shpStato5.SetIndex(Me._shpStato5_11, CType(11, Short))
        Me._shpStato5_11.Location = New System.Drawing.Point(50, 2)
        Me._shpStato5_11.Name = "_shpStato5_11"
        Me._shpStato5_11.Size = New System.Drawing.Size(10, 10)
        Me._shpStato4_11.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato4_11.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato4_11.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato4_11.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Transparent
        Me.shpStato4.SetIndex(Me._shpStato4_11, CType(11, Short))
        Me._shpStato4_11.Location = New System.Drawing.Point(40, 2)
        Me._shpStato4_11.Name = "_shpStato4_11"
        Me._shpStato4_11.Size = New System.Drawing.Size(10, 10)
        Me._shpStato3_11.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato3_11.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato3_11.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato3_11.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Transparent
        Me.shpStato3.SetIndex(Me._shpStato3_11, CType(11, Short))
        Me._shpStato3_11.Location = New System.Drawing.Point(30, 2)
        Me._shpStato3_11.Name = "_shpStato3_11"
        Me._shpStato3_11.Size = New System.Drawing.Size(10, 10)
        Me._shpStato2_11.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato2_11.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato2_11.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato2_11.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Transparent
        Me.shpStato2.SetIndex(Me._shpStato2_11, CType(11, Short))
        Me._shpStato2_11.Location = New System.Drawing.Point(20, 2)
        Me._shpStato2_11.Name = "_shpStato2_11"
        Me._shpStato2_11.Size = New System.Drawing.Size(10, 10)
        Me._shpStato1_11.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato1_11.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato1_11.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato1_11.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Transparent
        Me.shpStato1.SetIndex(Me._shpStato1_11, CType(11, Short))
        Me._shpStato1_11.Location = New System.Drawing.Point(10, 2)
        Me._shpStato1_11.Name = "_shpStato1_11"
        Me._shpStato1_11.Size = New System.Drawing.Size(10, 10)
        Me.ShapeContainer63.Location = New System.Drawing.Point(0, 13)
        Me.ShapeContainer63.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer63.Name = "ShapeContainer63"
        Me.ShapeContainer63.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me._shpStato6_12, Me._shpStato7_12, Me._shpStato8_12, Me._shpStato9_12, Me._shpStato10_12, Me._shpStato5_12, Me._shpStato4_12, Me._shpStato3_12, Me._shpStato2_12, Me._shpStato1_12})
        Me.ShapeContainer63.Size = New System.Drawing.Size(67, 27)
        Me.ShapeContainer63.TabIndex = 0
        Me.ShapeContainer63.TabStop = False
        Me._shpStato6_12.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato6_12.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato6_12.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato6_12.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Transparent
        Me.shpStato6.SetIndex(Me._shpStato6_12, CType(12, Short))
        Me._shpStato6_12.Location = New System.Drawing.Point(10, 12)
        Me._shpStato6_12.Name = "_shpStato6_12"
        Me._shpStato6_12.Size = New System.Drawing.Size(10, 10)
        Me._shpStato7_12.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato7_12.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato7_12.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato7_12.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Transparent
        Me.shpStato7.SetIndex(Me._shpStato7_12, CType(12, Short))
        Me._shpStato7_12.Location = New System.Drawing.Point(20, 12)
        Me._shpStato7_12.Name = "_shpStato7_12"
        Me._shpStato7_12.Size = New System.Drawing.Size(10, 10)
        Me._shpStato8_12.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato8_12.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato8_12.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato8_12.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Transparent
        Me.shpStato8.SetIndex(Me._shpStato8_12, CType(12, Short))
        Me._shpStato8_12.Location = New System.Drawing.Point(30, 12)
        Me._shpStato8_12.Name = "_shpStato8_12"
        Me._shpStato8_12.Size = New System.Drawing.Size(10, 10)
        Me._shpStato9_12.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato9_12.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato9_12.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato9_12.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Transparent
        Me.shpStato9.SetIndex(Me._shpStato9_12, CType(12, Short))
    End Sub

End Class
