Partial Friend Class frmMonitor
    Inherits System.Windows.Forms.Form
#Region "Codice generato da Progettazione Windows Form "

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart11()
        _shpStato4_46.FillStyle = -1
        Me.shpStato4.SetIndex(Me._shpStato4_46, CType(46, Short))
        Me._shpStato4_46.Location = New System.Drawing.Point(40, 2)
        Me._shpStato4_46.Name = "_shpStato4_46"
        Me._shpStato4_46.Size = New System.Drawing.Size(10, 10)
        Me._shpStato3_46.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato3_46.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato3_46.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato3_46.FillStyle = -1
        Me.shpStato3.SetIndex(Me._shpStato3_46, CType(46, Short))
        Me._shpStato3_46.Location = New System.Drawing.Point(30, 2)
        Me._shpStato3_46.Name = "_shpStato3_46"
        Me._shpStato3_46.Size = New System.Drawing.Size(10, 10)
        Me._shpStato2_46.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato2_46.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato2_46.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato2_46.FillStyle = -1
        Me.shpStato2.SetIndex(Me._shpStato2_46, CType(46, Short))
        Me._shpStato2_46.Location = New System.Drawing.Point(20, 2)
        Me._shpStato2_46.Name = "_shpStato2_46"
        Me._shpStato2_46.Size = New System.Drawing.Size(10, 10)
        Me._shpStato1_46.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato1_46.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato1_46.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato1_46.FillStyle = -1
        Me.shpStato1.SetIndex(Me._shpStato1_46, CType(46, Short))
        Me._shpStato1_46.Location = New System.Drawing.Point(10, 2)
        Me._shpStato1_46.Name = "_shpStato1_46"
        Me._shpStato1_46.Size = New System.Drawing.Size(10, 10)
        Me.ShapeContainer28.Location = New System.Drawing.Point(0, 13)
        Me.ShapeContainer28.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer28.Name = "ShapeContainer28"
        Me.ShapeContainer28.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me._shpStato1_47, Me._shpStato2_47, Me._shpStato3_47, Me._shpStato4_47, Me._shpStato5_47, Me._shpStato10_47, Me._shpStato9_47, Me._shpStato8_47, Me._shpStato7_47, Me._shpStato6_47})
        Me.ShapeContainer28.Size = New System.Drawing.Size(67, 27)
        Me.ShapeContainer28.TabIndex = 0
        Me.ShapeContainer28.TabStop = False
        Me._shpStato1_47.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato1_47.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato1_47.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato1_47.FillStyle = -1
        Me.shpStato1.SetIndex(Me._shpStato1_47, CType(47, Short))
        Me._shpStato1_47.Location = New System.Drawing.Point(10, 2)
        Me._shpStato1_47.Name = "_shpStato1_47"
        Me._shpStato1_47.Size = New System.Drawing.Size(10, 10)
        Me._shpStato2_47.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato2_47.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato2_47.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato2_47.FillStyle = -1
        Me.shpStato2.SetIndex(Me._shpStato2_47, CType(47, Short))
        Me._shpStato2_47.Location = New System.Drawing.Point(20, 2)
        Me._shpStato2_47.Name = "_shpStato2_47"
        Me._shpStato2_47.Size = New System.Drawing.Size(10, 10)
        Me._shpStato3_47.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato3_47.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato3_47.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato3_47.FillStyle = -1
        Me.shpStato3.SetIndex(Me._shpStato3_47, CType(47, Short))
        Me._shpStato3_47.Location = New System.Drawing.Point(30, 2)
        Me._shpStato3_47.Name = "_shpStato3_47"
        Me._shpStato3_47.Size = New System.Drawing.Size(10, 10)
        Me._shpStato4_47.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato4_47.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato4_47.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato4_47.FillStyle = -1
        Me.shpStato4.SetIndex(Me._shpStato4_47, CType(47, Short))
        Me._shpStato4_47.Location = New System.Drawing.Point(40, 2)
        Me._shpStato4_47.Name = "_shpStato4_47"
        Me._shpStato4_47.Size = New System.Drawing.Size(10, 10)
        Me._shpStato5_47.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato5_47.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato5_47.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato5_47.FillStyle = -1
        Me.shpStato5.SetIndex(Me._shpStato5_47, CType(47, Short))
        Me._shpStato5_47.Location = New System.Drawing.Point(50, 2)
        Me._shpStato5_47.Name = "_shpStato5_47"
        Me._shpStato5_47.Size = New System.Drawing.Size(10, 10)
        Me._shpStato10_47.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato10_47.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato10_47.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato10_47.FillStyle = -1
        Me.shpStato10.SetIndex(Me._shpStato10_47, CType(47, Short))
        Me._shpStato10_47.Location = New System.Drawing.Point(50, 12)
        Me._shpStato10_47.Name = "_shpStato10_47"
        Me._shpStato10_47.Size = New System.Drawing.Size(10, 10)
        Me._shpStato9_47.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato9_47.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato9_47.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato9_47.FillStyle = -1
        Me.shpStato9.SetIndex(Me._shpStato9_47, CType(47, Short))
        Me._shpStato9_47.Location = New System.Drawing.Point(40, 12)
        Me._shpStato9_47.Name = "_shpStato9_47"
        Me._shpStato9_47.Size = New System.Drawing.Size(10, 10)
        Me._shpStato8_47.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato8_47.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato8_47.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato8_47.FillStyle = -1
        Me.shpStato8.SetIndex(Me._shpStato8_47, CType(47, Short))
        Me._shpStato8_47.Location = New System.Drawing.Point(30, 12)
        Me._shpStato8_47.Name = "_shpStato8_47"
        Me._shpStato8_47.Size = New System.Drawing.Size(10, 10)
        Me._shpStato7_47.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato7_47.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato7_47.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato7_47.FillStyle = -1
        Me.shpStato7.SetIndex(Me._shpStato7_47, CType(47, Short))
        Me._shpStato7_47.Location = New System.Drawing.Point(20, 12)
        Me._shpStato7_47.Name = "_shpStato7_47"
        Me._shpStato7_47.Size = New System.Drawing.Size(10, 10)
        Me._shpStato6_47.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato6_47.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato6_47.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato6_47.FillStyle = -1
        Me.shpStato6.SetIndex(Me._shpStato6_47, CType(47, Short))
        Me._shpStato6_47.Location = New System.Drawing.Point(10, 12)
        Me._shpStato6_47.Name = "_shpStato6_47"
        Me._shpStato6_47.Size = New System.Drawing.Size(10, 10)
        Me.ShapeContainer27.Location = New System.Drawing.Point(0, 13)
        Me.ShapeContainer27.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer27.Name = "ShapeContainer27"
        Me.ShapeContainer27.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me._shpStato6_48, Me._shpStato7_48, Me._shpStato8_48, Me._shpStato9_48, Me._shpStato10_48, Me._shpStato5_48, Me._shpStato4_48, Me._shpStato3_48, Me._shpStato2_48, Me._shpStato1_48})
        Me.ShapeContainer27.Size = New System.Drawing.Size(67, 27)
        Me.ShapeContainer27.TabIndex = 0
        Me.ShapeContainer27.TabStop = False
        Me._shpStato6_48.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato6_48.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato6_48.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato6_48.FillStyle = -1
        Me.shpStato6.SetIndex(Me._shpStato6_48, CType(48, Short))
        Me._shpStato6_48.Location = New System.Drawing.Point(10, 12)
        Me._shpStato6_48.Name = "_shpStato6_48"
        Me._shpStato6_48.Size = New System.Drawing.Size(10, 10)
        Me._shpStato7_48.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato7_48.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato7_48.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato7_48.FillStyle = -1
        Me.shpStato7.SetIndex(Me._shpStato7_48, CType(48, Short))
        Me._shpStato7_48.Location = New System.Drawing.Point(20, 12)
        Me._shpStato7_48.Name = "_shpStato7_48"
        Me._shpStato7_48.Size = New System.Drawing.Size(10, 10)
        Me._shpStato8_48.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato8_48.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato8_48.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato8_48.FillStyle = -1
        Me.shpStato8.SetIndex(Me._shpStato8_48, CType(48, Short))
        Me._shpStato8_48.Location = New System.Drawing.Point(30, 12)
        Me._shpStato8_48.Name = "_shpStato8_48"
        Me._shpStato8_48.Size = New System.Drawing.Size(10, 10)
        Me._shpStato9_48.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato9_48.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato9_48.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato9_48.FillStyle = -1
        Me.shpStato9.SetIndex(Me._shpStato9_48, CType(48, Short))
        Me._shpStato9_48.Location = New System.Drawing.Point(40, 12)
        Me._shpStato9_48.Name = "_shpStato9_48"
        Me._shpStato9_48.Size = New System.Drawing.Size(10, 10)
        Me._shpStato10_48.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato10_48.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato10_48.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato10_48.FillStyle = -1
        Me.shpStato10.SetIndex(Me._shpStato10_48, CType(48, Short))
        Me._shpStato10_48.Location = New System.Drawing.Point(50, 12)
        Me._shpStato10_48.Name = "_shpStato10_48"
        Me._shpStato10_48.Size = New System.Drawing.Size(10, 10)
        Me._shpStato5_48.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato5_48.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato5_48.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato5_48.FillStyle = -1
        Me.shpStato5.SetIndex(Me._shpStato5_48, CType(48, Short))
        Me._shpStato5_48.Location = New System.Drawing.Point(50, 2)
        Me._shpStato5_48.Name = "_shpStato5_48"
        Me._shpStato5_48.Size = New System.Drawing.Size(10, 10)
        Me._shpStato4_48.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato4_48.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato4_48.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato4_48.FillStyle = -1
        Me.shpStato4.SetIndex(Me._shpStato4_48, CType(48, Short))
        Me._shpStato4_48.Location = New System.Drawing.Point(40, 2)
        Me._shpStato4_48.Name = "_shpStato4_48"
        Me._shpStato4_48.Size = New System.Drawing.Size(10, 10)
        Me._shpStato3_48.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato3_48.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato3_48.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato3_48.FillStyle = -1
        Me.shpStato3.SetIndex(Me._shpStato3_48, CType(48, Short))
        Me._shpStato3_48.Location = New System.Drawing.Point(30, 2)
        Me._shpStato3_48.Name = "_shpStato3_48"
        Me._shpStato3_48.Size = New System.Drawing.Size(10, 10)
        Me._shpStato2_48.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato2_48.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato2_48.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato2_48.FillStyle = -1
        Me.shpStato2.SetIndex(Me._shpStato2_48, CType(48, Short))
        Me._shpStato2_48.Location = New System.Drawing.Point(20, 2)
        Me._shpStato2_48.Name = "_shpStato2_48"
        Me._shpStato2_48.Size = New System.Drawing.Size(10, 10)
        Me._shpStato1_48.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato1_48.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato1_48.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato1_48.FillStyle = -1
        Me.shpStato1.SetIndex(Me._shpStato1_48, CType(48, Short))
        Me._shpStato1_48.Location = New System.Drawing.Point(10, 2)
        Me._shpStato1_48.Name = "_shpStato1_48"
        Me._shpStato1_48.Size = New System.Drawing.Size(10, 10)
        Me.ShapeContainer26.Location = New System.Drawing.Point(0, 13)
        Me.ShapeContainer26.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer26.Name = "ShapeContainer26"
        Me.ShapeContainer26.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me._shpStato6_49, Me._shpStato7_49, Me._shpStato8_49, Me._shpStato9_49, Me._shpStato10_49, Me._shpStato5_49, Me._shpStato4_49, Me._shpStato3_49, Me._shpStato2_49, Me._shpStato1_49})
        Me.ShapeContainer26.Size = New System.Drawing.Size(67, 27)
        Me.ShapeContainer26.TabIndex = 0
        Me.ShapeContainer26.TabStop = False
        Me._shpStato6_49.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato6_49.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato6_49.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato6_49.FillStyle = -1
        Me.shpStato6.SetIndex(Me._shpStato6_49, CType(49, Short))
        Me._shpStato6_49.Location = New System.Drawing.Point(10, 12)
        Me._shpStato6_49.Name = "_shpStato6_49"
        Me._shpStato6_49.Size = New System.Drawing.Size(10, 10)
        Me._shpStato7_49.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato7_49.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato7_49.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato7_49.FillStyle = -1
        Me.shpStato7.SetIndex(Me._shpStato7_49, CType(49, Short))
        Me._shpStato7_49.Location = New System.Drawing.Point(20, 12)
        Me._shpStato7_49.Name = "_shpStato7_49"
        Me._shpStato7_49.Size = New System.Drawing.Size(10, 10)
        Me._shpStato8_49.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato8_49.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato8_49.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato8_49.FillStyle = -1
        Me.shpStato8.SetIndex(Me._shpStato8_49, CType(49, Short))
        Me._shpStato8_49.Location = New System.Drawing.Point(30, 12)
        Me._shpStato8_49.Name = "_shpStato8_49"
        Me._shpStato8_49.Size = New System.Drawing.Size(10, 10)
        Me._shpStato9_49.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato9_49.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato9_49.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato9_49.FillStyle = -1
        Me.shpStato9.SetIndex(Me._shpStato9_49, CType(49, Short))
        Me._shpStato9_49.Location = New System.Drawing.Point(40, 12)
        Me._shpStato9_49.Name = "_shpStato9_49"
        Me._shpStato9_49.Size = New System.Drawing.Size(10, 10)
        Me._shpStato10_49.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato10_49.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato10_49.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato10_49.FillStyle = -1
        Me.shpStato10.SetIndex(Me._shpStato10_49, CType(49, Short))
        Me._shpStato10_49.Location = New System.Drawing.Point(50, 12)
        Me._shpStato10_49.Name = "_shpStato10_49"
        Me._shpStato10_49.Size = New System.Drawing.Size(10, 10)
        Me._shpStato5_49.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato5_49.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato5_49.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato5_49.FillStyle = -1
        Me.shpStato5.SetIndex(Me._shpStato5_49, CType(49, Short))
        Me._shpStato5_49.Location = New System.Drawing.Point(50, 2)
        Me._shpStato5_49.Name = "_shpStato5_49"
        Me._shpStato5_49.Size = New System.Drawing.Size(10, 10)
        Me._shpStato4_49.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato4_49.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato4_49.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato4_49.FillStyle = -1
        Me.shpStato4.SetIndex(Me._shpStato4_49, CType(49, Short))
        Me._shpStato4_49.Location = New System.Drawing.Point(40, 2)
        Me._shpStato4_49.Name = "_shpStato4_49"
        Me._shpStato4_49.Size = New System.Drawing.Size(10, 10)
        Me._shpStato3_49.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato3_49.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato3_49.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato3_49.FillStyle = -1
        Me.shpStato3.SetIndex(Me._shpStato3_49, CType(49, Short))
        Me._shpStato3_49.Location = New System.Drawing.Point(30, 2)
        Me._shpStato3_49.Name = "_shpStato3_49"
        Me._shpStato3_49.Size = New System.Drawing.Size(10, 10)
        Me._shpStato2_49.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato2_49.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato2_49.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato2_49.FillStyle = -1
        Me.shpStato2.SetIndex(Me._shpStato2_49, CType(49, Short))
        Me._shpStato2_49.Location = New System.Drawing.Point(20, 2)
        Me._shpStato2_49.Name = "_shpStato2_49"
        Me._shpStato2_49.Size = New System.Drawing.Size(10, 10)
        Me._shpStato1_49.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato1_49.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato1_49.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato1_49.FillStyle = -1
        Me.shpStato1.SetIndex(Me._shpStato1_49, CType(49, Short))
        Me._shpStato1_49.Location = New System.Drawing.Point(10, 2)
        Me._shpStato1_49.Name = "_shpStato1_49"
        Me._shpStato1_49.Size = New System.Drawing.Size(10, 10)
        Me.ShapeContainer25.Location = New System.Drawing.Point(0, 13)
        Me.ShapeContainer25.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer25.Name = "ShapeContainer25"
        Me.ShapeContainer25.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me._shpStato6_50, Me._shpStato7_50, Me._shpStato8_50, Me._shpStato9_50, Me._shpStato10_50, Me._shpStato5_50, Me._shpStato4_50, Me._shpStato3_50, Me._shpStato2_50, Me._shpStato1_50})
        Me.ShapeContainer25.Size = New System.Drawing.Size(67, 27)
        Me.ShapeContainer25.TabIndex = 0
        Me.ShapeContainer25.TabStop = False
        Me._shpStato6_50.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato6_50.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato6_50.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato6_50.FillStyle = -1
        Me.shpStato6.SetIndex(Me._shpStato6_50, CType(50, Short))
        Me._shpStato6_50.Location = New System.Drawing.Point(10, 12)
        Me._shpStato6_50.Name = "_shpStato6_50"
        Me._shpStato6_50.Size = New System.Drawing.Size(10, 10)
        Me._shpStato7_50.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato7_50.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato7_50.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato7_50.FillStyle = -1
        Me.shpStato7.SetIndex(Me._shpStato7_50, CType(50, Short))
        Me._shpStato7_50.Location = New System.Drawing.Point(20, 12)
        Me._shpStato7_50.Name = "_shpStato7_50"
        Me._shpStato7_50.Size = New System.Drawing.Size(10, 10)
        Me._shpStato8_50.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato8_50.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato8_50.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato8_50.FillStyle = -1
        Me.shpStato8.SetIndex(Me._shpStato8_50, CType(50, Short))
        Me._shpStato8_50.Location = New System.Drawing.Point(30, 12)
        Me._shpStato8_50.Name = "_shpStato8_50"
        Me._shpStato8_50.Size = New System.Drawing.Size(10, 10)
        Me._shpStato9_50.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato9_50.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato9_50.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato9_50.FillStyle = -1
        Me.shpStato9.SetIndex(Me._shpStato9_50, CType(50, Short))
        Me._shpStato9_50.Location = New System.Drawing.Point(40, 12)
        Me._shpStato9_50.Name = "_shpStato9_50"
        Me._shpStato9_50.Size = New System.Drawing.Size(10, 10)
        Me._shpStato10_50.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato10_50.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato10_50.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato10_50.FillStyle = -1
        Me.shpStato10.SetIndex(Me._shpStato10_50, CType(50, Short))
        Me._shpStato10_50.Location = New System.Drawing.Point(50, 12)
        Me._shpStato10_50.Name = "_shpStato10_50"
        Me._shpStato10_50.Size = New System.Drawing.Size(10, 10)
        Me._shpStato5_50.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato5_50.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato5_50.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato5_50.FillStyle = -1
        Me.shpStato5.SetIndex(Me._shpStato5_50, CType(50, Short))
        Me._shpStato5_50.Location = New System.Drawing.Point(50, 2)
        Me._shpStato5_50.Name = "_shpStato5_50"
        Me._shpStato5_50.Size = New System.Drawing.Size(10, 10)
        Me._shpStato4_50.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato4_50.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato4_50.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato4_50.FillStyle = -1
        Me.shpStato4.SetIndex(Me._shpStato4_50, CType(50, Short))
        Me._shpStato4_50.Location = New System.Drawing.Point(40, 2)
        Me._shpStato4_50.Name = "_shpStato4_50"
        Me._shpStato4_50.Size = New System.Drawing.Size(10, 10)
        Me._shpStato3_50.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato3_50.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato3_50.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato3_50.FillStyle = -1
        Me.shpStato3.SetIndex(Me._shpStato3_50, CType(50, Short))
        Me._shpStato3_50.Location = New System.Drawing.Point(30, 2)
        Me._shpStato3_50.Name = "_shpStato3_50"
        Me._shpStato3_50.Size = New System.Drawing.Size(10, 10)
        Me._shpStato2_50.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato2_50.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato2_50.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato2_50.FillStyle = -1
        Me.shpStato2.SetIndex(Me._shpStato2_50, CType(50, Short))
        Me._shpStato2_50.Location = New System.Drawing.Point(20, 2)
        Me._shpStato2_50.Name = "_shpStato2_50"
        Me._shpStato2_50.Size = New System.Drawing.Size(10, 10)
        Me._shpStato1_50.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato1_50.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato1_50.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato1_50.FillStyle = -1
        Me.shpStato1.SetIndex(Me._shpStato1_50, CType(50, Short))
        Me._shpStato1_50.Location = New System.Drawing.Point(10, 2)
        Me._shpStato1_50.Name = "_shpStato1_50"
        Me._shpStato1_50.Size = New System.Drawing.Size(10, 10)
        Me.ShapeContainer24.Location = New System.Drawing.Point(0, 13)
        Me.ShapeContainer24.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer24.Name = "ShapeContainer24"
        Me.ShapeContainer24.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me._shpStato6_51, Me._shpStato7_51, Me._shpStato8_51, Me._shpStato9_51, Me._shpStato10_51, Me._shpStato5_51, Me._shpStato4_51, Me._shpStato3_51, Me._shpStato2_51, Me._shpStato1_51})
        Me.ShapeContainer24.Size = New System.Drawing.Size(67, 27)
        Me.ShapeContainer24.TabIndex = 0
        Me.ShapeContainer24.TabStop = False
        Me._shpStato6_51.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato6_51.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato6_51.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato6_51.FillStyle = -1
        Me.shpStato6.SetIndex(Me._shpStato6_51, CType(51, Short))
        Me._shpStato6_51.Location = New System.Drawing.Point(10, 12)
        Me._shpStato6_51.Name = "_shpStato6_51"
        Me._shpStato6_51.Size = New System.Drawing.Size(10, 10)
        Me._shpStato7_51.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato7_51.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato7_51.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato7_51.FillStyle = -1
        Me.shpStato7.SetIndex(Me._shpStato7_51, CType(51, Short))
        Me._shpStato7_51.Location = New System.Drawing.Point(20, 12)
        Me._shpStato7_51.Name = "_shpStato7_51"
        Me._shpStato7_51.Size = New System.Drawing.Size(10, 10)
        Me._shpStato8_51.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato8_51.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato8_51.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato8_51.FillStyle = -1
        Me.shpStato8.SetIndex(Me._shpStato8_51, CType(51, Short))
        Me._shpStato8_51.Location = New System.Drawing.Point(30, 12)
        Me._shpStato8_51.Name = "_shpStato8_51"
        Me._shpStato8_51.Size = New System.Drawing.Size(10, 10)
        Me._shpStato9_51.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato9_51.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato9_51.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato9_51.FillStyle = -1
        Me.shpStato9.SetIndex(Me._shpStato9_51, CType(51, Short))
        Me._shpStato9_51.Location = New System.Drawing.Point(40, 12)
        Me._shpStato9_51.Name = "_shpStato9_51"
        Me._shpStato9_51.Size = New System.Drawing.Size(10, 10)
        Me._shpStato10_51.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato10_51.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato10_51.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato10_51.FillStyle = -1
        Me.shpStato10.SetIndex(Me._shpStato10_51, CType(51, Short))
        Me._shpStato10_51.Location = New System.Drawing.Point(50, 12)
        Me._shpStato10_51.Name = "_shpStato10_51"
        Me._shpStato10_51.Size = New System.Drawing.Size(10, 10)
        Me._shpStato5_51.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato5_51.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato5_51.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato5_51.FillStyle = -1
        Me.shpStato5.SetIndex(Me._shpStato5_51, CType(51, Short))
        Me._shpStato5_51.Location = New System.Drawing.Point(50, 2)
        Me._shpStato5_51.Name = "_shpStato5_51"
        Me._shpStato5_51.Size = New System.Drawing.Size(10, 10)
        Me._shpStato4_51.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato4_51.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato4_51.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato4_51.FillStyle = -1
        Me.shpStato4.SetIndex(Me._shpStato4_51, CType(51, Short))
        Me._shpStato4_51.Location = New System.Drawing.Point(40, 2)
        Me._shpStato4_51.Name = "_shpStato4_51"
        Me._shpStato4_51.Size = New System.Drawing.Size(10, 10)
        Me._shpStato3_51.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato3_51.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato3_51.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato3_51.FillStyle = -1
        Me.shpStato3.SetIndex(Me._shpStato3_51, CType(51, Short))
        Me._shpStato3_51.Location = New System.Drawing.Point(30, 2)
        Me._shpStato3_51.Name = "_shpStato3_51"
        Me._shpStato3_51.Size = New System.Drawing.Size(10, 10)
        Me._shpStato2_51.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato2_51.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato2_51.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato2_51.FillStyle = -1
        Me.shpStato2.SetIndex(Me._shpStato2_51, CType(51, Short))
        Me._shpStato2_51.Location = New System.Drawing.Point(20, 2)
        Me._shpStato2_51.Name = "_shpStato2_51"
        Me._shpStato2_51.Size = New System.Drawing.Size(10, 10)
        Me._shpStato1_51.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato1_51.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato1_51.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato1_51.FillStyle = -1
        Me.shpStato1.SetIndex(Me._shpStato1_51, CType(51, Short))
        Me._shpStato1_51.Location = New System.Drawing.Point(10, 2)
        Me._shpStato1_51.Name = "_shpStato1_51"
        Me._shpStato1_51.Size = New System.Drawing.Size(10, 10)
        Me.ShapeContainer23.Location = New System.Drawing.Point(0, 13)
        Me.ShapeContainer23.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer23.Name = "ShapeContainer23"
        Me.ShapeContainer23.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me._shpStato6_52, Me._shpStato7_52, Me._shpStato8_52, Me._shpStato9_52, Me._shpStato10_52, Me._shpStato5_52, Me._shpStato4_52, Me._shpStato3_52, Me._shpStato2_52, Me._shpStato1_52})
        Me.ShapeContainer23.Size = New System.Drawing.Size(67, 27)
        Me.ShapeContainer23.TabIndex = 0
        Me.ShapeContainer23.TabStop = False
        Me._shpStato6_52.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato6_52.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato6_52.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato6_52.FillStyle = -1
        Me.shpStato6.SetIndex(Me._shpStato6_52, CType(52, Short))
        Me._shpStato6_52.Location = New System.Drawing.Point(10, 12)
        Me._shpStato6_52.Name = "_shpStato6_52"
        Me._shpStato6_52.Size = New System.Drawing.Size(10, 10)
        Me._shpStato7_52.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato7_52.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato7_52.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato7_52.FillStyle = -1
        Me.shpStato7.SetIndex(Me._shpStato7_52, CType(52, Short))
        Me._shpStato7_52.Location = New System.Drawing.Point(20, 12)
        Me._shpStato7_52.Name = "_shpStato7_52"
        Me._shpStato7_52.Size = New System.Drawing.Size(10, 10)
        Me._shpStato8_52.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato8_52.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato8_52.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato8_52.FillStyle = -1
        Me.shpStato8.SetIndex(Me._shpStato8_52, CType(52, Short))
        Me._shpStato8_52.Location = New System.Drawing.Point(30, 12)
        Me._shpStato8_52.Name = "_shpStato8_52"
        Me._shpStato8_52.Size = New System.Drawing.Size(10, 10)
        Me._shpStato9_52.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato9_52.BorderColor = System.Drawing.SystemColors.WindowText
    End Sub
#End Region

End Class
