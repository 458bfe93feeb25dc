Partial Class frmMonitor
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart10()
        '
        'shpStato1_40
        '
        Me._shpStato1_40.Location = New System.Drawing.Point(10, 2)
        Me._shpStato1_40.Name = "_shpStato1_40"
        Me._shpStato1_40.Size = New System.Drawing.Size(10, 10)
        '
        'ShapeContainer34
        '
        Me.ShapeContainer34.Location = New System.Drawing.Point(0, 13)
        Me.ShapeContainer34.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer34.Name = "ShapeContainer34"
        Me.ShapeContainer34.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me._shpStato6_41, Me._shpStato7_41, Me._shpStato8_41, Me._shpStato9_41, Me._shpStato10_41, Me._shpStato5_41, Me._shpStato4_41, Me._shpStato3_41, Me._shpStato2_41, Me._shpStato1_41})
        Me.ShapeContainer34.Size = New System.Drawing.Size(67, 27)
        Me.ShapeContainer34.TabIndex = 0
        Me.ShapeContainer34.TabStop = False
        '
        '_shpStato6_41
        '
        Me._shpStato6_41.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato6_41.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato6_41.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato6_41.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato6.SetIndex(Me._shpStato6_41, 41)
        Me._shpStato6_41.Location = New System.Drawing.Point(10, 12)
        Me._shpStato6_41.Name = "_shpStato6_41"
        Me._shpStato6_41.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato7_41
        '
        Me._shpStato7_41.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato7_41.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato7_41.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato7_41.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato7.SetIndex(Me._shpStato7_41, 41)
        Me._shpStato7_41.Location = New System.Drawing.Point(20, 12)
        Me._shpStato7_41.Name = "_shpStato7_41"
        Me._shpStato7_41.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato8_41
        '
        Me._shpStato8_41.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato8_41.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato8_41.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato8_41.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato8.SetIndex(Me._shpStato8_41, 41)
        Me._shpStato8_41.Location = New System.Drawing.Point(30, 12)
        Me._shpStato8_41.Name = "_shpStato8_41"
        Me._shpStato8_41.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato9_41
        '
        Me._shpStato9_41.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato9_41.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato9_41.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato9_41.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato9.SetIndex(Me._shpStato9_41, 41)
        Me._shpStato9_41.Location = New System.Drawing.Point(40, 12)
        Me._shpStato9_41.Name = "_shpStato9_41"
        Me._shpStato9_41.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato10_41
        '
        Me._shpStato10_41.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato10_41.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato10_41.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato10_41.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato10.SetIndex(Me._shpStato10_41, 41)
        Me._shpStato10_41.Location = New System.Drawing.Point(50, 12)
        Me._shpStato10_41.Name = "_shpStato10_41"
        Me._shpStato10_41.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato5_41
        '
        Me._shpStato5_41.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato5_41.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato5_41.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato5_41.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato5.SetIndex(Me._shpStato5_41, 41)
        Me._shpStato5_41.Location = New System.Drawing.Point(50, 2)
        Me._shpStato5_41.Name = "_shpStato5_41"
        Me._shpStato5_41.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato4_41
        '
        Me._shpStato4_41.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato4_41.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato4_41.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato4_41.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato4.SetIndex(Me._shpStato4_41, 41)
        Me._shpStato4_41.Location = New System.Drawing.Point(40, 2)
        Me._shpStato4_41.Name = "_shpStato4_41"
        Me._shpStato4_41.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato3_41
        '
        Me._shpStato3_41.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato3_41.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato3_41.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato3_41.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato3.SetIndex(Me._shpStato3_41, 41)
        Me._shpStato3_41.Location = New System.Drawing.Point(30, 2)
        Me._shpStato3_41.Name = "_shpStato3_41"
        Me._shpStato3_41.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato2_41
        '
        Me._shpStato2_41.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato2_41.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato2_41.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato2_41.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato2.SetIndex(Me._shpStato2_41, 41)
        Me._shpStato2_41.Location = New System.Drawing.Point(20, 2)
        Me._shpStato2_41.Name = "_shpStato2_41"
        Me._shpStato2_41.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato1_41
        '
        Me._shpStato1_41.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato1_41.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato1_41.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato1_41.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato1.SetIndex(Me._shpStato1_41, 41)
        Me._shpStato1_41.Location = New System.Drawing.Point(10, 2)
        Me._shpStato1_41.Name = "_shpStato1_41"
        Me._shpStato1_41.Size = New System.Drawing.Size(10, 10)
        '
        'ShapeContainer33
        '
        Me.ShapeContainer33.Location = New System.Drawing.Point(0, 13)
        Me.ShapeContainer33.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer33.Name = "ShapeContainer33"
        Me.ShapeContainer33.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me._shpStato6_42, Me._shpStato7_42, Me._shpStato8_42, Me._shpStato9_42, Me._shpStato10_42, Me._shpStato5_42, Me._shpStato4_42, Me._shpStato3_42, Me._shpStato2_42, Me._shpStato1_42})
        Me.ShapeContainer33.Size = New System.Drawing.Size(67, 27)
        Me.ShapeContainer33.TabIndex = 0
        Me.ShapeContainer33.TabStop = False
        '
        '_shpStato6_42
        '
        Me._shpStato6_42.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato6_42.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato6_42.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato6_42.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato6.SetIndex(Me._shpStato6_42, 42)
        Me._shpStato6_42.Location = New System.Drawing.Point(10, 12)
        Me._shpStato6_42.Name = "_shpStato6_42"
        Me._shpStato6_42.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato7_42
        '
        Me._shpStato7_42.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato7_42.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato7_42.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato7_42.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato7.SetIndex(Me._shpStato7_42, 42)
        Me._shpStato7_42.Location = New System.Drawing.Point(20, 12)
        Me._shpStato7_42.Name = "_shpStato7_42"
        Me._shpStato7_42.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato8_42
        '
        Me._shpStato8_42.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato8_42.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato8_42.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato8_42.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato8.SetIndex(Me._shpStato8_42, 42)
        Me._shpStato8_42.Location = New System.Drawing.Point(30, 12)
        Me._shpStato8_42.Name = "_shpStato8_42"
        Me._shpStato8_42.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato9_42
        '
        Me._shpStato9_42.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato9_42.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato9_42.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato9_42.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato9.SetIndex(Me._shpStato9_42, 42)
        Me._shpStato9_42.Location = New System.Drawing.Point(40, 12)
        Me._shpStato9_42.Name = "_shpStato9_42"
        Me._shpStato9_42.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato10_42
        '
        Me._shpStato10_42.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato10_42.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato10_42.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato10_42.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato10.SetIndex(Me._shpStato10_42, 42)
        Me._shpStato10_42.Location = New System.Drawing.Point(50, 12)
        Me._shpStato10_42.Name = "_shpStato10_42"
        Me._shpStato10_42.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato5_42
        '
        Me._shpStato5_42.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato5_42.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato5_42.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato5_42.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato5.SetIndex(Me._shpStato5_42, 42)
        Me._shpStato5_42.Location = New System.Drawing.Point(50, 2)
        Me._shpStato5_42.Name = "_shpStato5_42"
        Me._shpStato5_42.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato4_42
        '
        Me._shpStato4_42.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato4_42.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato4_42.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato4_42.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato4.SetIndex(Me._shpStato4_42, 42)
        Me._shpStato4_42.Location = New System.Drawing.Point(40, 2)
        Me._shpStato4_42.Name = "_shpStato4_42"
        Me._shpStato4_42.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato3_42
        '
        Me._shpStato3_42.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato3_42.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato3_42.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato3_42.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato3.SetIndex(Me._shpStato3_42, 42)
        Me._shpStato3_42.Location = New System.Drawing.Point(30, 2)
        Me._shpStato3_42.Name = "_shpStato3_42"
        Me._shpStato3_42.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato2_42
        '
        Me._shpStato2_42.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato2_42.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato2_42.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato2_42.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato2.SetIndex(Me._shpStato2_42, 42)
        Me._shpStato2_42.Location = New System.Drawing.Point(20, 2)
        Me._shpStato2_42.Name = "_shpStato2_42"
        Me._shpStato2_42.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato1_42
        '
        Me._shpStato1_42.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato1_42.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato1_42.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato1_42.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato1.SetIndex(Me._shpStato1_42, 42)
        Me._shpStato1_42.Location = New System.Drawing.Point(10, 2)
        Me._shpStato1_42.Name = "_shpStato1_42"
        Me._shpStato1_42.Size = New System.Drawing.Size(10, 10)
        '
        'ShapeContainer32
        '
        Me.ShapeContainer32.Location = New System.Drawing.Point(0, 13)
        Me.ShapeContainer32.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer32.Name = "ShapeContainer32"
        Me.ShapeContainer32.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me._shpStato6_43, Me._shpStato7_43, Me._shpStato8_43, Me._shpStato9_43, Me._shpStato10_43, Me._shpStato5_43, Me._shpStato4_43, Me._shpStato3_43, Me._shpStato2_43, Me._shpStato1_43})
        Me.ShapeContainer32.Size = New System.Drawing.Size(67, 27)
        Me.ShapeContainer32.TabIndex = 0
        Me.ShapeContainer32.TabStop = False
        '
        '_shpStato6_43
        '
        Me._shpStato6_43.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato6_43.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato6_43.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato6_43.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato6.SetIndex(Me._shpStato6_43, 43)
        Me._shpStato6_43.Location = New System.Drawing.Point(10, 12)
        Me._shpStato6_43.Name = "_shpStato6_43"
        Me._shpStato6_43.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato7_43
        '
        Me._shpStato7_43.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato7_43.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato7_43.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato7_43.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato7.SetIndex(Me._shpStato7_43, 43)
        Me._shpStato7_43.Location = New System.Drawing.Point(20, 12)
        Me._shpStato7_43.Name = "_shpStato7_43"
        Me._shpStato7_43.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato8_43
        '
        Me._shpStato8_43.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato8_43.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato8_43.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato8_43.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato8.SetIndex(Me._shpStato8_43, 43)
        Me._shpStato8_43.Location = New System.Drawing.Point(30, 12)
        Me._shpStato8_43.Name = "_shpStato8_43"
        Me._shpStato8_43.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato9_43
        '
        Me._shpStato9_43.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato9_43.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato9_43.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato9_43.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato9.SetIndex(Me._shpStato9_43, 43)
        Me._shpStato9_43.Location = New System.Drawing.Point(40, 12)
        Me._shpStato9_43.Name = "_shpStato9_43"
        Me._shpStato9_43.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato10_43
        '
        Me._shpStato10_43.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato10_43.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato10_43.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato10_43.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato10.SetIndex(Me._shpStato10_43, 43)
        Me._shpStato10_43.Location = New System.Drawing.Point(50, 12)
        Me._shpStato10_43.Name = "_shpStato10_43"
        Me._shpStato10_43.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato5_43
        '
        Me._shpStato5_43.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato5_43.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato5_43.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato5_43.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato5.SetIndex(Me._shpStato5_43, 43)
        Me._shpStato5_43.Location = New System.Drawing.Point(50, 2)
        Me._shpStato5_43.Name = "_shpStato5_43"
        Me._shpStato5_43.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato4_43
        '
        Me._shpStato4_43.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato4_43.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato4_43.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato4_43.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato4.SetIndex(Me._shpStato4_43, 43)
        Me._shpStato4_43.Location = New System.Drawing.Point(40, 2)
        Me._shpStato4_43.Name = "_shpStato4_43"
        Me._shpStato4_43.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato3_43
        '
        Me._shpStato3_43.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato3_43.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato3_43.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato3_43.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato3.SetIndex(Me._shpStato3_43, 43)
        Me._shpStato3_43.Location = New System.Drawing.Point(30, 2)
        Me._shpStato3_43.Name = "_shpStato3_43"
        Me._shpStato3_43.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato2_43
        '
        Me._shpStato2_43.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato2_43.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato2_43.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato2_43.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato2.SetIndex(Me._shpStato2_43, 43)
        Me._shpStato2_43.Location = New System.Drawing.Point(20, 2)
        Me._shpStato2_43.Name = "_shpStato2_43"
        Me._shpStato2_43.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato1_43
        '
        Me._shpStato1_43.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato1_43.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato1_43.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato1_43.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato1.SetIndex(Me._shpStato1_43, 43)
        Me._shpStato1_43.Location = New System.Drawing.Point(10, 2)
        Me._shpStato1_43.Name = "_shpStato1_43"
        Me._shpStato1_43.Size = New System.Drawing.Size(10, 10)
        '
        'ShapeContainer31
        '
        Me.ShapeContainer31.Location = New System.Drawing.Point(0, 13)
        Me.ShapeContainer31.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer31.Name = "ShapeContainer31"
        Me.ShapeContainer31.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me._shpStato6_44, Me._shpStato7_44, Me._shpStato8_44, Me._shpStato9_44, Me._shpStato10_44, Me._shpStato5_44, Me._shpStato4_44, Me._shpStato3_44, Me._shpStato2_44, Me._shpStato1_44})
        Me.ShapeContainer31.Size = New System.Drawing.Size(67, 27)
        Me.ShapeContainer31.TabIndex = 0
        Me.ShapeContainer31.TabStop = False
        '
        '_shpStato6_44
        '
        Me._shpStato6_44.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato6_44.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato6_44.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato6_44.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato6.SetIndex(Me._shpStato6_44, 44)
        Me._shpStato6_44.Location = New System.Drawing.Point(10, 12)
        Me._shpStato6_44.Name = "_shpStato6_44"
        Me._shpStato6_44.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato7_44
        '
        Me._shpStato7_44.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato7_44.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato7_44.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato7_44.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato7.SetIndex(Me._shpStato7_44, 44)
        Me._shpStato7_44.Location = New System.Drawing.Point(20, 12)
        Me._shpStato7_44.Name = "_shpStato7_44"
        Me._shpStato7_44.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato8_44
        '
        Me._shpStato8_44.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato8_44.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato8_44.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato8_44.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato8.SetIndex(Me._shpStato8_44, 44)
        Me._shpStato8_44.Location = New System.Drawing.Point(30, 12)
        Me._shpStato8_44.Name = "_shpStato8_44"
        Me._shpStato8_44.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato9_44
        '
        Me._shpStato9_44.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato9_44.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato9_44.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato9_44.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato9.SetIndex(Me._shpStato9_44, 44)
        Me._shpStato9_44.Location = New System.Drawing.Point(40, 12)
        Me._shpStato9_44.Name = "_shpStato9_44"
        Me._shpStato9_44.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato10_44
        '
        Me._shpStato10_44.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato10_44.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato10_44.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato10_44.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato10.SetIndex(Me._shpStato10_44, 44)
        Me._shpStato10_44.Location = New System.Drawing.Point(50, 12)
        Me._shpStato10_44.Name = "_shpStato10_44"
        Me._shpStato10_44.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato5_44
        '
        Me._shpStato5_44.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato5_44.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato5_44.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato5_44.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato5.SetIndex(Me._shpStato5_44, 44)
        Me._shpStato5_44.Location = New System.Drawing.Point(50, 2)
        Me._shpStato5_44.Name = "_shpStato5_44"
        Me._shpStato5_44.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato4_44
        '
        Me._shpStato4_44.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato4_44.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato4_44.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato4_44.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato4.SetIndex(Me._shpStato4_44, 44)
        Me._shpStato4_44.Location = New System.Drawing.Point(40, 2)
        Me._shpStato4_44.Name = "_shpStato4_44"
        Me._shpStato4_44.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato3_44
        '
        Me._shpStato3_44.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato3_44.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato3_44.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato3_44.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato3.SetIndex(Me._shpStato3_44, 44)
        Me._shpStato3_44.Location = New System.Drawing.Point(30, 2)
        Me._shpStato3_44.Name = "_shpStato3_44"
        Me._shpStato3_44.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato2_44
        '
        Me._shpStato2_44.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato2_44.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato2_44.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato2_44.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato2.SetIndex(Me._shpStato2_44, 44)
        Me._shpStato2_44.Location = New System.Drawing.Point(20, 2)
        Me._shpStato2_44.Name = "_shpStato2_44"
        Me._shpStato2_44.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato1_44
        '
        Me._shpStato1_44.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato1_44.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato1_44.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato1_44.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato1.SetIndex(Me._shpStato1_44, 44)
        Me._shpStato1_44.Location = New System.Drawing.Point(10, 2)
        Me._shpStato1_44.Name = "_shpStato1_44"
        Me._shpStato1_44.Size = New System.Drawing.Size(10, 10)
        '
        'ShapeContainer30
        '
        Me.ShapeContainer30.Location = New System.Drawing.Point(0, 13)
        Me.ShapeContainer30.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer30.Name = "ShapeContainer30"
        Me.ShapeContainer30.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me._shpStato6_45, Me._shpStato7_45, Me._shpStato8_45, Me._shpStato9_45, Me._shpStato10_45, Me._shpStato5_45, Me._shpStato4_45, Me._shpStato3_45, Me._shpStato2_45, Me._shpStato1_45})
        Me.ShapeContainer30.Size = New System.Drawing.Size(67, 27)
        Me.ShapeContainer30.TabIndex = 0
        Me.ShapeContainer30.TabStop = False
        '
        '_shpStato6_45
        '
        Me._shpStato6_45.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato6_45.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato6_45.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato6_45.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato6.SetIndex(Me._shpStato6_45, 45)
        Me._shpStato6_45.Location = New System.Drawing.Point(10, 12)
        Me._shpStato6_45.Name = "_shpStato6_45"
        Me._shpStato6_45.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato7_45
        '
        Me._shpStato7_45.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato7_45.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato7_45.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato7_45.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato7.SetIndex(Me._shpStato7_45, 45)
        Me._shpStato7_45.Location = New System.Drawing.Point(20, 12)
        Me._shpStato7_45.Name = "_shpStato7_45"
        Me._shpStato7_45.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato8_45
        '
        Me._shpStato8_45.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato8_45.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato8_45.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato8_45.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato8.SetIndex(Me._shpStato8_45, 45)
        Me._shpStato8_45.Location = New System.Drawing.Point(30, 12)
        Me._shpStato8_45.Name = "_shpStato8_45"
        Me._shpStato8_45.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato9_45
        '
        Me._shpStato9_45.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato9_45.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato9_45.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato9_45.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato9.SetIndex(Me._shpStato9_45, 45)
        Me._shpStato9_45.Location = New System.Drawing.Point(40, 12)
        Me._shpStato9_45.Name = "_shpStato9_45"
        Me._shpStato9_45.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato10_45
        '
        Me._shpStato10_45.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato10_45.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato10_45.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato10_45.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato10.SetIndex(Me._shpStato10_45, 45)
        Me._shpStato10_45.Location = New System.Drawing.Point(50, 12)
        Me._shpStato10_45.Name = "_shpStato10_45"
        Me._shpStato10_45.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato5_45
        '
        Me._shpStato5_45.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato5_45.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato5_45.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato5_45.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato5.SetIndex(Me._shpStato5_45, 45)
        Me._shpStato5_45.Location = New System.Drawing.Point(50, 2)
        Me._shpStato5_45.Name = "_shpStato5_45"
        Me._shpStato5_45.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato4_45
        '
        Me._shpStato4_45.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato4_45.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato4_45.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato4_45.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato4.SetIndex(Me._shpStato4_45, 45)
        Me._shpStato4_45.Location = New System.Drawing.Point(40, 2)
        Me._shpStato4_45.Name = "_shpStato4_45"
        Me._shpStato4_45.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato3_45
        '
        Me._shpStato3_45.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato3_45.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato3_45.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato3_45.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato3.SetIndex(Me._shpStato3_45, 45)
        Me._shpStato3_45.Location = New System.Drawing.Point(30, 2)
        Me._shpStato3_45.Name = "_shpStato3_45"
        Me._shpStato3_45.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato2_45
        '
        Me._shpStato2_45.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato2_45.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato2_45.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato2_45.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato2.SetIndex(Me._shpStato2_45, 45)
        Me._shpStato2_45.Location = New System.Drawing.Point(20, 2)
        Me._shpStato2_45.Name = "_shpStato2_45"
        Me._shpStato2_45.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato1_45
        '
        Me._shpStato1_45.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato1_45.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato1_45.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato1_45.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato1.SetIndex(Me._shpStato1_45, 45)
        Me._shpStato1_45.Location = New System.Drawing.Point(10, 2)
        Me._shpStato1_45.Name = "_shpStato1_45"
        Me._shpStato1_45.Size = New System.Drawing.Size(10, 10)
        '
        'ShapeContainer29
        '
        Me.ShapeContainer29.Location = New System.Drawing.Point(0, 13)
        Me.ShapeContainer29.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer29.Name = "ShapeContainer29"
        Me.ShapeContainer29.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me._shpStato6_46, Me._shpStato7_46, Me._shpStato8_46, Me._shpStato9_46, Me._shpStato10_46, Me._shpStato5_46, Me._shpStato4_46, Me._shpStato3_46, Me._shpStato2_46, Me._shpStato1_46})
        Me.ShapeContainer29.Size = New System.Drawing.Size(67, 27)
        Me.ShapeContainer29.TabIndex = 0
        Me.ShapeContainer29.TabStop = False
        '
        '_shpStato6_46
        '
        Me._shpStato6_46.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato6_46.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato6_46.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato6_46.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato6.SetIndex(Me._shpStato6_46, 46)
        Me._shpStato6_46.Location = New System.Drawing.Point(10, 12)
        Me._shpStato6_46.Name = "_shpStato6_46"
        Me._shpStato6_46.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato7_46
        '
        Me._shpStato7_46.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato7_46.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato7_46.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato7_46.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato7.SetIndex(Me._shpStato7_46, 46)
        Me._shpStato7_46.Location = New System.Drawing.Point(20, 12)
        Me._shpStato7_46.Name = "_shpStato7_46"
        Me._shpStato7_46.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato8_46
        '
        Me._shpStato8_46.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato8_46.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato8_46.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato8_46.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato8.SetIndex(Me._shpStato8_46, 46)
        Me._shpStato8_46.Location = New System.Drawing.Point(30, 12)
        Me._shpStato8_46.Name = "_shpStato8_46"
        Me._shpStato8_46.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato9_46
        '
        Me._shpStato9_46.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato9_46.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato9_46.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato9_46.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato9.SetIndex(Me._shpStato9_46, 46)
        Me._shpStato9_46.Location = New System.Drawing.Point(40, 12)
        Me._shpStato9_46.Name = "_shpStato9_46"
        Me._shpStato9_46.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato10_46
        '
        Me._shpStato10_46.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato10_46.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato10_46.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato10_46.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato10.SetIndex(Me._shpStato10_46, 46)
        Me._shpStato10_46.Location = New System.Drawing.Point(50, 12)
        Me._shpStato10_46.Name = "_shpStato10_46"
        Me._shpStato10_46.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato5_46
        '
        Me._shpStato5_46.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato5_46.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato5_46.FillColor = System.Drawing.SystemColors.Control
        Me._shpStato5_46.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.shpStato5.SetIndex(Me._shpStato5_46, 46)
        Me._shpStato5_46.Location = New System.Drawing.Point(50, 2)
        Me._shpStato5_46.Name = "_shpStato5_46"
        Me._shpStato5_46.Size = New System.Drawing.Size(10, 10)
        '
        '_shpStato4_46
        '
        Me._shpStato4_46.BackColor = System.Drawing.SystemColors.Window
        Me._shpStato4_46.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpStato4_46.FillColor = System.Drawing.SystemColors.Control
    End Sub

End Class
