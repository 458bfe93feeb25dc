<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmModemOption
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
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
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Public WithEvents _lblOpzione_0 As System.Windows.Forms.Label
    Public WithEvents txtInitA As System.Windows.Forms.TextBox
    Public WithEvents _lblOpzione_1 As System.Windows.Forms.Label
    Public WithEvents txtInitB As System.Windows.Forms.TextBox
    Public WithEvents _lblOpzione_2 As System.Windows.Forms.Label
    Public WithEvents txtHangUp As System.Windows.Forms.TextBox
    Public WithEvents _lblOpzione_3 As System.Windows.Forms.Label
    Public WithEvents txtCallBack As System.Windows.Forms.TextBox
    Public WithEvents _lblOpzione_4 As System.Windows.Forms.Label
    Public WithEvents txtNumeroTel As System.Windows.Forms.TextBox
    Public WithEvents _lblOpzione_5 As System.Windows.Forms.Label
    Public WithEvents updTimeCallBack As System.Windows.Forms.NumericUpDown
    Public WithEvents _lblOpzione_6 As System.Windows.Forms.Label
    Public WithEvents updTimeConnection As System.Windows.Forms.NumericUpDown
    Public WithEvents _lblOpzione_7 As System.Windows.Forms.Label
    Public WithEvents txtHost As System.Windows.Forms.TextBox
    Public WithEvents _lblOpzione_8 As System.Windows.Forms.Label
    Public WithEvents updPort As System.Windows.Forms.NumericUpDown
    Public WithEvents _lblOpzione_9 As System.Windows.Forms.Label
    Public WithEvents updAuthPort As System.Windows.Forms.NumericUpDown
    Public WithEvents cmdOK As System.Windows.Forms.Button
    Public WithEvents cmdAnnulla As System.Windows.Forms.Button
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me._lblOpzione_0 = New System.Windows.Forms.Label()
        Me.txtInitA = New System.Windows.Forms.TextBox()
        Me._lblOpzione_1 = New System.Windows.Forms.Label()
        Me.txtInitB = New System.Windows.Forms.TextBox()
        Me._lblOpzione_2 = New System.Windows.Forms.Label()
        Me.txtHangUp = New System.Windows.Forms.TextBox()
        Me._lblOpzione_3 = New System.Windows.Forms.Label()
        Me.txtCallBack = New System.Windows.Forms.TextBox()
        Me._lblOpzione_4 = New System.Windows.Forms.Label()
        Me.txtNumeroTel = New System.Windows.Forms.TextBox()
        Me._lblOpzione_5 = New System.Windows.Forms.Label()
        Me.updTimeCallBack = New System.Windows.Forms.NumericUpDown()
        Me._lblOpzione_6 = New System.Windows.Forms.Label()
        Me.updTimeConnection = New System.Windows.Forms.NumericUpDown()
        Me._lblOpzione_7 = New System.Windows.Forms.Label()
        Me.txtHost = New System.Windows.Forms.TextBox()
        Me._lblOpzione_8 = New System.Windows.Forms.Label()
        Me.updPort = New System.Windows.Forms.NumericUpDown()
        Me._lblOpzione_9 = New System.Windows.Forms.Label()
        Me.updAuthPort = New System.Windows.Forms.NumericUpDown()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.cmdAnnulla = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'stringhe del modem, numero, tempi di richiamata e punto di accesso IP (Param.dat)
        '
        Me._lblOpzione_0.Location = New System.Drawing.Point(12, 15) : Me._lblOpzione_0.Size = New System.Drawing.Size(190, 17) : Me._lblOpzione_0.Name = "_lblOpzione_0" : Me._lblOpzione_0.Tag = "2069" : Me._lblOpzione_0.Text = "Inizializzazione modem A"
        Me.txtInitA.Location = New System.Drawing.Point(208, 12) : Me.txtInitA.Size = New System.Drawing.Size(200, 20) : Me.txtInitA.Name = "txtInitA" : Me.txtInitA.TabIndex = 0
        Me._lblOpzione_1.Location = New System.Drawing.Point(12, 43) : Me._lblOpzione_1.Size = New System.Drawing.Size(190, 17) : Me._lblOpzione_1.Name = "_lblOpzione_1" : Me._lblOpzione_1.Tag = "2070" : Me._lblOpzione_1.Text = "Inizializzazione modem B"
        Me.txtInitB.Location = New System.Drawing.Point(208, 40) : Me.txtInitB.Size = New System.Drawing.Size(200, 20) : Me.txtInitB.Name = "txtInitB" : Me.txtInitB.TabIndex = 1
        Me._lblOpzione_2.Location = New System.Drawing.Point(12, 71) : Me._lblOpzione_2.Size = New System.Drawing.Size(190, 17) : Me._lblOpzione_2.Name = "_lblOpzione_2" : Me._lblOpzione_2.Tag = "2071" : Me._lblOpzione_2.Text = "Stringa di riaggancio"
        Me.txtHangUp.Location = New System.Drawing.Point(208, 68) : Me.txtHangUp.Size = New System.Drawing.Size(200, 20) : Me.txtHangUp.Name = "txtHangUp" : Me.txtHangUp.TabIndex = 2
        Me._lblOpzione_3.Location = New System.Drawing.Point(12, 99) : Me._lblOpzione_3.Size = New System.Drawing.Size(190, 17) : Me._lblOpzione_3.Name = "_lblOpzione_3" : Me._lblOpzione_3.Tag = "2072" : Me._lblOpzione_3.Text = "Stringa di richiamata"
        Me.txtCallBack.Location = New System.Drawing.Point(208, 96) : Me.txtCallBack.Size = New System.Drawing.Size(200, 20) : Me.txtCallBack.Name = "txtCallBack" : Me.txtCallBack.TabIndex = 3
        Me._lblOpzione_4.Location = New System.Drawing.Point(12, 127) : Me._lblOpzione_4.Size = New System.Drawing.Size(190, 17) : Me._lblOpzione_4.Name = "_lblOpzione_4" : Me._lblOpzione_4.Tag = "2073" : Me._lblOpzione_4.Text = "Numero di telefono"
        Me.txtNumeroTel.Location = New System.Drawing.Point(208, 124) : Me.txtNumeroTel.Size = New System.Drawing.Size(200, 20) : Me.txtNumeroTel.Name = "txtNumeroTel" : Me.txtNumeroTel.TabIndex = 4
        Me._lblOpzione_5.Location = New System.Drawing.Point(12, 155) : Me._lblOpzione_5.Size = New System.Drawing.Size(190, 17) : Me._lblOpzione_5.Name = "_lblOpzione_5" : Me._lblOpzione_5.Tag = "2074" : Me._lblOpzione_5.Text = "Tempo massimo richiamata (s)"
        Me.updTimeCallBack.Location = New System.Drawing.Point(208, 152) : Me.updTimeCallBack.Size = New System.Drawing.Size(200, 20) : Me.updTimeCallBack.Name = "updTimeCallBack" : Me.updTimeCallBack.TabIndex = 5
        Me.updTimeCallBack.Minimum = New Decimal(0) : Me.updTimeCallBack.Maximum = New Decimal(32767)
        Me._lblOpzione_6.Location = New System.Drawing.Point(12, 183) : Me._lblOpzione_6.Size = New System.Drawing.Size(190, 17) : Me._lblOpzione_6.Name = "_lblOpzione_6" : Me._lblOpzione_6.Tag = "2075" : Me._lblOpzione_6.Text = "Tempo massimo connessione (s)"
        Me.updTimeConnection.Location = New System.Drawing.Point(208, 180) : Me.updTimeConnection.Size = New System.Drawing.Size(200, 20) : Me.updTimeConnection.Name = "updTimeConnection" : Me.updTimeConnection.TabIndex = 6
        Me.updTimeConnection.Minimum = New Decimal(0) : Me.updTimeConnection.Maximum = New Decimal(32767)
        Me._lblOpzione_7.Location = New System.Drawing.Point(12, 211) : Me._lblOpzione_7.Size = New System.Drawing.Size(190, 17) : Me._lblOpzione_7.Name = "_lblOpzione_7" : Me._lblOpzione_7.Tag = "2076" : Me._lblOpzione_7.Text = "Indirizzo IP"
        Me.txtHost.Location = New System.Drawing.Point(208, 208) : Me.txtHost.Size = New System.Drawing.Size(200, 20) : Me.txtHost.Name = "txtHost" : Me.txtHost.TabIndex = 7
        Me._lblOpzione_8.Location = New System.Drawing.Point(12, 239) : Me._lblOpzione_8.Size = New System.Drawing.Size(190, 17) : Me._lblOpzione_8.Name = "_lblOpzione_8" : Me._lblOpzione_8.Tag = "2077" : Me._lblOpzione_8.Text = "Porta"
        Me.updPort.Location = New System.Drawing.Point(208, 236) : Me.updPort.Size = New System.Drawing.Size(200, 20) : Me.updPort.Name = "updPort" : Me.updPort.TabIndex = 8
        Me.updPort.Minimum = New Decimal(0) : Me.updPort.Maximum = New Decimal(65535)
        Me._lblOpzione_9.Location = New System.Drawing.Point(12, 267) : Me._lblOpzione_9.Size = New System.Drawing.Size(190, 17) : Me._lblOpzione_9.Name = "_lblOpzione_9" : Me._lblOpzione_9.Tag = "2078" : Me._lblOpzione_9.Text = "Porta di autenticazione"
        Me.updAuthPort.Location = New System.Drawing.Point(208, 264) : Me.updAuthPort.Size = New System.Drawing.Size(200, 20) : Me.updAuthPort.Name = "updAuthPort" : Me.updAuthPort.TabIndex = 9
        Me.updAuthPort.Minimum = New Decimal(-1) : Me.updAuthPort.Maximum = New Decimal(65535)
        Me.cmdOK.Location = New System.Drawing.Point(240, 300) : Me.cmdOK.Size = New System.Drawing.Size(82, 24) : Me.cmdOK.Name = "cmdOK" : Me.cmdOK.TabIndex = 10 : Me.cmdOK.Text = "OK"
        Me.cmdAnnulla.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdAnnulla.Location = New System.Drawing.Point(326, 300) : Me.cmdAnnulla.Size = New System.Drawing.Size(82, 24) : Me.cmdAnnulla.Name = "cmdAnnulla" : Me.cmdAnnulla.TabIndex = 11 : Me.cmdAnnulla.Tag = "2063" : Me.cmdAnnulla.Text = "Annulla"
        '
        'frmModemOption
        '
        Me.AcceptButton = Me.cmdOK
        Me.CancelButton = Me.cmdAnnulla
        Me.ClientSize = New System.Drawing.Size(420, 336)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me._lblOpzione_0, Me.txtInitA, Me._lblOpzione_1, Me.txtInitB, Me._lblOpzione_2, Me.txtHangUp, Me._lblOpzione_3, Me.txtCallBack, Me._lblOpzione_4, Me.txtNumeroTel, Me._lblOpzione_5, Me.updTimeCallBack, Me._lblOpzione_6, Me.updTimeConnection, Me._lblOpzione_7, Me.txtHost, Me._lblOpzione_8, Me.updPort, Me._lblOpzione_9, Me.updAuthPort, Me.cmdOK, Me.cmdAnnulla})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.Name = "frmModemOption"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Tag = "2068"
        Me.Text = "Opzioni di connessione"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
#End Region
End Class
