Partial Friend Class frmMain
    Inherits System.Windows.Forms.Form

    'voce della lista porte per il collegamento LAN: il programma riconosce la LAN da "IP" nel nome della porta
    Private Const PortaLan As String = "TCP/IP"

    ''' <summary>
    ''' Order matters here: shared objects and driver paths are set up first, then the saved window
    ''' position and the port list, then the command line LAN endpoint, menus and timer, and the
    ''' command line actions run last.
    ''' </summary>
    Private Sub frmMain_Load(eventSender As Object, eventArgs As EventArgs) Handles MyBase.Load
        'cartella dei parametri creata da RegisterApplicationIntoRegistry e sua cartella di Backup
        Dim Parametri As String = Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) & "\Programmer Evo\Repository\Parametri\"
        ' An empty value means no position was saved, so the form keeps its designer start
        ' position.
        Dim Sinistra As String = GetSetting("CE64T", "Settings", "MainLeft", "")

        'oggetti usati da tutte le attivita'
        LclCE64DRv = New CE64TDriver.CE64TDrv
        PlantsRepository = New CE64Repository.CE64Repository
        ' The repository is loaded before any command line action below can open or create an
        ' installation.
        PlantsRepository.Load()
        m_ProgressMonitor = New ProgressMonitor(lblGauge1, prgBarGauge1)
        frmChildren = New Collection
        RptChildren = New Dictionary(Of String, System.Windows.Forms.Form)
        ' Each semaphore starts with one free slot, so setSemTmr lets only one caller change
        ' SemaforoTimer at a time.
        SemAgg = New System.Threading.Semaphore(1, 1)
        semTmr = New System.Threading.Semaphore(1, 1)
        tm = New System.Windows.Forms.Timer
        setSemAgg(1)
        ' Raising SemaforoTimer here lets the first CicloLocale tick run GestioneRichieste.
        setSemTmr(1)

        ' The old driver folder sits under the executable. The new one is the per-user Parametri
        ' folder, so DRV_UP_FILE becomes that folder plus "UpLoad.dat".
        OLD_DRV_PATH = IO.Path.Combine(My.Application.Info.DirectoryPath, "CE64DRV") & IO.Path.DirectorySeparatorChar
        NEW_DRV_PATH = Parametri
        OLD_BCK_PATH = OLD_DRV_PATH & "Backup\"
        ' AbilitaMenu and mnuBackUp_Click look for the EEPRnnn.dat backup files in this folder.
        NEW_BCK_PATH = Parametri & "Backup\"
        DRV_UP_FILE = NEW_DRV_PATH & "UpLoad.dat"
        DRV_DN_FILE = NEW_DRV_PATH & "DnLoad.dat"

        'posizione salvata in FormClosed (twips)
        If Sinistra <> "" Then
            StartPosition = FormStartPosition.Manual
            ' FormClosed saves the values in twips, and they are turned back into pixels here.
            SetBounds(Microsoft.VisualBasic.Compatibility.VB6.TwipsToPixelsX(CSng(Sinistra)), Microsoft.VisualBasic.Compatibility.VB6.TwipsToPixelsY(CSng(GetSetting("CE64T", "Settings", "MainTop", "0"))), _
                      Microsoft.VisualBasic.Compatibility.VB6.TwipsToPixelsX(CSng(GetSetting("CE64T", "Settings", "MainWidth", "0"))), Microsoft.VisualBasic.Compatibility.VB6.TwipsToPixelsY(CSng(GetSetting("CE64T", "Settings", "MainHeight", "0"))))
        End If

        First = True
        ' The port list must be filled before the PortaLan entry is selected below.
        aggiornaListaPorte()
        'collegamento LAN dalla riga di comando (-o -t -p -c)
        If LclLanConnectionInfo.Valid Then
            ' The endpoint is handed to the driver before the optional connect at the end of this
            ' method.
            mIpEndPoint = New CE64TDriver.CE64TDrv.LclIpEndPoint
            mIpEndPoint.HostAddress = LclLanConnectionInfo.HostAddress
            mIpEndPoint.Port = LclLanConnectionInfo.HostPort
            mIpEndPoint.AuthenticationPort = LclLanConnectionInfo.AuthenticationPort
            mIpEndPoint.AuthenticationCode = LclLanConnectionInfo.AccessCode
            LclCE64DRv.CE64TDrvIpEndPoint = mIpEndPoint
            CodiceUtenteSessione = LclLanConnectionInfo.AccessCode
        End If
        ImpostaCoolBars()
        ' If PortaLan is not in the list, IndexOf returns -1 and the combo is left with no
        ' selection.
        If LclLanConnectionInfo.Valid Then cmbPort.SelectedIndex = cmbPort.Items.IndexOf(PortaLan)
        ImpostaLingua()
        Text = My.Application.Info.Title
        VisualizzaGaugeBar(False)
        ' AbilitaMenu needs LclCE64DRv, which was created above; it returns early while the driver
        ' is Nothing.
        AbilitaMenu()
        Visualizzata = True
        ' The request timer starts only after setup is complete.
        CicloLocale.Enabled = True
        First = False

        'azioni della riga di comando
        If LclOptions.BackGround Then WindowState = FormWindowState.Minimized
        ' Unknown means the command line asked for no new installation.
        If LclOptions.CreatePlant <> Pelromex.Utils.PanelModel.Unknown Then CaricaImpianto(True, LclOptions.CreatePlant)
        If LclSelectObj.Valid Then CaricaImpianto(False, 0, True, True)
        If LclOptions.VirtualKeyboardMode Then TipoInterfacciaSessione = CE64TDriver.ConsoleType.CE64Tastiera
        ' The Connect button handler is reused, so any installation loaded above is marked to be
        ' sent before connecting.
        If LclOptions.Connect Then cmdMainConnect_Click(cmdMainConnect, EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' The New menu item, toolbar button 1 and the wizard item share this handler. Clicks are
    ''' ignored while background work runs.
    ''' </summary>
    Private Sub mnuNuovo_Click(eventSender As Object, eventArgs As EventArgs) Handles mnuNuovo.Click, _tlbStandard_Button1.Click, mnuWizard.Click
        Dim Modello As Short
        If BkgrndActivity Then Exit Sub
        Modello = ScegliModello()
        ' A cancelled choice returns -1, and then no installation is created.
        If Modello >= 0 Then CaricaImpianto(True, Modello)
    End Sub

    Private Sub mnuApri_Click(eventSender As Object, eventArgs As EventArgs) Handles mnuApri.Click, _tlbStandard_Button2.Click
        If BkgrndActivity Then Exit Sub
        CaricaImpianto(False, 0)
    End Sub

    ''' <summary>
    ''' Chiede il modello della nuova centrale tra quelli supportati (i nomi di ModelliDefender diversi da
    ''' "Unknown"); restituisce il numero del modello, -1 se l'utente annulla.
    ''' </summary>
    Private Function ScegliModello() As Short
        ' The dialog is built in code on each call and disposed at the end.
        Dim Dlg As New Form, Lista As New ComboBox, cmdOK As New Button, cmdAnnulla As New Button
        Dim i As Short
        Dlg.Text = GetLocaleString(IDLingua, "str" & 2062)
        Dlg.FormBorderStyle = FormBorderStyle.FixedDialog
        Dlg.StartPosition = FormStartPosition.CenterParent
        Dlg.MinimizeBox = False : Dlg.MaximizeBox = False : Dlg.ShowInTaskbar = False
        Dlg.ClientSize = New Size(270, 80)
        Lista.Name = "cmbModello"
        Lista.DropDownStyle = ComboBoxStyle.DropDownList
        Lista.DisplayMember = "Name"
        Lista.SetBounds(10, 12, 250, 23)
        For i = 0 To UBound(Pelromex.Utils.ModelliDefender)
            ' Each item stores its array index, so the result is the index in ModelliDefender, not
            ' the list position. For example, if entry 0 is "Unknown", the first list item returns
            ' 1.
            If Pelromex.Utils.ModelliDefender(i) <> "Unknown" Then Lista.Items.Add(New ComboItem(Pelromex.Utils.ModelliDefender(i), i))
        Next
        ' The first model is preselected, so OK always has an item to read.
        Lista.SelectedIndex = 0
        cmdOK.Text = "OK" : cmdOK.DialogResult = DialogResult.OK : cmdOK.SetBounds(104, 46, 75, 24)
        cmdAnnulla.Text = GetLocaleString(IDLingua, "str" & 2063) : cmdAnnulla.DialogResult = DialogResult.Cancel : cmdAnnulla.SetBounds(185, 46, 75, 24)
        Dlg.Controls.AddRange(New Control() {Lista, cmdOK, cmdAnnulla})
        Dlg.AcceptButton = cmdOK
        Dlg.CancelButton = cmdAnnulla
        ' -1 is also returned when the dialog is closed by its title bar.
        ScegliModello = -1
        If Dlg.ShowDialog(Me) = DialogResult.OK Then ScegliModello = CShort(CType(Lista.SelectedItem, ComboItem).Value)
        Dlg.Dispose()
    End Function
End Class
