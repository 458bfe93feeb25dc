' Declares the fields of the main Windows Forms window: dialogs and toolbar controls, modem and
' serial-line connection settings, addressing values, semaphores and flags, timers, and
' collections of child forms. Only fields and constants appear here. Because the class is Friend,
' its Public members are reachable only from code in the same assembly, so renaming or retyping
' one affects only callers there.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Friend Class frmMain
    Inherits System.Windows.Forms.Form
	Public ToolTip1 As System.Windows.Forms.ToolTip
    Private components As System.ComponentModel.IContainer
	Public dlgCommonDialogOpen As System.Windows.Forms.OpenFileDialog
	Public dlgCommonDialogSave As System.Windows.Forms.SaveFileDialog
	Public dlgCommonDialogPrint As System.Windows.Forms.PrintDialog
	''' <summary>
	''' WithEvents lets methods attach to these controls' events through Handles clauses, and
	''' assigning a new object to such a field moves those handlers from the old object to the new
	''' one.
	''' </summary>
	Friend WithEvents mnuVisToolBarPopup As System.Windows.Forms.ContextMenuStrip
	Friend WithEvents ToBeCompletedToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents tlbGauge As System.Windows.Forms.ToolStrip
	Friend WithEvents prgBarGauge1 As System.Windows.Forms.ToolStripProgressBar
	Friend WithEvents lblGauge1 As System.Windows.Forms.ToolStripLabel
	Friend WithEvents tlbConnessione As System.Windows.Forms.ToolStrip
	Friend WithEvents chkModem As ToolStripCheckBox
	Friend WithEvents cmbPort As System.Windows.Forms.ToolStripComboBox
	Friend WithEvents cmbBps As System.Windows.Forms.ToolStripComboBox
	Friend WithEvents cmdOption As System.Windows.Forms.ToolStripButton
	Friend WithEvents cmdConnessione As System.Windows.Forms.ToolStripButton
	Friend WithEvents cmdLogin As System.Windows.Forms.ToolStripButton
	Friend WithEvents cmdChSessione As System.Windows.Forms.ToolStripButton
	Friend WithEvents TopToolStripPanel As System.Windows.Forms.ToolStripPanel
	Friend WithEvents prgBarGauge As System.Windows.Forms.ToolStripProgressBar
	Friend WithEvents lblGauge As System.Windows.Forms.ToolStripStatusLabel
	Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
	Friend WithEvents mnuWizard As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
	Friend WithEvents tspRepository As System.Windows.Forms.ToolStripButton
	Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents cmdMainConnect As System.Windows.Forms.ToolStripButton
	''' <summary>
	''' A BackgroundWorker runs its DoWork handler on a thread-pool thread, so that handler must not
	''' touch the form's controls directly.
	''' </summary>
	Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker

    Private m_Modello As Pelromex.Utils.PanelModel
    ''' <summary>
    ''' System.Threading.Semaphore wraps an operating-system semaphore, so it holds a handle and can
    ''' be waited on and released from any thread.
    ''' </summary>
    Private semTmr As System.Threading.Semaphore
    Public strServer As String
    Public Disconnect_needed As Boolean
    Public DirectClose As Boolean
    Private m_ProgressMonitor As ProgressMonitor

    Private MainRequest As Short
    Private mPortaDiComunicazione As Short
    Private mStandAloneMode As Boolean
    Private mBaudeRate As Short
    Private mLineaModem As Boolean
    Private mStringaInitA As String	'qui lo stringone di inizializzazione del modem
    Private mStringaInitB As String	'le due parti dell'inizializzazione
    Private mStringaHangUp As String
    Private mStringaCallBack As String
    Private mStringaNumeroTel As String
    Private mMaxTimeCallBack As Short
    Private mMaxTimeConnection As Short
    Private mModemOperationTime As Short
    Private mReadIntervalTimeout As Integer
    Private mReadTotalTimeoutConstant As Integer
    Private mReadTotalTimeoutMultiplier As Integer
    Private mIndirizzoCentrale As String
    Private mIndirizzoModulo As String
    Private mIndirizzoTastiera As Short
    Private mKeyboardSet As Short
    Public bNoSavePar As Boolean	'settata su TRUE non si va a leggere i parametri da file

    Private CCParam As LclCommPar
    Public mIpEndPoint As CE64TDriver.CE64TDrv.LclIpEndPoint
    Public Visualizzata As Boolean
    ''' <summary>
    ''' A Visual Basic Collection indexes from 1, not 0, and compares its string keys without regard
    ''' to case.
    ''' </summary>
    Public frmChildren As Collection
    Private _rptChildren As Dictionary(Of String, System.Windows.Forms.Form)

    Public SemaforoTimer As Boolean
    Public SemaforoAggStato As Boolean

    Public SemAgg As System.Threading.Semaphore
    Public PlantsRepository As CE64Repository.CE64Repository

    ''' <summary>
    ''' These are three distinct Byte codes, 0, 1 and 2, named for querying, setting and resetting a
    ''' semaphore state.
    ''' </summary>
    Private Const SEM_QUERY As Byte = 0
    Private Const SEM_SET As Byte = 1
    Private Const SEM_RESET As Byte = 2

    ''' <summary>
    ''' A single declaration gives both lastSession and oldsess the type Short.
    ''' </summary>
    Private lastSession, oldsess As Short
    Private lastCmd As Short

    ''' <summary>
    ''' Windows Forms timers raise Tick on the UI thread through the message loop, so a Tick handler
    ''' that blocks also delays painting and input.
    ''' </summary>
    Private tmr As System.Windows.Forms.Timer
    Private cnt As Short
    Private mAutoExitOnDisconnected As Boolean

    Private tm As System.Windows.Forms.Timer
    ''' <summary>
    ''' Dim at class level makes these fields Private.
    ''' </summary>
    Dim m_ClientAreaHeight As Integer
    Dim m As RepositoryBrowser.MainForm

End Class
