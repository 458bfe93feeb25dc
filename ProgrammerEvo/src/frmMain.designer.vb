Partial Class frmMain
    Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "
    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
        Me.Text = My.Application.Info.Title
        'Add any initialization after the InitializeComponent() call
        MDIForm_Initialize_Renamed()
    End Sub
    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub
    Public WithEvents mnuNuovo As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuApri As System.Windows.Forms.ToolStripMenuItem
  Public WithEvents mnuChiudi As System.Windows.Forms.ToolStripMenuItem
  Public WithEvents mnuSeparatore As System.Windows.Forms.ToolStripSeparator
  Public WithEvents mnuSalva As System.Windows.Forms.ToolStripMenuItem
  Public WithEvents mnuSaveAs As System.Windows.Forms.ToolStripMenuItem
  Public WithEvents mnuSeparatore1 As System.Windows.Forms.ToolStripSeparator
  Public WithEvents mnuImporta As System.Windows.Forms.ToolStripMenuItem
  Public WithEvents mnuEsporta As System.Windows.Forms.ToolStripMenuItem
  Public WithEvents mnuSeparatore2 As System.Windows.Forms.ToolStripSeparator
  Public WithEvents mnuPrintSetup As System.Windows.Forms.ToolStripMenuItem
  Public WithEvents mnuStampa As System.Windows.Forms.ToolStripMenuItem
  Public WithEvents mnuAnteprima As System.Windows.Forms.ToolStripMenuItem
  Public WithEvents mnuStampe As System.Windows.Forms.ToolStripMenuItem
  Public WithEvents mnuSeparatore3 As System.Windows.Forms.ToolStripSeparator
  Public WithEvents mnuEsci As System.Windows.Forms.ToolStripMenuItem
  Public WithEvents mnuFile As System.Windows.Forms.ToolStripMenuItem
  Public WithEvents _mnuToolBars_1 As System.Windows.Forms.ToolStripMenuItem
  Public WithEvents _mnuToolBars_2 As System.Windows.Forms.ToolStripMenuItem
  Public WithEvents _mnuToolBars_3 As System.Windows.Forms.ToolStripMenuItem
  Public WithEvents _mnuToolBars_4 As System.Windows.Forms.ToolStripSeparator
  Public WithEvents _mnuToolBars_5 As System.Windows.Forms.ToolStripMenuItem
  Public WithEvents _mnuToolBars_6 As System.Windows.Forms.ToolStripMenuItem
  Public WithEvents mnuVisToolBar As System.Windows.Forms.ToolStripMenuItem
  Public WithEvents mnuSeparatore4 As System.Windows.Forms.ToolStripSeparator
  Public WithEvents _mnuVisTipo_0 As System.Windows.Forms.ToolStripMenuItem
  Public WithEvents _mnuVisTipo_1 As System.Windows.Forms.ToolStripMenuItem
  Public WithEvents _mnuVisTipo_2 As System.Windows.Forms.ToolStripMenuItem
  Public WithEvents _mnuVisTipo_3 As System.Windows.Forms.ToolStripMenuItem
  Public WithEvents mnuVisualizza As System.Windows.Forms.ToolStripMenuItem
  Public WithEvents _mnuSetLingua_0 As System.Windows.Forms.ToolStripMenuItem
  Public WithEvents _mnuSetLingua_1 As System.Windows.Forms.ToolStripMenuItem
  Public WithEvents _mnuSetLingua_2 As System.Windows.Forms.ToolStripMenuItem
  Public WithEvents _mnuSetLingua_3 As System.Windows.Forms.ToolStripMenuItem
  Public WithEvents _mnuSetLingua_4 As System.Windows.Forms.ToolStripMenuItem
  Public WithEvents mnuLingua As System.Windows.Forms.ToolStripMenuItem
  Public WithEvents mnuSeparatore5 As System.Windows.Forms.ToolStripSeparator
  Public WithEvents mnuOperatori As System.Windows.Forms.ToolStripMenuItem
  Public WithEvents mnuSeparatore6 As System.Windows.Forms.ToolStripSeparator
  Public WithEvents mnuActivities As System.Windows.Forms.ToolStripMenuItem
  Public WithEvents mnuSetReport As System.Windows.Forms.ToolStripMenuItem
  Public WithEvents mnuSeparator11 As System.Windows.Forms.ToolStripSeparator
  Public WithEvents mnuSetConn As System.Windows.Forms.ToolStripMenuItem
  Public WithEvents mnuStrumenti As System.Windows.Forms.ToolStripMenuItem
  Public WithEvents mnuTastieraRemota As System.Windows.Forms.ToolStripMenuItem
  Public WithEvents mnuTelegestione As System.Windows.Forms.ToolStripMenuItem
  Public WithEvents mnuSeparatore7 As System.Windows.Forms.ToolStripSeparator
  Public WithEvents mnuScaricoEventi As System.Windows.Forms.ToolStripMenuItem
  Public WithEvents mnuSeparatore9 As System.Windows.Forms.ToolStripSeparator
  Public WithEvents _mnuBackUp_0 As System.Windows.Forms.ToolStripMenuItem
  Public WithEvents _mnuBackUp_1 As System.Windows.Forms.ToolStripMenuItem
  Public WithEvents mnuSeparator10 As System.Windows.Forms.ToolStripSeparator
  Public WithEvents mnuUpload As System.Windows.Forms.ToolStripMenuItem
  Public WithEvents mnuDownLoad As System.Windows.Forms.ToolStripMenuItem
  Public WithEvents mnuConnessioni As System.Windows.Forms.ToolStripMenuItem
  Public WithEvents mnuWindowTileHorizontal As System.Windows.Forms.ToolStripMenuItem
  Public WithEvents mnuWindowTileVertical As System.Windows.Forms.ToolStripMenuItem
  Public WithEvents mnuWindowCascade As System.Windows.Forms.ToolStripMenuItem

#End Region 


End Class
