' Defines a document window that opens inside the main form's MDI area. It also holds the state
' flags, lookup codes and collections that the rest of the class uses, along with the check boxes,
' option buttons, text boxes, spin boxes and group boxes that make up its pages. The constructor
' builds the controls first, then attaches the form to the main form and shows the main form. Only
' after that does it hand off to Form_Initialize_Renamed for further setup. With Option Strict
' Off, the class can use late binding and implicit narrowing conversions throughout.
Option Strict Off

Imports Microsoft.VisualBasic.Compatibility
Imports System.Windows.Forms
Imports ProgrammerEvo.UpObjMeasure

Partial Friend Class frmDocument

    Inherits System.Windows.Forms.Form

    Private InNameEditing As Boolean = False   'È True se si è nella procedura di modifica diretta del nome Documento

    Dim scritturaOK As Boolean = False
    ''' <summary>
    ''' New Integer(11) gives the array an upper bound of 11, so the initializer must supply exactly
    ''' twelve values. Index 0 holds 9001 and index 11 holds 9012; adding or removing a value
    ''' without changing the bound will not compile.
    ''' </summary>
    Dim strStatesCodes() As Integer = New Integer(11) {9001, 9002, 9003, 9004, 9005, 9006, 9007, 9008, 9009, 9010, 9011, 9012}

    Dim mInitialized As Boolean = False
    Dim mMainTreeInitInProgress As Boolean = False

    Dim isclicked2 As Boolean = False
    Dim ii As Integer = 0
    ''' <summary>
    ''' Field initializers run after MyBase.New but before the rest of the constructor body.
    ''' Question therefore receives this form before InitializeComponent has created any of its
    ''' controls.
    ''' </summary>
    Dim Myquestion As Question = New Question(Me)

    Dim last As UpObjMeasure.HTreeItem = Nothing

    ''' <summary>
    ''' This is a Visual Basic Collection, so its items are indexed from 1, not 0.
    ''' </summary>
    Dim typLineeColl As New Collection

    Dim enUpdate As Boolean = False

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        ' The steps must stay in this order. Controls must exist before Form_Initialize_Renamed
        ' can touch them, and the MDI parent is assigned before the main form is shown so the
        ' document opens inside it.
        MyBase.New()

        'Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()
        ' My.Forms.frmMain returns the default instance and creates it if needed. Setting
        ' MdiParent throws unless that form has IsMdiContainer set to True.
        MdiParent = My.Forms.frmMain
        My.Forms.frmMain.Show()
        Form_Initialize_Renamed()
    End Sub

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        ' Disposing is True only when Dispose is called explicitly. On the finalizer path, managed
        ' components are left alone because they may already have been finalized.
        If Disposing Then
            ' The designer's component container is created only when some component needs it, so
            ' it can be Nothing here.
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        ' The base form must run its own cleanup in both paths, so this call stays outside the If
        ' block.
        MyBase.Dispose(Disposing)
    End Sub

    ''' <summary>
    ''' WithEvents lets handlers declared with Handles attach to these fields. Assigning a different
    ''' control to a field moves the handlers to the new instance. The numeric suffixes do not
    ''' follow declaration order.
    ''' </summary>
    Public WithEvents _chkTastieraSuoni_2 As System.Windows.Forms.CheckBox
    Public WithEvents _chkTastieraSuoni_1 As System.Windows.Forms.CheckBox
    Public WithEvents _chkTastieraSuoni_9 As System.Windows.Forms.CheckBox
    Public WithEvents _chkTastieraSuoni_8 As System.Windows.Forms.CheckBox
    Public WithEvents _chkTastieraSuoni_7 As System.Windows.Forms.CheckBox
    Public WithEvents _chkTastieraSuoni_6 As System.Windows.Forms.CheckBox
    Public WithEvents _chkTastieraSuoni_5 As System.Windows.Forms.CheckBox
    Public WithEvents _chkTastieraSuoni_4 As System.Windows.Forms.CheckBox
    Public WithEvents _chkTastieraSuoni_3 As System.Windows.Forms.CheckBox
    Public WithEvents _chkTastieraSuoni_0 As System.Windows.Forms.CheckBox
    Public WithEvents fraOptSuoniTastiera As System.Windows.Forms.GroupBox
    Public WithEvents _picDocument_20 As System.Windows.Forms.Panel
    Public WithEvents _cmdModifica_19 As System.Windows.Forms.Button
    Public WithEvents _optMPE_3 As System.Windows.Forms.RadioButton
    Public WithEvents _optMPE_2 As System.Windows.Forms.RadioButton
    Public WithEvents _optMPE_1 As System.Windows.Forms.RadioButton
    Public WithEvents _optMPE_0 As System.Windows.Forms.RadioButton
    Public WithEvents frmMPE As System.Windows.Forms.GroupBox
    Public WithEvents _chkEscluso_19 As System.Windows.Forms.CheckBox
    Public WithEvents _txtMPE_1 As System.Windows.Forms.TextBox
    Public WithEvents _txtMPE_0 As System.Windows.Forms.TextBox
    Public WithEvents _txtMPE_2 As System.Windows.Forms.TextBox
    Public WithEvents _lblMPE_1 As System.Windows.Forms.Label
    Public WithEvents _lblMPE_0 As System.Windows.Forms.Label
    Public WithEvents _picDocument_19 As System.Windows.Forms.Panel
    ''' <summary>
    ''' NumericUpDown.Value is a Decimal. With Option Strict Off, assigning it to an Integer narrows
    ''' silently, and values with a fraction are rounded.
    ''' </summary>
    Public WithEvents _UpDownTSF_0 As System.Windows.Forms.NumericUpDown
    Public WithEvents _UpDownTSF_1 As System.Windows.Forms.NumericUpDown
    Public WithEvents _lblTSF_3 As System.Windows.Forms.Label
    Public WithEvents _lblTSF_1 As System.Windows.Forms.Label
    Public WithEvents _lblTSF_2 As System.Windows.Forms.Label
    Public WithEvents _lblTSF_0 As System.Windows.Forms.Label
    Public WithEvents fraSF As System.Windows.Forms.GroupBox
    Public WithEvents txtCodiceImp As System.Windows.Forms.TextBox
    Public WithEvents lblCodiceImp As System.Windows.Forms.Label
    Public WithEvents fraCodiceImp As System.Windows.Forms.GroupBox
    Public WithEvents _chkAreaSuoni_9 As System.Windows.Forms.CheckBox
    Public WithEvents _chkAreaSuoni_8 As System.Windows.Forms.CheckBox
    Public WithEvents _chkAreaSuoni_7 As System.Windows.Forms.CheckBox
    Public WithEvents _chkAreaSuoni_6 As System.Windows.Forms.CheckBox
    Public WithEvents _chkAreaSuoni_5 As System.Windows.Forms.CheckBox
    Public WithEvents _chkAreaSuoni_4 As System.Windows.Forms.CheckBox
    Public WithEvents _chkAreaSuoni_3 As System.Windows.Forms.CheckBox
    Public WithEvents _chkAreaSuoni_2 As System.Windows.Forms.CheckBox
    Public WithEvents _chkAreaSuoni_1 As System.Windows.Forms.CheckBox
    Public WithEvents _chkAreaSuoni_0 As System.Windows.Forms.CheckBox
    Public WithEvents _fraOptArea_4 As System.Windows.Forms.GroupBox
    Public WithEvents _txtArea_0 As System.Windows.Forms.TextBox
    Public WithEvents _chkOptArea_11 As System.Windows.Forms.CheckBox
    Public WithEvents _chkOptArea_12 As System.Windows.Forms.CheckBox
    Public WithEvents _chkOptArea_13 As System.Windows.Forms.CheckBox
    Public WithEvents _UpDownArea_4 As System.Windows.Forms.NumericUpDown
    Public WithEvents _UpDownArea_5 As System.Windows.Forms.NumericUpDown
    Public WithEvents _UpDownArea_6 As System.Windows.Forms.NumericUpDown
    Public WithEvents _UpDownArea_7 As System.Windows.Forms.NumericUpDown
    Public WithEvents _lblArea_10 As System.Windows.Forms.Label
    Public WithEvents _lblArea_11 As System.Windows.Forms.Label
    Public WithEvents _lblArea_12 As System.Windows.Forms.Label
    Public WithEvents _lblArea_13 As System.Windows.Forms.Label
    Public WithEvents _lblArea_14 As System.Windows.Forms.Label
    Public WithEvents _lblArea_15 As System.Windows.Forms.Label
    Public WithEvents _fraOptArea_2 As System.Windows.Forms.GroupBox
    Public WithEvents _cmdAggiorna_1 As System.Windows.Forms.Button
    Public WithEvents _chkOptArea_7 As System.Windows.Forms.CheckBox
    Public WithEvents _txtArea_7 As System.Windows.Forms.TextBox
    Public WithEvents _chkOptArea_10 As System.Windows.Forms.CheckBox
    Public WithEvents _chkOptArea_9 As System.Windows.Forms.CheckBox
    Public WithEvents _chkOptArea_8 As System.Windows.Forms.CheckBox
    Public WithEvents _lblArea_9 As System.Windows.Forms.Label
    Public WithEvents _fraOptArea_0 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' This check box is the last control field declared here. Any control the designer creates
    ''' must have a matching field in this list before code can reference it by name.
    ''' </summary>
    Public WithEvents _chkArea_7 As System.Windows.Forms.CheckBox
End Class
