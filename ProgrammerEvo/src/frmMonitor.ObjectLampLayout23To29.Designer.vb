Partial Class frmMonitor
    Inherits System.Windows.Forms.Form
#Region "Codice generato da Progettazione Windows Form "

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart7()
        '
        '_shpStato2_23
        '
        Me._shpStato2_23.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato2_23.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato2_23.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato2.SetIndex(Me._shpStato2_23, CType(23, Short))
        Me._shpStato2_23.Location = New System.Drawing.Point(20, 2)
        Me._shpStato2_23.Name = "_shpStato2_23"
        Me._shpStato2_23.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato1_23
        '
        Me._shpStato1_23.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato1_23.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato1_23.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato1_23.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato1.SetIndex(Me._shpStato1_23, CType(23, Short))
        Me._shpStato1_23.Location = New System.Drawing.Point(10, 2)
        Me._shpStato1_23.Name = "_shpStato1_23"
        Me._shpStato1_23.Size = New System.Drawing.Size(10, 10)
        '
        'ShapeContainer51
        '
        Me.ShapeContainer51.Location = New System.Drawing.Point(0, 13)
        Me.ShapeContainer51.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer51.Name = "ShapeContainer51"
        Me.ShapeContainer51.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me._shpStato6_24, Me._shpStato7_24, Me._shpStato8_24, Me._shpStato9_24, Me._shpStato10_24, Me._shpStato5_24, Me._shpStato4_24, Me._shpStato3_24, Me._shpStato2_24, Me._shpStato1_24})
        Me.ShapeContainer51.Size = New System.Drawing.Size(67, 27)
        Me.ShapeContainer51.TabIndex = 0
        Me.ShapeContainer51.TabStop = False
        '
        '_shpStato6_24
        '
        Me._shpStato6_24.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato6_24.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato6_24.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato6_24.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato6.SetIndex(Me._shpStato6_24, CType(24, Short))
        Me._shpStato6_24.Location = New System.Drawing.Point(10, 12)
        Me._shpStato6_24.Name = "_shpStato6_24"
        Me._shpStato6_24.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato7_24
        '
        Me._shpStato7_24.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato7_24.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato7_24.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato7_24.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato7.SetIndex(Me._shpStato7_24, CType(24, Short))
        Me._shpStato7_24.Location = New System.Drawing.Point(20, 12)
        Me._shpStato7_24.Name = "_shpStato7_24"
        Me._shpStato7_24.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato8_24
        '
        Me._shpStato8_24.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato8_24.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato8_24.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato8_24.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato8.SetIndex(Me._shpStato8_24, CType(24, Short))
        Me._shpStato8_24.Location = New System.Drawing.Point(30, 12)
        Me._shpStato8_24.Name = "_shpStato8_24"
        Me._shpStato8_24.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato9_24
        '
        Me._shpStato9_24.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato9_24.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato9_24.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato9_24.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato9.SetIndex(Me._shpStato9_24, CType(24, Short))
        Me._shpStato9_24.Location = New System.Drawing.Point(40, 12)
        Me._shpStato9_24.Name = "_shpStato9_24"
        Me._shpStato9_24.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato10_24
        '
        Me._shpStato10_24.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato10_24.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato10_24.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato10_24.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato10.SetIndex(Me._shpStato10_24, CType(24, Short))
        Me._shpStato10_24.Location = New System.Drawing.Point(50, 12)
        Me._shpStato10_24.Name = "_shpStato10_24"
        Me._shpStato10_24.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato5_24
        '
        Me._shpStato5_24.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato5_24.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato5_24.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato5_24.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato5.SetIndex(Me._shpStato5_24, CType(24, Short))
        Me._shpStato5_24.Location = New System.Drawing.Point(50, 2)
        Me._shpStato5_24.Name = "_shpStato5_24"
        Me._shpStato5_24.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato4_24
        '
        Me._shpStato4_24.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato4_24.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato4_24.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato4_24.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato4.SetIndex(Me._shpStato4_24, CType(24, Short))
        Me._shpStato4_24.Location = New System.Drawing.Point(40, 2)
        Me._shpStato4_24.Name = "_shpStato4_24"
        Me._shpStato4_24.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato3_24
        '
        Me._shpStato3_24.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato3_24.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato3_24.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato3_24.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato3.SetIndex(Me._shpStato3_24, CType(24, Short))
        Me._shpStato3_24.Location = New System.Drawing.Point(30, 2)
        Me._shpStato3_24.Name = "_shpStato3_24"
        Me._shpStato3_24.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato2_24
        '
        Me._shpStato2_24.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato2_24.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato2_24.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato2_24.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato2.SetIndex(Me._shpStato2_24, CType(24, Short))
        Me._shpStato2_24.Location = New System.Drawing.Point(20, 2)
        Me._shpStato2_24.Name = "_shpStato2_24"
        Me._shpStato2_24.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato1_24
        '
        Me._shpStato1_24.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato1_24.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato1_24.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato1_24.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato1.SetIndex(Me._shpStato1_24, CType(24, Short))
        Me._shpStato1_24.Location = New System.Drawing.Point(10, 2)
        Me._shpStato1_24.Name = "_shpStato1_24"
        Me._shpStato1_24.Size = New System.Drawing.Size(10, 10)
        '
        'ShapeContainer50
        '
        Me.ShapeContainer50.Location = New System.Drawing.Point(0, 13)
        Me.ShapeContainer50.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer50.Name = "ShapeContainer50"
        Me.ShapeContainer50.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me._shpStato1_25, Me._shpStato2_25, Me._shpStato3_25, Me._shpStato4_25, Me._shpStato5_25, Me._shpStato10_25, Me._shpStato9_25, Me._shpStato8_25, Me._shpStato7_25, Me._shpStato6_25})
        Me.ShapeContainer50.Size = New System.Drawing.Size(67, 27)
        Me.ShapeContainer50.TabIndex = 0
        Me.ShapeContainer50.TabStop = False
        '
        '_shpStato1_25
        '
        Me._shpStato1_25.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato1_25.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato1_25.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato1_25.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato1.SetIndex(Me._shpStato1_25, CType(25, Short))
        Me._shpStato1_25.Location = New System.Drawing.Point(10, 2)
        Me._shpStato1_25.Name = "_shpStato1_25"
        Me._shpStato1_25.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato2_25
        '
        Me._shpStato2_25.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato2_25.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato2_25.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato2_25.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato2.SetIndex(Me._shpStato2_25, CType(25, Short))
        Me._shpStato2_25.Location = New System.Drawing.Point(20, 2)
        Me._shpStato2_25.Name = "_shpStato2_25"
        Me._shpStato2_25.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato3_25
        '
        Me._shpStato3_25.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato3_25.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato3_25.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato3_25.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato3.SetIndex(Me._shpStato3_25, CType(25, Short))
        Me._shpStato3_25.Location = New System.Drawing.Point(30, 2)
        Me._shpStato3_25.Name = "_shpStato3_25"
        Me._shpStato3_25.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato4_25
        '
        Me._shpStato4_25.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato4_25.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato4_25.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato4_25.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato4.SetIndex(Me._shpStato4_25, CType(25, Short))
        Me._shpStato4_25.Location = New System.Drawing.Point(40, 2)
        Me._shpStato4_25.Name = "_shpStato4_25"
        Me._shpStato4_25.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato5_25
        '
        Me._shpStato5_25.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato5_25.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato5_25.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato5_25.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato5.SetIndex(Me._shpStato5_25, CType(25, Short))
        Me._shpStato5_25.Location = New System.Drawing.Point(50, 2)
        Me._shpStato5_25.Name = "_shpStato5_25"
        Me._shpStato5_25.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato10_25
        '
        Me._shpStato10_25.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato10_25.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato10_25.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato10_25.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato10.SetIndex(Me._shpStato10_25, CType(25, Short))
        Me._shpStato10_25.Location = New System.Drawing.Point(50, 12)
        Me._shpStato10_25.Name = "_shpStato10_25"
        Me._shpStato10_25.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato9_25
        '
        Me._shpStato9_25.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato9_25.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato9_25.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato9_25.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato9.SetIndex(Me._shpStato9_25, CType(25, Short))
        Me._shpStato9_25.Location = New System.Drawing.Point(40, 12)
        Me._shpStato9_25.Name = "_shpStato9_25"
        Me._shpStato9_25.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato8_25
        '
        Me._shpStato8_25.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato8_25.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato8_25.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato8_25.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato8.SetIndex(Me._shpStato8_25, CType(25, Short))
        Me._shpStato8_25.Location = New System.Drawing.Point(30, 12)
        Me._shpStato8_25.Name = "_shpStato8_25"
        Me._shpStato8_25.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato7_25
        '
        Me._shpStato7_25.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato7_25.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato7_25.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato7_25.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato7.SetIndex(Me._shpStato7_25, CType(25, Short))
        Me._shpStato7_25.Location = New System.Drawing.Point(20, 12)
        Me._shpStato7_25.Name = "_shpStato7_25"
        Me._shpStato7_25.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato6_25
        '
        Me._shpStato6_25.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato6_25.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato6_25.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato6_25.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato6.SetIndex(Me._shpStato6_25, CType(25, Short))
        Me._shpStato6_25.Location = New System.Drawing.Point(10, 12)
        Me._shpStato6_25.Name = "_shpStato6_25"
        Me._shpStato6_25.Size = New System.Drawing.Size(10, 10)
        '
        'ShapeContainer49
        '
        Me.ShapeContainer49.Location = New System.Drawing.Point(0, 13)
        Me.ShapeContainer49.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer49.Name = "ShapeContainer49"
        Me.ShapeContainer49.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me._shpStato1_26, Me._shpStato2_26, Me._shpStato3_26, Me._shpStato4_26, Me._shpStato5_26, Me._shpStato10_26, Me._shpStato9_26, Me._shpStato8_26, Me._shpStato7_26, Me._shpStato6_26})
        Me.ShapeContainer49.Size = New System.Drawing.Size(67, 27)
        Me.ShapeContainer49.TabIndex = 0
        Me.ShapeContainer49.TabStop = False
        '
        '_shpStato1_26
        '
        Me._shpStato1_26.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato1_26.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato1_26.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato1_26.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato1.SetIndex(Me._shpStato1_26, CType(26, Short))
        Me._shpStato1_26.Location = New System.Drawing.Point(10, 2)
        Me._shpStato1_26.Name = "_shpStato1_26"
        Me._shpStato1_26.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato2_26
        '
        Me._shpStato2_26.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato2_26.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato2_26.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato2_26.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato2.SetIndex(Me._shpStato2_26, CType(26, Short))
        Me._shpStato2_26.Location = New System.Drawing.Point(20, 2)
        Me._shpStato2_26.Name = "_shpStato2_26"
        Me._shpStato2_26.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato3_26
        '
        Me._shpStato3_26.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato3_26.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato3_26.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato3_26.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato3.SetIndex(Me._shpStato3_26, CType(26, Short))
        Me._shpStato3_26.Location = New System.Drawing.Point(30, 2)
        Me._shpStato3_26.Name = "_shpStato3_26"
        Me._shpStato3_26.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato4_26
        '
        Me._shpStato4_26.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato4_26.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato4_26.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato4_26.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato4.SetIndex(Me._shpStato4_26, CType(26, Short))
        Me._shpStato4_26.Location = New System.Drawing.Point(40, 2)
        Me._shpStato4_26.Name = "_shpStato4_26"
        Me._shpStato4_26.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato5_26
        '
        Me._shpStato5_26.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato5_26.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato5_26.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato5_26.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato5.SetIndex(Me._shpStato5_26, CType(26, Short))
        Me._shpStato5_26.Location = New System.Drawing.Point(50, 2)
        Me._shpStato5_26.Name = "_shpStato5_26"
        Me._shpStato5_26.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato10_26
        '
        Me._shpStato10_26.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato10_26.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato10_26.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato10_26.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato10.SetIndex(Me._shpStato10_26, CType(26, Short))
        Me._shpStato10_26.Location = New System.Drawing.Point(50, 12)
        Me._shpStato10_26.Name = "_shpStato10_26"
        Me._shpStato10_26.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato9_26
        '
        Me._shpStato9_26.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato9_26.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato9_26.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato9_26.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato9.SetIndex(Me._shpStato9_26, CType(26, Short))
        Me._shpStato9_26.Location = New System.Drawing.Point(40, 12)
        Me._shpStato9_26.Name = "_shpStato9_26"
        Me._shpStato9_26.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato8_26
        '
        Me._shpStato8_26.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato8_26.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato8_26.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato8_26.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato8.SetIndex(Me._shpStato8_26, CType(26, Short))
        Me._shpStato8_26.Location = New System.Drawing.Point(30, 12)
        Me._shpStato8_26.Name = "_shpStato8_26"
        Me._shpStato8_26.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato7_26
        '
        Me._shpStato7_26.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato7_26.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato7_26.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato7_26.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato7.SetIndex(Me._shpStato7_26, CType(26, Short))
        Me._shpStato7_26.Location = New System.Drawing.Point(20, 12)
        Me._shpStato7_26.Name = "_shpStato7_26"
        Me._shpStato7_26.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato6_26
        '
        Me._shpStato6_26.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato6_26.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato6_26.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato6_26.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato6.SetIndex(Me._shpStato6_26, CType(26, Short))
        Me._shpStato6_26.Location = New System.Drawing.Point(10, 12)
        Me._shpStato6_26.Name = "_shpStato6_26"
        Me._shpStato6_26.Size = New System.Drawing.Size(10, 10)
        '
        'ShapeContainer48
        '
        Me.ShapeContainer48.Location = New System.Drawing.Point(0, 13)
        Me.ShapeContainer48.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer48.Name = "ShapeContainer48"
        Me.ShapeContainer48.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me._shpStato1_27, Me._shpStato2_27, Me._shpStato3_27, Me._shpStato4_27, Me._shpStato5_27, Me._shpStato10_27, Me._shpStato9_27, Me._shpStato8_27, Me._shpStato7_27, Me._shpStato6_27})
        Me.ShapeContainer48.Size = New System.Drawing.Size(67, 27)
        Me.ShapeContainer48.TabIndex = 0
        Me.ShapeContainer48.TabStop = False
        '
        '_shpStato1_27
        '
        Me._shpStato1_27.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato1_27.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato1_27.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato1_27.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato1.SetIndex(Me._shpStato1_27, CType(27, Short))
        Me._shpStato1_27.Location = New System.Drawing.Point(10, 2)
        Me._shpStato1_27.Name = "_shpStato1_27"
        Me._shpStato1_27.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato2_27
        '
        Me._shpStato2_27.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato2_27.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato2_27.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato2_27.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato2.SetIndex(Me._shpStato2_27, CType(27, Short))
        Me._shpStato2_27.Location = New System.Drawing.Point(20, 2)
        Me._shpStato2_27.Name = "_shpStato2_27"
        Me._shpStato2_27.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato3_27
        '
        Me._shpStato3_27.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato3_27.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato3_27.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato3_27.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato3.SetIndex(Me._shpStato3_27, CType(27, Short))
        Me._shpStato3_27.Location = New System.Drawing.Point(30, 2)
        Me._shpStato3_27.Name = "_shpStato3_27"
        Me._shpStato3_27.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato4_27
        '
        Me._shpStato4_27.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato4_27.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato4_27.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato4_27.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato4.SetIndex(Me._shpStato4_27, CType(27, Short))
        Me._shpStato4_27.Location = New System.Drawing.Point(40, 2)
        Me._shpStato4_27.Name = "_shpStato4_27"
        Me._shpStato4_27.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato5_27
        '
        Me._shpStato5_27.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato5_27.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato5_27.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato5_27.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato5.SetIndex(Me._shpStato5_27, CType(27, Short))
        Me._shpStato5_27.Location = New System.Drawing.Point(50, 2)
        Me._shpStato5_27.Name = "_shpStato5_27"
        Me._shpStato5_27.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato10_27
        '
        Me._shpStato10_27.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato10_27.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato10_27.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato10_27.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato10.SetIndex(Me._shpStato10_27, CType(27, Short))
        Me._shpStato10_27.Location = New System.Drawing.Point(50, 12)
        Me._shpStato10_27.Name = "_shpStato10_27"
        Me._shpStato10_27.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato9_27
        '
        Me._shpStato9_27.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato9_27.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato9_27.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato9_27.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato9.SetIndex(Me._shpStato9_27, CType(27, Short))
        Me._shpStato9_27.Location = New System.Drawing.Point(40, 12)
        Me._shpStato9_27.Name = "_shpStato9_27"
        Me._shpStato9_27.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato8_27
        '
        Me._shpStato8_27.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato8_27.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato8_27.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato8_27.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato8.SetIndex(Me._shpStato8_27, CType(27, Short))
        Me._shpStato8_27.Location = New System.Drawing.Point(30, 12)
        Me._shpStato8_27.Name = "_shpStato8_27"
        Me._shpStato8_27.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato7_27
        '
        Me._shpStato7_27.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato7_27.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato7_27.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato7_27.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato7.SetIndex(Me._shpStato7_27, CType(27, Short))
        Me._shpStato7_27.Location = New System.Drawing.Point(20, 12)
        Me._shpStato7_27.Name = "_shpStato7_27"
        Me._shpStato7_27.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato6_27
        '
        Me._shpStato6_27.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato6_27.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato6_27.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato6_27.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato6.SetIndex(Me._shpStato6_27, CType(27, Short))
        Me._shpStato6_27.Location = New System.Drawing.Point(10, 12)
        Me._shpStato6_27.Name = "_shpStato6_27"
        Me._shpStato6_27.Size = New System.Drawing.Size(10, 10)
        '
        'ShapeContainer47
        '
        Me.ShapeContainer47.Location = New System.Drawing.Point(0, 13)
        Me.ShapeContainer47.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer47.Name = "ShapeContainer47"
        Me.ShapeContainer47.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me._shpStato1_28, Me._shpStato2_28, Me._shpStato3_28, Me._shpStato4_28, Me._shpStato5_28, Me._shpStato10_28, Me._shpStato9_28, Me._shpStato8_28, Me._shpStato7_28, Me._shpStato6_28})
        Me.ShapeContainer47.Size = New System.Drawing.Size(67, 27)
        Me.ShapeContainer47.TabIndex = 0
        Me.ShapeContainer47.TabStop = False
        '
        '_shpStato1_28
        '
        Me._shpStato1_28.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato1_28.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato1_28.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato1_28.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato1.SetIndex(Me._shpStato1_28, CType(28, Short))
        Me._shpStato1_28.Location = New System.Drawing.Point(10, 2)
        Me._shpStato1_28.Name = "_shpStato1_28"
        Me._shpStato1_28.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato2_28
        '
        Me._shpStato2_28.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato2_28.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato2_28.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato2_28.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato2.SetIndex(Me._shpStato2_28, CType(28, Short))
        Me._shpStato2_28.Location = New System.Drawing.Point(20, 2)
        Me._shpStato2_28.Name = "_shpStato2_28"
        Me._shpStato2_28.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato3_28
        '
        Me._shpStato3_28.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato3_28.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato3_28.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato3_28.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato3.SetIndex(Me._shpStato3_28, CType(28, Short))
        Me._shpStato3_28.Location = New System.Drawing.Point(30, 2)
        Me._shpStato3_28.Name = "_shpStato3_28"
        Me._shpStato3_28.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato4_28
        '
        Me._shpStato4_28.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato4_28.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato4_28.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato4_28.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato4.SetIndex(Me._shpStato4_28, CType(28, Short))
        Me._shpStato4_28.Location = New System.Drawing.Point(40, 2)
        Me._shpStato4_28.Name = "_shpStato4_28"
        Me._shpStato4_28.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato5_28
        '
        Me._shpStato5_28.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato5_28.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato5_28.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato5_28.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato5.SetIndex(Me._shpStato5_28, CType(28, Short))
        Me._shpStato5_28.Location = New System.Drawing.Point(50, 2)
        Me._shpStato5_28.Name = "_shpStato5_28"
        Me._shpStato5_28.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato10_28
        '
        Me._shpStato10_28.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato10_28.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato10_28.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato10_28.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato10.SetIndex(Me._shpStato10_28, CType(28, Short))
        Me._shpStato10_28.Location = New System.Drawing.Point(50, 12)
        Me._shpStato10_28.Name = "_shpStato10_28"
        Me._shpStato10_28.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato9_28
        '
        Me._shpStato9_28.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato9_28.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato9_28.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato9_28.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato9.SetIndex(Me._shpStato9_28, CType(28, Short))
        Me._shpStato9_28.Location = New System.Drawing.Point(40, 12)
        Me._shpStato9_28.Name = "_shpStato9_28"
        Me._shpStato9_28.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato8_28
        '
        Me._shpStato8_28.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato8_28.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato8_28.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato8_28.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato8.SetIndex(Me._shpStato8_28, CType(28, Short))
        Me._shpStato8_28.Location = New System.Drawing.Point(30, 12)
        Me._shpStato8_28.Name = "_shpStato8_28"
        Me._shpStato8_28.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato7_28
        '
        Me._shpStato7_28.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato7_28.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato7_28.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato7_28.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato7.SetIndex(Me._shpStato7_28, CType(28, Short))
        Me._shpStato7_28.Location = New System.Drawing.Point(20, 12)
        Me._shpStato7_28.Name = "_shpStato7_28"
        Me._shpStato7_28.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato6_28
        '
        Me._shpStato6_28.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato6_28.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato6_28.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato6_28.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato6.SetIndex(Me._shpStato6_28, CType(28, Short))
        Me._shpStato6_28.Location = New System.Drawing.Point(10, 12)
        Me._shpStato6_28.Name = "_shpStato6_28"
        Me._shpStato6_28.Size = New System.Drawing.Size(10, 10)
        '
        'ShapeContainer46
        '
        Me.ShapeContainer46.Location = New System.Drawing.Point(0, 13)
        Me.ShapeContainer46.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer46.Name = "ShapeContainer46"
        Me.ShapeContainer46.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me._shpStato1_29, Me._shpStato2_29, Me._shpStato3_29, Me._shpStato4_29, Me._shpStato5_29, Me._shpStato10_29, Me._shpStato9_29, Me._shpStato8_29, Me._shpStato7_29, Me._shpStato6_29})
        Me.ShapeContainer46.Size = New System.Drawing.Size(67, 27)
        Me.ShapeContainer46.TabIndex = 0
        Me.ShapeContainer46.TabStop = False
        '
        '_shpStato1_29
        '
        Me._shpStato1_29.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato1_29.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato1_29.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato1_29.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato1.SetIndex(Me._shpStato1_29, CType(29, Short))
        Me._shpStato1_29.Location = New System.Drawing.Point(10, 2)
        Me._shpStato1_29.Name = "_shpStato1_29"
        Me._shpStato1_29.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato2_29
        '
        Me._shpStato2_29.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato2_29.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato2_29.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato2_29.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato2.SetIndex(Me._shpStato2_29, CType(29, Short))
        Me._shpStato2_29.Location = New System.Drawing.Point(20, 2)
        Me._shpStato2_29.Name = "_shpStato2_29"
        Me._shpStato2_29.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato3_29
        '
        Me._shpStato3_29.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato3_29.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato3_29.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato3_29.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato3.SetIndex(Me._shpStato3_29, CType(29, Short))
        Me._shpStato3_29.Location = New System.Drawing.Point(30, 2)
        Me._shpStato3_29.Name = "_shpStato3_29"
        Me._shpStato3_29.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato4_29
        '
        Me._shpStato4_29.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato4_29.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato4_29.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato4_29.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato4.SetIndex(Me._shpStato4_29, CType(29, Short))
        Me._shpStato4_29.Location = New System.Drawing.Point(40, 2)
        Me._shpStato4_29.Name = "_shpStato4_29"
        Me._shpStato4_29.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato5_29
        '
        Me._shpStato5_29.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato5_29.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato5_29.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato5_29.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato5.SetIndex(Me._shpStato5_29, CType(29, Short))
        Me._shpStato5_29.Location = New System.Drawing.Point(50, 2)
        Me._shpStato5_29.Name = "_shpStato5_29"
        Me._shpStato5_29.Size = New System.Drawing.Size(10, 10)
    End Sub

#End Region

End Class
