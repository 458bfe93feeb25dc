<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAdvanceEventi
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		InitializeComponent()
	End Sub
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	Private components As System.ComponentModel.IContainer
	Public WithEvents lblEvento As System.Windows.Forms.Label
	Public WithEvents grdAdvanceEventi As System.Windows.Forms.DataGridView
	Public WithEvents cmdChiudi As System.Windows.Forms.Button
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Me.lblEvento = New System.Windows.Forms.Label()
		Me.grdAdvanceEventi = New System.Windows.Forms.DataGridView()
		Me.cmdChiudi = New System.Windows.Forms.Button()
		CType(Me.grdAdvanceEventi, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'lblEvento
		'
		Me.lblEvento.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblEvento.Location = New System.Drawing.Point(8, 8)
		Me.lblEvento.Name = "lblEvento"
		Me.lblEvento.Size = New System.Drawing.Size(464, 32)
		Me.lblEvento.TabIndex = 0
		'
		'grdAdvanceEventi
		'
		Me.grdAdvanceEventi.AllowUserToAddRows = False
		Me.grdAdvanceEventi.AllowUserToDeleteRows = False
		Me.grdAdvanceEventi.Location = New System.Drawing.Point(8, 44)
		Me.grdAdvanceEventi.Name = "grdAdvanceEventi"
		Me.grdAdvanceEventi.ReadOnly = True
		Me.grdAdvanceEventi.Size = New System.Drawing.Size(464, 240)
		Me.grdAdvanceEventi.TabIndex = 1
		'
		'cmdChiudi
		'
		Me.cmdChiudi.DialogResult = System.Windows.Forms.DialogResult.OK
		Me.cmdChiudi.Location = New System.Drawing.Point(392, 292)
		Me.cmdChiudi.Name = "cmdChiudi"
		Me.cmdChiudi.Size = New System.Drawing.Size(80, 24)
		Me.cmdChiudi.TabIndex = 2
		Me.cmdChiudi.Text = "OK"
		'
		'frmAdvanceEventi
		'
		Me.AcceptButton = Me.cmdChiudi
		Me.ClientSize = New System.Drawing.Size(480, 324)
		Me.Controls.Add(Me.lblEvento)
		Me.Controls.Add(Me.grdAdvanceEventi)
		Me.Controls.Add(Me.cmdChiudi)
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmAdvanceEventi"
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
		CType(Me.grdAdvanceEventi, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)
	End Sub
#End Region
End Class
