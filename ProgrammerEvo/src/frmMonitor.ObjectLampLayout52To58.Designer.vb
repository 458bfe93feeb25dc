Partial Class frmMonitor
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart12()
        _shpStato9_52.FillColor = System.Drawing.SystemColors.Control
        _shpStato9_52.FillStyle = CType(-1, Microsoft.VisualBasic.PowerPacks.FillStyle)
        Me.shpStato9.SetIndex(Me._shpStato9_52, CType(52, Short))
        _shpStato9_52.Location = New System.Drawing.Point(40, 12)
        _shpStato9_52.Name = "_shpStato9_52"
        _shpStato9_52.Size = New System.Drawing.Size(10, 10)
        _shpStato10_52.BackColor = System.Drawing.SystemColors.Window
        _shpStato10_52.BorderColor = System.Drawing.SystemColors.WindowText
        _shpStato10_52.FillColor = System.Drawing.SystemColors.Control
        _shpStato10_52.FillStyle = CType(-1, Microsoft.VisualBasic.PowerPacks.FillStyle)
        Me.shpStato10.SetIndex(Me._shpStato10_52, CType(52, Short))
        _shpStato10_52.Location = New System.Drawing.Point(50, 12)
        _shpStato10_52.Name = "_shpStato10_52"
        _shpStato10_52.Size = New System.Drawing.Size(10, 10)
        _shpStato5_52.BackColor = System.Drawing.SystemColors.Window
        _shpStato5_52.BorderColor = System.Drawing.SystemColors.WindowText
        _shpStato5_52.FillColor = System.Drawing.SystemColors.Control
        _shpStato5_52.FillStyle = CType(-1, Microsoft.VisualBasic.PowerPacks.FillStyle)
        Me.shpStato5.SetIndex(Me._shpStato5_52, CType(52, Short))
        _shpStato5_52.Location = New System.Drawing.Point(50, 2)
        _shpStato5_52.Name = "_shpStato5_52"
        _shpStato5_52.Size = New System.Drawing.Size(10, 10)
        _shpStato4_52.BackColor = System.Drawing.SystemColors.Window
        _shpStato4_52.BorderColor = System.Drawing.SystemColors.WindowText
        _shpStato4_52.FillColor = System.Drawing.SystemColors.Control
        _shpStato4_52.FillStyle = CType(-1, Microsoft.VisualBasic.PowerPacks.FillStyle)
        Me.shpStato4.SetIndex(Me._shpStato4_52, CType(52, Short))
        _shpStato4_52.Location = New System.Drawing.Point(40, 2)
        _shpStato4_52.Name = "_shpStato4_52"
        _shpStato4_52.Size = New System.Drawing.Size(10, 10)
        _shpStato3_52.BackColor = System.Drawing.SystemColors.Window
        _shpStato3_52.BorderColor = System.Drawing.SystemColors.WindowText
        _shpStato3_52.FillColor = System.Drawing.SystemColors.Control
        _shpStato3_52.FillStyle = CType(-1, Microsoft.VisualBasic.PowerPacks.FillStyle)
        Me.shpStato3.SetIndex(Me._shpStato3_52, CType(52, Short))
        _shpStato3_52.Location = New System.Drawing.Point(30, 2)
        _shpStato3_52.Name = "_shpStato3_52"
        _shpStato3_52.Size = New System.Drawing.Size(10, 10)
        _shpStato2_52.BackColor = System.Drawing.SystemColors.Window
        _shpStato2_52.BorderColor = System.Drawing.SystemColors.WindowText
        _shpStato2_52.FillColor = System.Drawing.SystemColors.Control
        _shpStato2_52.FillStyle = CType(-1, Microsoft.VisualBasic.PowerPacks.FillStyle)
        Me.shpStato2.SetIndex(Me._shpStato2_52, CType(52, Short))
        _shpStato2_52.Location = New System.Drawing.Point(20, 2)
        _shpStato2_52.Name = "_shpStato2_52"
        _shpStato2_52.Size = New System.Drawing.Size(10, 10)
        _shpStato1_52.BackColor = System.Drawing.SystemColors.Window
        _shpStato1_52.BorderColor = System.Drawing.SystemColors.WindowText
        _shpStato1_52.FillColor = System.Drawing.SystemColors.Control
        _shpStato1_52.FillStyle = CType(-1, Microsoft.VisualBasic.PowerPacks.FillStyle)
        Me.shpStato1.SetIndex(Me._shpStato1_52, CType(52, Short))
        _shpStato1_52.Location = New System.Drawing.Point(10, 2)
        _shpStato1_52.Name = "_shpStato1_52"
        _shpStato1_52.Size = New System.Drawing.Size(10, 10)
        Me.ShapeContainer22.Location = New System.Drawing.Point(0, 13)
        Me.ShapeContainer22.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer22.Name = "ShapeContainer22"
        Me.ShapeContainer22.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me._shpStato6_53, Me._shpStato7_53, Me._shpStato8_53, Me._shpStato9_53, Me._shpStato10_53, Me._shpStato5_53, Me._shpStato4_53, Me._shpStato3_53, Me._shpStato2_53, Me._shpStato1_53})
        Me.ShapeContainer22.Size = New System.Drawing.Size(67, 27)
        Me.ShapeContainer22.TabIndex = 0
        Me.ShapeContainer22.TabStop = False
        _shpStato6_53.BackColor = System.Drawing.SystemColors.Window
        _shpStato6_53.BorderColor = System.Drawing.SystemColors.WindowText
        _shpStato6_53.FillColor = System.Drawing.SystemColors.Control
        _shpStato6_53.FillStyle = CType(-1, Microsoft.VisualBasic.PowerPacks.FillStyle)
        Me.shpStato6.SetIndex(Me._shpStato6_53, CType(53, Short))
        _shpStato6_53.Location = New System.Drawing.Point(10, 12)
        _shpStato6_53.Name = "_shpStato6_53"
        _shpStato6_53.Size = New System.Drawing.Size(10, 10)
        _shpStato7_53.BackColor = System.Drawing.SystemColors.Window
        _shpStato7_53.BorderColor = System.Drawing.SystemColors.WindowText
        _shpStato7_53.FillColor = System.Drawing.SystemColors.Control
        _shpStato7_53.FillStyle = CType(-1, Microsoft.VisualBasic.PowerPacks.FillStyle)
        Me.shpStato7.SetIndex(Me._shpStato7_53, CType(53, Short))
        _shpStato7_53.Location = New System.Drawing.Point(20, 12)
        _shpStato7_53.Name = "_shpStato7_53"
        _shpStato7_53.Size = New System.Drawing.Size(10, 10)
        _shpStato8_53.BackColor = System.Drawing.SystemColors.Window
        _shpStato8_53.BorderColor = System.Drawing.SystemColors.WindowText
        _shpStato8_53.FillColor = System.Drawing.SystemColors.Control
        _shpStato8_53.FillStyle = CType(-1, Microsoft.VisualBasic.PowerPacks.FillStyle)
        Me.shpStato8.SetIndex(Me._shpStato8_53, CType(53, Short))
        _shpStato8_53.Location = New System.Drawing.Point(30, 12)
        _shpStato8_53.Name = "_shpStato8_53"
        _shpStato8_53.Size = New System.Drawing.Size(10, 10)
        _shpStato9_53.BackColor = System.Drawing.SystemColors.Window
        _shpStato9_53.BorderColor = System.Drawing.SystemColors.WindowText
        _shpStato9_53.FillColor = System.Drawing.SystemColors.Control
        _shpStato9_53.FillStyle = CType(-1, Microsoft.VisualBasic.PowerPacks.FillStyle)
        Me.shpStato9.SetIndex(Me._shpStato9_53, CType(53, Short))
        _shpStato9_53.Location = New System.Drawing.Point(40, 12)
        _shpStato9_53.Name = "_shpStato9_53"
        _shpStato9_53.Size = New System.Drawing.Size(10, 10)
        _shpStato10_53.BackColor = System.Drawing.SystemColors.Window
        _shpStato10_53.BorderColor = System.Drawing.SystemColors.WindowText
        _shpStato10_53.FillColor = System.Drawing.SystemColors.Control
        _shpStato10_53.FillStyle = CType(-1, Microsoft.VisualBasic.PowerPacks.FillStyle)
        Me.shpStato10.SetIndex(Me._shpStato10_53, CType(53, Short))
        _shpStato10_53.Location = New System.Drawing.Point(50, 12)
        _shpStato10_53.Name = "_shpStato10_53"
        _shpStato10_53.Size = New System.Drawing.Size(10, 10)
        _shpStato5_53.BackColor = System.Drawing.SystemColors.Window
        _shpStato5_53.BorderColor = System.Drawing.SystemColors.WindowText
        _shpStato5_53.FillColor = System.Drawing.SystemColors.Control
        _shpStato5_53.FillStyle = CType(-1, Microsoft.VisualBasic.PowerPacks.FillStyle)
        Me.shpStato5.SetIndex(Me._shpStato5_53, CType(53, Short))
        _shpStato5_53.Location = New System.Drawing.Point(50, 2)
        _shpStato5_53.Name = "_shpStato5_53"
        _shpStato5_53.Size = New System.Drawing.Size(10, 10)
        _shpStato4_53.BackColor = System.Drawing.SystemColors.Window
        _shpStato4_53.BorderColor = System.Drawing.SystemColors.WindowText
        _shpStato4_53.FillColor = System.Drawing.SystemColors.Control
        _shpStato4_53.FillStyle = CType(-1, Microsoft.VisualBasic.PowerPacks.FillStyle)
        Me.shpStato4.SetIndex(Me._shpStato4_53, CType(53, Short))
        _shpStato4_53.Location = New System.Drawing.Point(40, 2)
        _shpStato4_53.Name = "_shpStato4_53"
        _shpStato4_53.Size = New System.Drawing.Size(10, 10)
        _shpStato3_53.BackColor = System.Drawing.SystemColors.Window
        _shpStato3_53.BorderColor = System.Drawing.SystemColors.WindowText
        _shpStato3_53.FillColor = System.Drawing.SystemColors.Control
        _shpStato3_53.FillStyle = CType(-1, Microsoft.VisualBasic.PowerPacks.FillStyle)
        Me.shpStato3.SetIndex(Me._shpStato3_53, CType(53, Short))
        _shpStato3_53.Location = New System.Drawing.Point(30, 2)
        _shpStato3_53.Name = "_shpStato3_53"
        _shpStato3_53.Size = New System.Drawing.Size(10, 10)
        _shpStato2_53.BackColor = System.Drawing.SystemColors.Window
        _shpStato2_53.BorderColor = System.Drawing.SystemColors.WindowText
        _shpStato2_53.FillColor = System.Drawing.SystemColors.Control
        _shpStato2_53.FillStyle = CType(-1, Microsoft.VisualBasic.PowerPacks.FillStyle)
        Me.shpStato2.SetIndex(Me._shpStato2_53, CType(53, Short))
        _shpStato2_53.Location = New System.Drawing.Point(20, 2)
        _shpStato2_53.Name = "_shpStato2_53"
        _shpStato2_53.Size = New System.Drawing.Size(10, 10)
        _shpStato1_53.BackColor = System.Drawing.SystemColors.Window
        _shpStato1_53.BorderColor = System.Drawing.SystemColors.WindowText
        _shpStato1_53.FillColor = System.Drawing.SystemColors.Control
        _shpStato1_53.FillStyle = CType(-1, Microsoft.VisualBasic.PowerPacks.FillStyle)
        Me.shpStato1.SetIndex(Me._shpStato1_53, CType(53, Short))
        _shpStato1_53.Location = New System.Drawing.Point(10, 2)
        _shpStato1_53.Name = "_shpStato1_53"
        _shpStato1_53.Size = New System.Drawing.Size(10, 10)
        Me.ShapeContainer21.Location = New System.Drawing.Point(0, 13)
        Me.ShapeContainer21.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer21.Name = "ShapeContainer21"
        Me.ShapeContainer21.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me._shpStato6_54, Me._shpStato7_54, Me._shpStato8_54, Me._shpStato9_54, Me._shpStato10_54, Me._shpStato5_54, Me._shpStato4_54, Me._shpStato3_54, Me._shpStato2_54, Me._shpStato1_54})
        Me.ShapeContainer21.Size = New System.Drawing.Size(67, 27)
        Me.ShapeContainer21.TabIndex = 0
        Me.ShapeContainer21.TabStop = False
        _shpStato6_54.BackColor = System.Drawing.SystemColors.Window
        _shpStato6_54.BorderColor = System.Drawing.SystemColors.WindowText
        _shpStato6_54.FillColor = System.Drawing.SystemColors.Control
        _shpStato6_54.FillStyle = CType(-1, Microsoft.VisualBasic.PowerPacks.FillStyle)
        Me.shpStato6.SetIndex(Me._shpStato6_54, CType(54, Short))
        _shpStato6_54.Location = New System.Drawing.Point(10, 12)
        _shpStato6_54.Name = "_shpStato6_54"
        _shpStato6_54.Size = New System.Drawing.Size(10, 10)
        _shpStato7_54.BackColor = System.Drawing.SystemColors.Window
        _shpStato7_54.BorderColor = System.Drawing.SystemColors.WindowText
        _shpStato7_54.FillColor = System.Drawing.SystemColors.Control
        _shpStato7_54.FillStyle = CType(-1, Microsoft.VisualBasic.PowerPacks.FillStyle)
        Me.shpStato7.SetIndex(Me._shpStato7_54, CType(54, Short))
        _shpStato7_54.Location = New System.Drawing.Point(20, 12)
        _shpStato7_54.Name = "_shpStato7_54"
        _shpStato7_54.Size = New System.Drawing.Size(10, 10)
        _shpStato8_54.BackColor = System.Drawing.SystemColors.Window
        _shpStato8_54.BorderColor = System.Drawing.SystemColors.WindowText
        _shpStato8_54.FillColor = System.Drawing.SystemColors.Control
        _shpStato8_54.FillStyle = CType(-1, Microsoft.VisualBasic.PowerPacks.FillStyle)
        Me.shpStato8.SetIndex(Me._shpStato8_54, CType(54, Short))
        _shpStato8_54.Location = New System.Drawing.Point(30, 12)
        _shpStato8_54.Name = "_shpStato8_54"
        _shpStato8_54.Size = New System.Drawing.Size(10, 10)
        _shpStato9_54.BackColor = System.Drawing.SystemColors.Window
        _shpStato9_54.BorderColor = System.Drawing.SystemColors.WindowText
        _shpStato9_54.FillColor = System.Drawing.SystemColors.Control
        _shpStato9_54.FillStyle = CType(-1, Microsoft.VisualBasic.PowerPacks.FillStyle)
        Me.shpStato9.SetIndex(Me._shpStato9_54, CType(54, Short))
        _shpStato9_54.Location = New System.Drawing.Point(40, 12)
        _shpStato9_54.Name = "_shpStato9_54"
        _shpStato9_54.Size = New System.Drawing.Size(10, 10)
        _shpStato10_54.BackColor = System.Drawing.SystemColors.Window
        _shpStato10_54.BorderColor = System.Drawing.SystemColors.WindowText
        _shpStato10_54.FillColor = System.Drawing.SystemColors.Control
        _shpStato10_54.FillStyle = CType(-1, Microsoft.VisualBasic.PowerPacks.FillStyle)
        Me.shpStato10.SetIndex(Me._shpStato10_54, CType(54, Short))
        _shpStato10_54.Location = New System.Drawing.Point(50, 12)
        _shpStato10_54.Name = "_shpStato10_54"
        _shpStato10_54.Size = New System.Drawing.Size(10, 10)
        _shpStato5_54.BackColor = System.Drawing.SystemColors.Window
        _shpStato5_54.BorderColor = System.Drawing.SystemColors.WindowText
        _shpStato5_54.FillColor = System.Drawing.SystemColors.Control
        _shpStato5_54.FillStyle = CType(-1, Microsoft.VisualBasic.PowerPacks.FillStyle)
        Me.shpStato5.SetIndex(Me._shpStato5_54, CType(54, Short))
        _shpStato5_54.Location = New System.Drawing.Point(50, 2)
        _shpStato5_54.Name = "_shpStato5_54"
        _shpStato5_54.Size = New System.Drawing.Size(10, 10)
        _shpStato4_54.BackColor = System.Drawing.SystemColors.Window
        _shpStato4_54.BorderColor = System.Drawing.SystemColors.WindowText
        _shpStato4_54.FillColor = System.Drawing.SystemColors.Control
        _shpStato4_54.FillStyle = CType(-1, Microsoft.VisualBasic.PowerPacks.FillStyle)
        Me.shpStato4.SetIndex(Me._shpStato4_54, CType(54, Short))
        _shpStato4_54.Location = New System.Drawing.Point(40, 2)
        _shpStato4_54.Name = "_shpStato4_54"
        _shpStato4_54.Size = New System.Drawing.Size(10, 10)
        _shpStato3_54.BackColor = System.Drawing.SystemColors.Window
        _shpStato3_54.BorderColor = System.Drawing.SystemColors.WindowText
        _shpStato3_54.FillColor = System.Drawing.SystemColors.Control
        _shpStato3_54.FillStyle = CType(-1, Microsoft.VisualBasic.PowerPacks.FillStyle)
        Me.shpStato3.SetIndex(Me._shpStato3_54, CType(54, Short))
        _shpStato3_54.Location = New System.Drawing.Point(30, 2)
        _shpStato3_54.Name = "_shpStato3_54"
        _shpStato3_54.Size = New System.Drawing.Size(10, 10)
        _shpStato2_54.BackColor = System.Drawing.SystemColors.Window
        _shpStato2_54.BorderColor = System.Drawing.SystemColors.WindowText
        _shpStato2_54.FillColor = System.Drawing.SystemColors.Control
        _shpStato2_54.FillStyle = CType(-1, Microsoft.VisualBasic.PowerPacks.FillStyle)
        Me.shpStato2.SetIndex(Me._shpStato2_54, CType(54, Short))
        _shpStato2_54.Location = New System.Drawing.Point(20, 2)
        _shpStato2_54.Name = "_shpStato2_54"
        _shpStato2_54.Size = New System.Drawing.Size(10, 10)
        _shpStato1_54.BackColor = System.Drawing.SystemColors.Window
        _shpStato1_54.BorderColor = System.Drawing.SystemColors.WindowText
        _shpStato1_54.FillColor = System.Drawing.SystemColors.Control
        _shpStato1_54.FillStyle = CType(-1, Microsoft.VisualBasic.PowerPacks.FillStyle)
        Me.shpStato1.SetIndex(Me._shpStato1_54, CType(54, Short))
        _shpStato1_54.Location = New System.Drawing.Point(10, 2)
        _shpStato1_54.Name = "_shpStato1_54"
        _shpStato1_54.Size = New System.Drawing.Size(10, 10)
        Me.ShapeContainer20.Location = New System.Drawing.Point(0, 13)
        Me.ShapeContainer20.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer20.Name = "ShapeContainer20"
        Me.ShapeContainer20.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me._shpStato1_55, Me._shpStato2_55, Me._shpStato3_55, Me._shpStato4_55, Me._shpStato5_55, Me._shpStato10_55, Me._shpStato9_55, Me._shpStato8_55, Me._shpStato7_55, Me._shpStato6_55})
        Me.ShapeContainer20.Size = New System.Drawing.Size(67, 27)
        Me.ShapeContainer20.TabIndex = 0
        Me.ShapeContainer20.TabStop = False
        _shpStato1_55.BackColor = System.Drawing.SystemColors.Window
        _shpStato1_55.BorderColor = System.Drawing.SystemColors.WindowText
        _shpStato1_55.FillColor = System.Drawing.SystemColors.Control
        _shpStato1_55.FillStyle = CType(-1, Microsoft.VisualBasic.PowerPacks.FillStyle)
        Me.shpStato1.SetIndex(Me._shpStato1_55, CType(55, Short))
        _shpStato1_55.Location = New System.Drawing.Point(10, 2)
        _shpStato1_55.Name = "_shpStato1_55"
        _shpStato1_55.Size = New System.Drawing.Size(10, 10)
        _shpStato2_55.BackColor = System.Drawing.SystemColors.Window
        _shpStato2_55.BorderColor = System.Drawing.SystemColors.WindowText
        _shpStato2_55.FillColor = System.Drawing.SystemColors.Control
        _shpStato2_55.FillStyle = CType(-1, Microsoft.VisualBasic.PowerPacks.FillStyle)
        Me.shpStato2.SetIndex(Me._shpStato2_55, CType(55, Short))
        _shpStato2_55.Location = New System.Drawing.Point(20, 2)
        _shpStato2_55.Name = "_shpStato2_55"
        _shpStato2_55.Size = New System.Drawing.Size(10, 10)
        _shpStato3_55.BackColor = System.Drawing.SystemColors.Window
        _shpStato3_55.BorderColor = System.Drawing.SystemColors.WindowText
        _shpStato3_55.FillColor = System.Drawing.SystemColors.Control
        _shpStato3_55.FillStyle = CType(-1, Microsoft.VisualBasic.PowerPacks.FillStyle)
        Me.shpStato3.SetIndex(Me._shpStato3_55, CType(55, Short))
        _shpStato3_55.Location = New System.Drawing.Point(30, 2)
        _shpStato3_55.Name = "_shpStato3_55"
        _shpStato3_55.Size = New System.Drawing.Size(10, 10)
        _shpStato4_55.BackColor = System.Drawing.SystemColors.Window
        _shpStato4_55.BorderColor = System.Drawing.SystemColors.WindowText
        _shpStato4_55.FillColor = System.Drawing.SystemColors.Control
        _shpStato4_55.FillStyle = CType(-1, Microsoft.VisualBasic.PowerPacks.FillStyle)
        Me.shpStato4.SetIndex(Me._shpStato4_55, CType(55, Short))
        _shpStato4_55.Location = New System.Drawing.Point(40, 2)
        _shpStato4_55.Name = "_shpStato4_55"
        _shpStato4_55.Size = New System.Drawing.Size(10, 10)
        _shpStato5_55.BackColor = System.Drawing.SystemColors.Window
        _shpStato5_55.BorderColor = System.Drawing.SystemColors.WindowText
        _shpStato5_55.FillColor = System.Drawing.SystemColors.Control
        _shpStato5_55.FillStyle = CType(-1, Microsoft.VisualBasic.PowerPacks.FillStyle)
        Me.shpStato5.SetIndex(Me._shpStato5_55, CType(55, Short))
        _shpStato5_55.Location = New System.Drawing.Point(50, 2)
        _shpStato5_55.Name = "_shpStato5_55"
        _shpStato5_55.Size = New System.Drawing.Size(10, 10)
        _shpStato10_55.BackColor = System.Drawing.SystemColors.Window
        _shpStato10_55.BorderColor = System.Drawing.SystemColors.WindowText
        _shpStato10_55.FillColor = System.Drawing.SystemColors.Control
        _shpStato10_55.FillStyle = CType(-1, Microsoft.VisualBasic.PowerPacks.FillStyle)
        Me.shpStato10.SetIndex(Me._shpStato10_55, CType(55, Short))
        _shpStato10_55.Location = New System.Drawing.Point(50, 12)
        _shpStato10_55.Name = "_shpStato10_55"
        _shpStato10_55.Size = New System.Drawing.Size(10, 10)
        _shpStato9_55.BackColor = System.Drawing.SystemColors.Window
        _shpStato9_55.BorderColor = System.Drawing.SystemColors.WindowText
        _shpStato9_55.FillColor = System.Drawing.SystemColors.Control
        _shpStato9_55.FillStyle = CType(-1, Microsoft.VisualBasic.PowerPacks.FillStyle)
        Me.shpStato9.SetIndex(Me._shpStato9_55, CType(55, Short))
        _shpStato9_55.Location = New System.Drawing.Point(40, 12)
        _shpStato9_55.Name = "_shpStato9_55"
        _shpStato9_55.Size = New System.Drawing.Size(10, 10)
        _shpStato8_55.BackColor = System.Drawing.SystemColors.Window
        _shpStato8_55.BorderColor = System.Drawing.SystemColors.WindowText
        _shpStato8_55.FillColor = System.Drawing.SystemColors.Control
        _shpStato8_55.FillStyle = CType(-1, Microsoft.VisualBasic.PowerPacks.FillStyle)
        Me.shpStato8.SetIndex(Me._shpStato8_55, CType(55, Short))
        _shpStato8_55.Location = New System.Drawing.Point(30, 12)
        _shpStato8_55.Name = "_shpStato8_55"
        _shpStato8_55.Size = New System.Drawing.Size(10, 10)
        _shpStato7_55.BackColor = System.Drawing.SystemColors.Window
        _shpStato7_55.BorderColor = System.Drawing.SystemColors.WindowText
        _shpStato7_55.FillColor = System.Drawing.SystemColors.Control
        _shpStato7_55.FillStyle = CType(-1, Microsoft.VisualBasic.PowerPacks.FillStyle)
        Me.shpStato7.SetIndex(Me._shpStato7_55, CType(55, Short))
        _shpStato7_55.Location = New System.Drawing.Point(20, 12)
        _shpStato7_55.Name = "_shpStato7_55"
        _shpStato7_55.Size = New System.Drawing.Size(10, 10)
        _shpStato6_55.BackColor = System.Drawing.SystemColors.Window
        _shpStato6_55.BorderColor = System.Drawing.SystemColors.WindowText
        _shpStato6_55.FillColor = System.Drawing.SystemColors.Control
        _shpStato6_55.FillStyle = CType(-1, Microsoft.VisualBasic.PowerPacks.FillStyle)
        Me.shpStato6.SetIndex(Me._shpStato6_55, CType(55, Short))
        _shpStato6_55.Location = New System.Drawing.Point(10, 12)
        _shpStato6_55.Name = "_shpStato6_55"
        _shpStato6_55.Size = New System.Drawing.Size(10, 10)
        Me.ShapeContainer19.Location = New System.Drawing.Point(0, 13)
        Me.ShapeContainer19.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer19.Name = "ShapeContainer19"
        Me.ShapeContainer19.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me._shpStato6_56, Me._shpStato7_56, Me._shpStato8_56, Me._shpStato9_56, Me._shpStato10_56, Me._shpStato5_56, Me._shpStato4_56, Me._shpStato3_56, Me._shpStato2_56, Me._shpStato1_56})
        Me.ShapeContainer19.Size = New System.Drawing.Size(67, 27)
        Me.ShapeContainer19.TabIndex = 0
        Me.ShapeContainer19.TabStop = False
        _shpStato6_56.BackColor = System.Drawing.SystemColors.Window
        _shpStato6_56.BorderColor = System.Drawing.SystemColors.WindowText
        _shpStato6_56.FillColor = System.Drawing.SystemColors.Control
        _shpStato6_56.FillStyle = CType(-1, Microsoft.VisualBasic.PowerPacks.FillStyle)
        Me.shpStato6.SetIndex(Me._shpStato6_56, CType(56, Short))
        _shpStato6_56.Location = New System.Drawing.Point(10, 12)
        _shpStato6_56.Name = "_shpStato6_56"
        _shpStato6_56.Size = New System.Drawing.Size(10, 10)
        _shpStato7_56.BackColor = System.Drawing.SystemColors.Window
        _shpStato7_56.BorderColor = System.Drawing.SystemColors.WindowText
        _shpStato7_56.FillColor = System.Drawing.SystemColors.Control
        _shpStato7_56.FillStyle = CType(-1, Microsoft.VisualBasic.PowerPacks.FillStyle)
        Me.shpStato7.SetIndex(Me._shpStato7_56, CType(56, Short))
        _shpStato7_56.Location = New System.Drawing.Point(20, 12)
        _shpStato7_56.Name = "_shpStato7_56"
        _shpStato7_56.Size = New System.Drawing.Size(10, 10)
        _shpStato8_56.BackColor = System.Drawing.SystemColors.Window
        _shpStato8_56.BorderColor = System.Drawing.SystemColors.WindowText
        _shpStato8_56.FillColor = System.Drawing.SystemColors.Control
        _shpStato8_56.FillStyle = CType(-1, Microsoft.VisualBasic.PowerPacks.FillStyle)
        Me.shpStato8.SetIndex(Me._shpStato8_56, CType(56, Short))
        _shpStato8_56.Location = New System.Drawing.Point(30, 12)
        _shpStato8_56.Name = "_shpStato8_56"
        _shpStato8_56.Size = New System.Drawing.Size(10, 10)
        _shpStato9_56.BackColor = System.Drawing.SystemColors.Window
        _shpStato9_56.BorderColor = System.Drawing.SystemColors.WindowText
        _shpStato9_56.FillColor = System.Drawing.SystemColors.Control
        _shpStato9_56.FillStyle = CType(-1, Microsoft.VisualBasic.PowerPacks.FillStyle)
        Me.shpStato9.SetIndex(Me._shpStato9_56, CType(56, Short))
        _shpStato9_56.Location = New System.Drawing.Point(40, 12)
        _shpStato9_56.Name = "_shpStato9_56"
        _shpStato9_56.Size = New System.Drawing.Size(10, 10)
        _shpStato10_56.BackColor = System.Drawing.SystemColors.Window
        _shpStato10_56.BorderColor = System.Drawing.SystemColors.WindowText
        _shpStato10_56.FillColor = System.Drawing.SystemColors.Control
        _shpStato10_56.FillStyle = CType(-1, Microsoft.VisualBasic.PowerPacks.FillStyle)
        Me.shpStato10.SetIndex(Me._shpStato10_56, CType(56, Short))
        _shpStato10_56.Location = New System.Drawing.Point(50, 12)
        _shpStato10_56.Name = "_shpStato10_56"
        _shpStato10_56.Size = New System.Drawing.Size(10, 10)
        _shpStato5_56.BackColor = System.Drawing.SystemColors.Window
        _shpStato5_56.BorderColor = System.Drawing.SystemColors.WindowText
        _shpStato5_56.FillColor = System.Drawing.SystemColors.Control
        _shpStato5_56.FillStyle = CType(-1, Microsoft.VisualBasic.PowerPacks.FillStyle)
        Me.shpStato5.SetIndex(Me._shpStato5_56, CType(56, Short))
        _shpStato5_56.Location = New System.Drawing.Point(50, 2)
        _shpStato5_56.Name = "_shpStato5_56"
        _shpStato5_56.Size = New System.Drawing.Size(10, 10)
        _shpStato4_56.BackColor = System.Drawing.SystemColors.Window
        _shpStato4_56.BorderColor = System.Drawing.SystemColors.WindowText
        _shpStato4_56.FillColor = System.Drawing.SystemColors.Control
        _shpStato4_56.FillStyle = CType(-1, Microsoft.VisualBasic.PowerPacks.FillStyle)
        Me.shpStato4.SetIndex(Me._shpStato4_56, CType(56, Short))
        _shpStato4_56.Location = New System.Drawing.Point(40, 2)
        _shpStato4_56.Name = "_shpStato4_56"
        _shpStato4_56.Size = New System.Drawing.Size(10, 10)
        _shpStato3_56.BackColor = System.Drawing.SystemColors.Window
        _shpStato3_56.BorderColor = System.Drawing.SystemColors.WindowText
        _shpStato3_56.FillColor = System.Drawing.SystemColors.Control
        _shpStato3_56.FillStyle = CType(-1, Microsoft.VisualBasic.PowerPacks.FillStyle)
        Me.shpStato3.SetIndex(Me._shpStato3_56, CType(56, Short))
        _shpStato3_56.Location = New System.Drawing.Point(30, 2)
        _shpStato3_56.Name = "_shpStato3_56"
        _shpStato3_56.Size = New System.Drawing.Size(10, 10)
        _shpStato2_56.BackColor = System.Drawing.SystemColors.Window
        _shpStato2_56.BorderColor = System.Drawing.SystemColors.WindowText
        _shpStato2_56.FillColor = System.Drawing.SystemColors.Control
        _shpStato2_56.FillStyle = CType(-1, Microsoft.VisualBasic.PowerPacks.FillStyle)
        Me.shpStato2.SetIndex(Me._shpStato2_56, CType(56, Short))
        _shpStato2_56.Location = New System.Drawing.Point(20, 2)
        _shpStato2_56.Name = "_shpStato2_56"
        _shpStato2_56.Size = New System.Drawing.Size(10, 10)
        _shpStato1_56.BackColor = System.Drawing.SystemColors.Window
        _shpStato1_56.BorderColor = System.Drawing.SystemColors.WindowText
        _shpStato1_56.FillColor = System.Drawing.SystemColors.Control
        _shpStato1_56.FillStyle = CType(-1, Microsoft.VisualBasic.PowerPacks.FillStyle)
        Me.shpStato1.SetIndex(Me._shpStato1_56, CType(56, Short))
        _shpStato1_56.Location = New System.Drawing.Point(10, 2)
        _shpStato1_56.Name = "_shpStato1_56"
        _shpStato1_56.Size = New System.Drawing.Size(10, 10)
        Me.ShapeContainer18.Location = New System.Drawing.Point(0, 13)
        Me.ShapeContainer18.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer18.Name = "ShapeContainer18"
        Me.ShapeContainer18.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me._shpStato6_57, Me._shpStato7_57, Me._shpStato8_57, Me._shpStato9_57, Me._shpStato10_57, Me._shpStato5_57, Me._shpStato4_57, Me._shpStato3_57, Me._shpStato2_57, Me._shpStato1_57})
        Me.ShapeContainer18.Size = New System.Drawing.Size(67, 27)
        Me.ShapeContainer18.TabIndex = 0
        Me.ShapeContainer18.TabStop = False
        _shpStato6_57.BackColor = System.Drawing.SystemColors.Window
        _shpStato6_57.BorderColor = System.Drawing.SystemColors.WindowText
        _shpStato6_57.FillColor = System.Drawing.SystemColors.Control
        _shpStato6_57.FillStyle = CType(-1, Microsoft.VisualBasic.PowerPacks.FillStyle)
        Me.shpStato6.SetIndex(Me._shpStato6_57, CType(57, Short))
        _shpStato6_57.Location = New System.Drawing.Point(10, 12)
        _shpStato6_57.Name = "_shpStato6_57"
        _shpStato6_57.Size = New System.Drawing.Size(10, 10)
        _shpStato7_57.BackColor = System.Drawing.SystemColors.Window
        _shpStato7_57.BorderColor = System.Drawing.SystemColors.WindowText
        _shpStato7_57.FillColor = System.Drawing.SystemColors.Control
        _shpStato7_57.FillStyle = CType(-1, Microsoft.VisualBasic.PowerPacks.FillStyle)
        Me.shpStato7.SetIndex(Me._shpStato7_57, CType(57, Short))
        _shpStato7_57.Location = New System.Drawing.Point(20, 12)
        _shpStato7_57.Name = "_shpStato7_57"
        _shpStato7_57.Size = New System.Drawing.Size(10, 10)
        _shpStato8_57.BackColor = System.Drawing.SystemColors.Window
        _shpStato8_57.BorderColor = System.Drawing.SystemColors.WindowText
        _shpStato8_57.FillColor = System.Drawing.SystemColors.Control
        _shpStato8_57.FillStyle = CType(-1, Microsoft.VisualBasic.PowerPacks.FillStyle)
        Me.shpStato8.SetIndex(Me._shpStato8_57, CType(57, Short))
        _shpStato8_57.Location = New System.Drawing.Point(30, 12)
        _shpStato8_57.Name = "_shpStato8_57"
        _shpStato8_57.Size = New System.Drawing.Size(10, 10)
        _shpStato9_57.BackColor = System.Drawing.SystemColors.Window
        _shpStato9_57.BorderColor = System.Drawing.SystemColors.WindowText
        _shpStato9_57.FillColor = System.Drawing.SystemColors.Control
        _shpStato9_57.FillStyle = CType(-1, Microsoft.VisualBasic.PowerPacks.FillStyle)
        Me.shpStato9.SetIndex(Me._shpStato9_57, CType(57, Short))
        _shpStato9_57.Location = New System.Drawing.Point(40, 12)
        _shpStato9_57.Name = "_shpStato9_57"
        _shpStato9_57.Size = New System.Drawing.Size(10, 10)
        _shpStato10_57.BackColor = System.Drawing.SystemColors.Window
        _shpStato10_57.BorderColor = System.Drawing.SystemColors.WindowText
        _shpStato10_57.FillColor = System.Drawing.SystemColors.Control
        _shpStato10_57.FillStyle = CType(-1, Microsoft.VisualBasic.PowerPacks.FillStyle)
        Me.shpStato10.SetIndex(Me._shpStato10_57, CType(57, Short))
        _shpStato10_57.Location = New System.Drawing.Point(50, 12)
        _shpStato10_57.Name = "_shpStato10_57"
        _shpStato10_57.Size = New System.Drawing.Size(10, 10)
        _shpStato5_57.BackColor = System.Drawing.SystemColors.Window
        _shpStato5_57.BorderColor = System.Drawing.SystemColors.WindowText
        _shpStato5_57.FillColor = System.Drawing.SystemColors.Control
        _shpStato5_57.FillStyle = CType(-1, Microsoft.VisualBasic.PowerPacks.FillStyle)
        Me.shpStato5.SetIndex(Me._shpStato5_57, CType(57, Short))
        _shpStato5_57.Location = New System.Drawing.Point(50, 2)
        _shpStato5_57.Name = "_shpStato5_57"
        _shpStato5_57.Size = New System.Drawing.Size(10, 10)
        _shpStato4_57.BackColor = System.Drawing.SystemColors.Window
        _shpStato4_57.BorderColor = System.Drawing.SystemColors.WindowText
        _shpStato4_57.FillColor = System.Drawing.SystemColors.Control
        _shpStato4_57.FillStyle = CType(-1, Microsoft.VisualBasic.PowerPacks.FillStyle)
        Me.shpStato4.SetIndex(Me._shpStato4_57, CType(57, Short))
        _shpStato4_57.Location = New System.Drawing.Point(40, 2)
        _shpStato4_57.Name = "_shpStato4_57"
        _shpStato4_57.Size = New System.Drawing.Size(10, 10)
        _shpStato3_57.BackColor = System.Drawing.SystemColors.Window
        _shpStato3_57.BorderColor = System.Drawing.SystemColors.WindowText
        _shpStato3_57.FillColor = System.Drawing.SystemColors.Control
        _shpStato3_57.FillStyle = CType(-1, Microsoft.VisualBasic.PowerPacks.FillStyle)
        Me.shpStato3.SetIndex(Me._shpStato3_57, CType(57, Short))
        _shpStato3_57.Location = New System.Drawing.Point(30, 2)
        _shpStato3_57.Name = "_shpStato3_57"
        _shpStato3_57.Size = New System.Drawing.Size(10, 10)
        _shpStato2_57.BackColor = System.Drawing.SystemColors.Window
        _shpStato2_57.BorderColor = System.Drawing.SystemColors.WindowText
        _shpStato2_57.FillColor = System.Drawing.SystemColors.Control
        _shpStato2_57.FillStyle = CType(-1, Microsoft.VisualBasic.PowerPacks.FillStyle)
        Me.shpStato2.SetIndex(Me._shpStato2_57, CType(57, Short))
        _shpStato2_57.Location = New System.Drawing.Point(20, 2)
        _shpStato2_57.Name = "_shpStato2_57"
        _shpStato2_57.Size = New System.Drawing.Size(10, 10)
        _shpStato1_57.BackColor = System.Drawing.SystemColors.Window
        _shpStato1_57.BorderColor = System.Drawing.SystemColors.WindowText
        _shpStato1_57.FillColor = System.Drawing.SystemColors.Control
        _shpStato1_57.FillStyle = CType(-1, Microsoft.VisualBasic.PowerPacks.FillStyle)
        Me.shpStato1.SetIndex(Me._shpStato1_57, CType(57, Short))
        _shpStato1_57.Location = New System.Drawing.Point(10, 2)
        _shpStato1_57.Name = "_shpStato1_57"
        _shpStato1_57.Size = New System.Drawing.Size(10, 10)
        Me.ShapeContainer17.Location = New System.Drawing.Point(0, 13)
        Me.ShapeContainer17.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer17.Name = "ShapeContainer17"
        Me.ShapeContainer17.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me._shpStato6_58, Me._shpStato7_58, Me._shpStato8_58, Me._shpStato9_58, Me._shpStato10_58, Me._shpStato5_58, Me._shpStato4_58, Me._shpStato3_58, Me._shpStato2_58, Me._shpStato1_58})
        Me.ShapeContainer17.Size = New System.Drawing.Size(67, 27)
        Me.ShapeContainer17.TabIndex = 0
        Me.ShapeContainer17.TabStop = False
        _shpStato6_58.BackColor = System.Drawing.SystemColors.Window
    End Sub

End Class
