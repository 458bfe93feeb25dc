<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmTastiera
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not (components Is Nothing) Then
                Dim c As System.ComponentModel.IContainer = components
                components = Nothing
                If ShapeContainer1 IsNot Nothing Then
                    Try
                        Dim shapes(ShapeContainer1.Shapes.Count - 1) As PowerPacks.Shape
                        ShapeContainer1.Shapes.CopyTo(shapes, 0)
                        For Each s As PowerPacks.Shape In shapes
                            If Not s.IsDisposed Then
                                ShapeContainer1.Shapes.Remove(s)
                                s.Dispose()
                            End If
                        Next
                    Catch x As Exception
                        MessageBox.Show("Si è verificato un errore durante la gestione delle forme: " & x.Message, "Errore", MessageBoxButtons.OK, MessageBoxIcon.Hand)
                    End Try
                End If
                c.Dispose()
            End If
        End If
        Try
            MyBase.Dispose(Disposing)
        Catch y As Exception
            MessageBox.Show("Si è verificato un errore durante la chiamata a MyBase.Dispose: " & y.Message, "Errore", MessageBoxButtons.OK, MessageBoxIcon.Hand)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents TimerOrario As System.Windows.Forms.Timer
    Public WithEvents Timer_Veloce As System.Windows.Forms.Timer
    Public WithEvents _stbBarKeyb_Panel1 As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents _stbBarKeyb_Panel2 As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents _stbBarKeyb_Panel3 As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents stbBarKeyb As System.Windows.Forms.StatusStrip
    Public WithEvents imgBtn As System.Windows.Forms.PictureBox
    Public WithEvents CurrPos2 As PowerPacks.LineShape
    Public WithEvents CurrPos1 As PowerPacks.LineShape
    Public WithEvents _lblDisplay_0 As System.Windows.Forms.Label
    Public WithEvents _lblDisplay_1 As System.Windows.Forms.Label
    Public WithEvents lblDisplay As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
    Public WithEvents ShapeContainer1 As PowerPacks.ShapeContainer
    Public WithEvents shpLedRosso As PowerPacks.OvalShape
    Public WithEvents shpLedInserimento As PowerPacks.OvalShape
    Public WithEvents shpLedRete As PowerPacks.OvalShape
    Public WithEvents shpLedF1 As PowerPacks.OvalShape
    Public WithEvents shpLedF2 As PowerPacks.OvalShape
    Public WithEvents shpLedF3 As PowerPacks.OvalShape
    Public WithEvents shpLedF4 As PowerPacks.OvalShape
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Public WithEvents Timer_Lento As System.Windows.Forms.Timer
    Friend WithEvents tmUpdate As System.Windows.Forms.Timer

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ShapeContainer1 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me.shpLedRosso = New Microsoft.VisualBasic.PowerPacks.OvalShape()
        Me.shpLedInserimento = New Microsoft.VisualBasic.PowerPacks.OvalShape()
        Me.shpLedRete = New Microsoft.VisualBasic.PowerPacks.OvalShape()
        Me.shpLedF1 = New Microsoft.VisualBasic.PowerPacks.OvalShape()
        Me.shpLedF2 = New Microsoft.VisualBasic.PowerPacks.OvalShape()
        Me.shpLedF3 = New Microsoft.VisualBasic.PowerPacks.OvalShape()
        Me.shpLedF4 = New Microsoft.VisualBasic.PowerPacks.OvalShape()
        Me.CurrPos2 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.CurrPos1 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.TimerOrario = New System.Windows.Forms.Timer(Me.components)
        Me.Timer_Veloce = New System.Windows.Forms.Timer(Me.components)
        Me.stbBarKeyb = New System.Windows.Forms.StatusStrip()
        Me._stbBarKeyb_Panel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me._stbBarKeyb_Panel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me._stbBarKeyb_Panel3 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.imgBtn = New System.Windows.Forms.PictureBox()
        Me._lblDisplay_0 = New System.Windows.Forms.Label()
        Me._lblDisplay_1 = New System.Windows.Forms.Label()
        Me.lblDisplay = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.tmUpdate = New System.Windows.Forms.Timer(Me.components)
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Timer_Lento = New System.Windows.Forms.Timer(Me.components)
        Me.stbBarKeyb.SuspendLayout()
        CType(Me.imgBtn, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblDisplay, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolTip1
        '
        Me.ToolTip1.AutoPopDelay = 5000
        Me.ToolTip1.InitialDelay = 10
        Me.ToolTip1.ReshowDelay = 10
        '
        'ShapeContainer1
        '
        Me.ShapeContainer1.Location = New System.Drawing.Point(0, 0)
        Me.ShapeContainer1.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer1.Name = "ShapeContainer1"
        Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.shpLedRosso, Me.shpLedInserimento, Me.shpLedRete, Me.shpLedF1, Me.shpLedF2, Me.shpLedF3, Me.shpLedF4, Me.CurrPos2, Me.CurrPos1})
        Me.ShapeContainer1.Size = New System.Drawing.Size(769, 612)
        Me.ShapeContainer1.TabIndex = 0
        Me.ShapeContainer1.TabStop = False
        '
        'shpLedRosso
        '
        Me.shpLedRosso.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.shpLedRosso.BackStyle = Microsoft.VisualBasic.PowerPacks.BackStyle.Opaque
        Me.shpLedRosso.BorderColor = System.Drawing.SystemColors.WindowText
        Me.shpLedRosso.FillColor = System.Drawing.Color.Black
        Me.shpLedRosso.Location = New System.Drawing.Point(378, 252)
        Me.shpLedRosso.Name = "shpLedRosso"
        Me.shpLedRosso.Size = New System.Drawing.Size(12, 12)
        '
        'shpLedInserimento
        '
        Me.shpLedInserimento.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.shpLedInserimento.BackStyle = Microsoft.VisualBasic.PowerPacks.BackStyle.Opaque
        Me.shpLedInserimento.BorderColor = System.Drawing.SystemColors.WindowText
        Me.shpLedInserimento.FillColor = System.Drawing.Color.Black
        Me.shpLedInserimento.Location = New System.Drawing.Point(378, 268)
        Me.shpLedInserimento.Name = "shpLedInserimento"
        Me.shpLedInserimento.Size = New System.Drawing.Size(12, 12)
        '
        'shpLedRete
        '
        Me.shpLedRete.BackColor = System.Drawing.Color.Green
        Me.shpLedRete.BackStyle = Microsoft.VisualBasic.PowerPacks.BackStyle.Opaque
        Me.shpLedRete.BorderColor = System.Drawing.SystemColors.WindowText
        Me.shpLedRete.FillColor = System.Drawing.Color.Black
        Me.shpLedRete.Location = New System.Drawing.Point(378, 284)
        Me.shpLedRete.Name = "shpLedRete"
        Me.shpLedRete.Size = New System.Drawing.Size(12, 12)
        '
        'shpLedF1
        '
        Me.shpLedF1.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.shpLedF1.BackStyle = Microsoft.VisualBasic.PowerPacks.BackStyle.Opaque
        Me.shpLedF1.BorderColor = System.Drawing.SystemColors.WindowText
        Me.shpLedF1.FillColor = System.Drawing.Color.Black
        Me.shpLedF1.Location = New System.Drawing.Point(378, 300)
        Me.shpLedF1.Name = "shpLedF1"
        Me.shpLedF1.Size = New System.Drawing.Size(12, 12)
        '
        'shpLedF2
        '
        Me.shpLedF2.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.shpLedF2.BackStyle = Microsoft.VisualBasic.PowerPacks.BackStyle.Opaque
        Me.shpLedF2.BorderColor = System.Drawing.SystemColors.WindowText
        Me.shpLedF2.FillColor = System.Drawing.Color.Black
        Me.shpLedF2.Location = New System.Drawing.Point(378, 316)
        Me.shpLedF2.Name = "shpLedF2"
        Me.shpLedF2.Size = New System.Drawing.Size(12, 12)
        '
        'shpLedF3
        '
        Me.shpLedF3.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.shpLedF3.BackStyle = Microsoft.VisualBasic.PowerPacks.BackStyle.Opaque
        Me.shpLedF3.BorderColor = System.Drawing.SystemColors.WindowText
        Me.shpLedF3.FillColor = System.Drawing.Color.Black
        Me.shpLedF3.Location = New System.Drawing.Point(378, 332)
        Me.shpLedF3.Name = "shpLedF3"
        Me.shpLedF3.Size = New System.Drawing.Size(12, 12)
        '
        'shpLedF4
        '
        Me.shpLedF4.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.shpLedF4.BackStyle = Microsoft.VisualBasic.PowerPacks.BackStyle.Opaque
        Me.shpLedF4.BorderColor = System.Drawing.SystemColors.WindowText
        Me.shpLedF4.FillColor = System.Drawing.Color.Black
        Me.shpLedF4.Location = New System.Drawing.Point(378, 348)
        Me.shpLedF4.Name = "shpLedF4"
        Me.shpLedF4.Size = New System.Drawing.Size(12, 12)
        '
        'CurrPos2
        '
        Me.CurrPos2.BorderColor = System.Drawing.SystemColors.WindowText
        Me.CurrPos2.Name = "CurrPos2"
        Me.CurrPos2.Visible = False
        Me.CurrPos2.X1 = 107
        Me.CurrPos2.X2 = 117
        Me.CurrPos2.Y1 = 167
        Me.CurrPos2.Y2 = 167
        '
        'CurrPos1
        '
        Me.CurrPos1.BorderColor = System.Drawing.SystemColors.WindowText
        Me.CurrPos1.Name = "CurrPos1"
        Me.CurrPos1.Visible = False
        Me.CurrPos1.X1 = 114
        Me.CurrPos1.X2 = 124
        Me.CurrPos1.Y1 = 127
        Me.CurrPos1.Y2 = 127
        '
        'TimerOrario
        '
        Me.TimerOrario.Interval = 1000
        '
        'Timer_Veloce
        '
        Me.Timer_Veloce.Interval = 125
        '
        'stbBarKeyb
        '
        Me.stbBarKeyb.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stbBarKeyb.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me._stbBarKeyb_Panel1, Me._stbBarKeyb_Panel2, Me._stbBarKeyb_Panel3})
        Me.stbBarKeyb.Location = New System.Drawing.Point(0, 589)
        Me.stbBarKeyb.Name = "stbBarKeyb"
        Me.stbBarKeyb.Size = New System.Drawing.Size(769, 23)
        Me.stbBarKeyb.TabIndex = 0
        '
        '_stbBarKeyb_Panel1
        '
        Me._stbBarKeyb_Panel1.AutoSize = False
        Me._stbBarKeyb_Panel1.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me._stbBarKeyb_Panel1.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me._stbBarKeyb_Panel1.Margin = New System.Windows.Forms.Padding(0)
        Me._stbBarKeyb_Panel1.Name = "_stbBarKeyb_Panel1"
        Me._stbBarKeyb_Panel1.Size = New System.Drawing.Size(377, 23)
        Me._stbBarKeyb_Panel1.Spring = True
        Me._stbBarKeyb_Panel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_stbBarKeyb_Panel2
        '
        Me._stbBarKeyb_Panel2.AutoSize = False
        Me._stbBarKeyb_Panel2.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me._stbBarKeyb_Panel2.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me._stbBarKeyb_Panel2.Margin = New System.Windows.Forms.Padding(0)
        Me._stbBarKeyb_Panel2.Name = "_stbBarKeyb_Panel2"
        Me._stbBarKeyb_Panel2.Size = New System.Drawing.Size(377, 23)
        Me._stbBarKeyb_Panel2.Spring = True
        Me._stbBarKeyb_Panel2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_stbBarKeyb_Panel3
        '
        Me._stbBarKeyb_Panel3.AutoSize = False
        Me._stbBarKeyb_Panel3.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me._stbBarKeyb_Panel3.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me._stbBarKeyb_Panel3.Margin = New System.Windows.Forms.Padding(0)
        Me._stbBarKeyb_Panel3.Name = "_stbBarKeyb_Panel3"
        Me._stbBarKeyb_Panel3.Size = New System.Drawing.Size(96, 23)
        Me._stbBarKeyb_Panel3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'imgBtn
        '
        Me.imgBtn.BackColor = System.Drawing.Color.Transparent
        Me.imgBtn.Cursor = System.Windows.Forms.Cursors.Default
        Me.imgBtn.Location = New System.Drawing.Point(341, 320)
        Me.imgBtn.Name = "imgBtn"
        Me.imgBtn.Size = New System.Drawing.Size(54, 40)
        Me.imgBtn.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.imgBtn.TabIndex = 1
        Me.imgBtn.TabStop = False
        Me.imgBtn.Visible = False
        '
        '_lblDisplay_0
        '
        Me._lblDisplay_0.BackColor = System.Drawing.Color.FromArgb(CType(CType(163, Byte), Integer), CType(CType(209, Byte), Integer), CType(CType(54, Byte), Integer))
        Me._lblDisplay_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblDisplay_0.Font = New System.Drawing.Font("Ce64Keyboard", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblDisplay_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDisplay.SetIndex(Me._lblDisplay_0, CType(0, Short))
        Me._lblDisplay_0.Location = New System.Drawing.Point(106, 142)
        Me._lblDisplay_0.Name = "_lblDisplay_0"
        Me._lblDisplay_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblDisplay_0.Size = New System.Drawing.Size(222, 31)
        Me._lblDisplay_0.TabIndex = 2
        Me._lblDisplay_0.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_lblDisplay_1
        '
        Me._lblDisplay_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(163, Byte), Integer), CType(CType(209, Byte), Integer), CType(CType(54, Byte), Integer))
        Me._lblDisplay_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblDisplay_1.Font = New System.Drawing.Font("Ce64Keyboard", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblDisplay_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDisplay.SetIndex(Me._lblDisplay_1, CType(1, Short))
        Me._lblDisplay_1.Location = New System.Drawing.Point(105, 104)
        Me._lblDisplay_1.Name = "_lblDisplay_1"
        Me._lblDisplay_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblDisplay_1.Size = New System.Drawing.Size(222, 31)
        Me._lblDisplay_1.TabIndex = 1
        Me._lblDisplay_1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tmUpdate
        '
        Me.tmUpdate.Interval = 10
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(610, 12)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(59, 32)
        Me.Button1.TabIndex = 3
        Me.Button1.Text = "Button1"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Timer_Lento
        '
        Me.Timer_Lento.Interval = 500
        '
        'frmTastiera
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(769, 612)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.imgBtn)
        Me.Controls.Add(Me.stbBarKeyb)
        Me.Controls.Add(Me._lblDisplay_0)
        Me.Controls.Add(Me._lblDisplay_1)
        Me.Controls.Add(Me.ShapeContainer1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Location = New System.Drawing.Point(3, 29)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmTastiera"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultBounds
        Me.Tag = "107-1832"
        Me.stbBarKeyb.ResumeLayout(False)
        Me.stbBarKeyb.PerformLayout()
        CType(Me.imgBtn, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblDisplay, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
