' Saves, loads, exports and imports panel configurations for the main form, and exposes the
' communication and session settings that the driver object LclCE64DRv uses. SalvaImpianto and
' EsportaImpianto build an XML frame from the matching repository plant, write the panel file
' through Salva, register the plant in PlantsRepository and copy the DAT file next to the
' repository XML. CaricaImpianto and ImportaImpianto pick a free child number, add the panel to
' ElencoCentrali, load it, drop any panel whose family is not DEFENDER, and then call
' ImpostaNuovoImpianto. Long operations mark themselves busy through BkgrndActivity, the gauge bar
' and setSemTmr/setSemAgg with 2, and release with 1. Most properties keep a cached field and
' write it into the driver on every get and set.
#Region "Imports"

#Region "System"

Imports System
Imports System.Math
Imports System.Type
Imports System.IO
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6

#End Region

#Region "Pelromex"

Imports Pelromex.Utils

#End Region

#Region "ProgrammerEvo"

Imports ProgrammerEvo.MyStrings

#End Region

#Region "CE64TDriver"

Imports CE64TDriver
Imports CE64TDriver.PalSwitches
Imports CE64TDriver.CE64DrvCEInterface
Imports CE64TDriver.CE64DRVLanInterface
Imports CE64TDriver.CE64DRVModemInterface
Imports CE64TDriver.CE64Strutture
Imports CE64TDriver.CE64TDrv
Imports System.Net

#End Region

#End Region 'Imports

Partial Friend Class frmMain
	Inherits System.Windows.Forms.Form
	
#Region "Routine comuni fra i form"
	
    ''' <summary>
    ''' Returns False only when the user cancels the save dialog and True otherwise. With
    ''' RepositoryOnly the dialog, gauge and busy marking are skipped, the panel is written to a
    ''' temporary file, copied into the repository, and the temporary file is deleted so that
    ''' NomeFile is unchanged afterwards.
    ''' </summary>
    Public Function SalvaImpianto(ByVal DlgBox As Boolean, Optional ByVal isManual As Boolean = True, Optional ByVal RepositoryOnly As Boolean = False) As Boolean
		Dim sFunName As String = "SalvaImpianto inizio"
        Dim XmlPlant As CE64Repository.CE64Plant = Nothing

        ADebug(sFunName)
        If Not RepositoryOnly Then
            ' A panel that has never been saved has no file name, so the dialog is forced even
            ' when the caller passed False.
            If CentraleCorrente.NomeFile = "" Then DlgBox = True
            If DlgBox Then
                With dlgCommonDialogSave
                    .FileName = ""
                    .Title = GetLocaleString(IDLingua, "str" & 9024)
                    .InitialDirectory = My.Application.Info.DirectoryPath
                    .DefaultExt = "dat"
                    .Filter = GetLocaleString(IDLingua, "str" & 1500)
                    .FilterIndex = 0
                    .OverwritePrompt = True
                    If (.ShowDialog() = Windows.Forms.DialogResult.Cancel) Then Return False
                    ' The chosen name is stored only on an existing panel; with no current panel
                    ' the whole save block below is skipped.
                    If Not CentraleCorrente Is Nothing Then CentraleCorrente.NomeFile = .FileName
                End With
            End If
            ' The matching release further down tests isManual alone, not RepositoryOnly.
            If isManual Then
                Call fmainform.VisualizzaGaugeBar(True)
                BkgrndActivity = True
                Call setSemTmr(2) 'registro che c'č in corso l'attivitą
                Call setSemAgg(2) 'registro che c'č in corso l'attivitą
            End If
        End If

        If Not CentraleCorrente Is Nothing Then
            Dim IpKeyCurr As String = Me.IpKey
            ' The plant is looked up by the form's IpKey. When it is missing and the key is not
            ' empty, a new plant is built from that key and the panel name. An empty key leaves
            ' XmlPlant as Nothing, which clears XNode and skips every repository step below.
            XmlPlant = PlantsRepository.GetPlant(IpKeyCurr)
            If XmlPlant Is Nothing Then
                If IpKeyCurr <> String.Empty Then
                    XmlPlant = New CE64Repository.CE64Plant(IpKeyCurr, CentraleCorrente.Nome)
                End If
            End If
            If Not XmlPlant Is Nothing Then
                CentraleCorrente.XNode = XmlPlant.CreateXmlFrame
            Else
                CentraleCorrente.XNode = Nothing
            End If
            ' With still no file name, as in a RepositoryOnly save of a panel that was never
            ' saved, the repository supplies the folder and record key. For example, folder C:\Rep
            ' and key K1 give C:\Rep\K1.dat.
            If CentraleCorrente.NomeFile = "" Then
                Dim FolderName As String = ""
                Dim RecordKey As String = ""
                If CE64Repository.CE64Repository.GetPlantFolderAndFileNames(Me.IpKey, FolderName, RecordKey, True) Then
                    CentraleCorrente.NomeFile = FolderName & "\" & RecordKey & ".dat"
                End If
            End If
            If CentraleCorrente.NomeFile <> "" Then
                ' The target folder is created first, so that Salva writes into a folder that
                ' already exists.
                If Not Directory.Exists(Path.GetDirectoryName(CentraleCorrente.NomeFile)) Then
                    Directory.CreateDirectory(Path.GetDirectoryName(CentraleCorrente.NomeFile))
                End If
                ' The user's path is kept so it can be put back after a temporary file is used for
                ' a repository-only save.
                Dim PreservedNomeFile As String = CentraleCorrente.NomeFile
                If RepositoryOnly Then CentraleCorrente.NomeFile = Path.GetTempFileName()
                ' Progress UI updates are turned off only for the length of Salva.
                m_ProgressMonitor.UpdateUI = False
                CentraleCorrente.Salva(m_ProgressMonitor)
                m_ProgressMonitor.UpdateUI = True
                If Not XmlPlant Is Nothing Then
                    PlantsRepository.Add(XmlPlant)
                    PlantsRepository.Save()
                    ' The repository DAT path is the plant's last XML path with ".XML" replaced,
                    ' so D:\Rep\P1.XML becomes D:\Rep\P1.DAT. Replace is case-sensitive, so only
                    ' an upper-case extension is changed.
                    Dim RepositoryDatFileName As String = IO.Path.Combine(XmlPlant.LastFolderName, XmlPlant.LastXmlFileName)
                    RepositoryDatFileName = RepositoryDatFileName.Replace(".XML", ".DAT")
                    ' The names are compared ignoring case, so a file is never copied onto itself
                    ' when the panel was saved straight into the repository.
                    If Not RepositoryDatFileName.Equals(CentraleCorrente.NomeFile, StringComparison.InvariantCultureIgnoreCase) Then
                        File.Copy(CentraleCorrente.NomeFile, RepositoryDatFileName, True)
                    End If
                End If
                ' The temporary file has already been copied, so it is removed and the panel
                ' points at the user's file again.
                If RepositoryOnly Then
                    File.Delete(CentraleCorrente.NomeFile)
                    CentraleCorrente.NomeFile = PreservedNomeFile
                End If
            End If
        End If
        If isManual Then
            Call fmainform.VisualizzaGaugeBar(False)
            BkgrndActivity = False 'registro che non c'č piu attivitą
            Call setSemTmr(1) 'libero il semaforo
            Call setSemAgg(1) 'libero il semaforo
        End If
        ' After any save, if a configuration must reach the device, the panel is marked modified
        ' and a connection is made if needed. With driver connection enabled, a session is started
        ' directly; otherwise the connect button's click is simulated. Sending then starts only if
        ' the panel ends up connected.
        If ShallSendConfigurationToDevice() Then
            CentraleCorrente.Modificato = True
            If CentraleCorrente.Connessa = False Then
                If LclCE64DRv.CE64TDrvConnessioneAbilitata = True Then
                    AttivaSessione(True)
                Else
                    cmdMainConnect.PerformClick()
                End If
            End If
            If CentraleCorrente.Connessa = True Then
                InviaPresente()
                StartSendingConfigurationToDevice()
            End If
        End If
        sFunName = "SalvaImpianto fine"
        ADebug(sFunName)
        Return True
    End Function
	
    ''' <summary>
    ''' Nuovo builds an empty panel for Model. Otherwise an existing DAT file is loaded, taken from
    ''' the repository when use_repository is set, or else from an open dialog. Every path that
    ''' returns early does so before the panel is set up, except the family check, which removes the
    ''' panel it has just added.
    ''' </summary>
    Public Sub CaricaImpianto(ByVal Nuovo As Boolean, ByVal Model As Byte, Optional ByVal use_repository As Boolean = False, Optional ByVal exit_if_no_repository As Boolean = False)
		Dim Centra As New CCentrale
		Dim c As Integer
		
		c = 0
		' Finds the smallest number from 1 that is not yet a child form key. With children "1" and
		' "2" the result is 3. The loop stops at 1000 even if that key is also taken.
		Do 
			c = c + 1
        Loop While (Me.frmChildren.Contains(CStr(c)) = True) And (c < 1000)
		'determino il numero in modo che sia libero
		Centra.Numero = c
		Centra.Nuovo = Nuovo
		If Nuovo Then 
			'Impianto Nuovo
			Centra.ModelloCentrale = Model
			Centra.NomeFile = ""
			' The default name is the trimmed localized text followed by a space and the number,
			' so panel 3 ends in " 3". Nome is set to the same text.
			Centra.Descrizione = Trim(GetLocaleString(IDLingua, "str" & 1050)) & " " & CStr(Centra.Numero)
			Centra.Nome = Centra.Descrizione
            ' Aggiungi returns the panel that becomes current and may return Nothing, which is why
            ' the setup below is guarded.
            CentraleCorrente = ElencoCentrali.Aggiungi(Centra)
            Call VisualizzaGaugeBar(True)
            If Not CentraleCorrente Is Nothing Then
                ' The model is applied first, then the structure is created, then the on-board
                ' outputs are set on that structure.
                AggiornaModello(Model)
                CentraleCorrente.CreaStruttura()
                CentraleCorrente.ImpostaUsciteOnBoard()
            End If
            Call VisualizzaGaugeBar(False)
        Else
            'carimento impianto gia esistente
            Centra.NomeFile = ""
            If use_repository Then
                Dim FolderName As String = ""
                Dim RecordKey As String = ""
                ' Unlike SalvaImpianto, the lookup passes False and builds the path with an
                ' upper-case ".DAT" through Path.Combine. When no record exists,
                ' exit_if_no_repository returns silently with nothing added; otherwise control
                ' falls through to the open dialog.
                If CE64Repository.CE64Repository.GetPlantFolderAndFileNames(Me.IpKey, FolderName, RecordKey, False) Then
                    Centra.NomeFile = IO.Path.Combine(FolderName, RecordKey & ".DAT")
                Else
                    If exit_if_no_repository Then
                        Return
                    End If
                End If
            End If
            If Centra.NomeFile = "" Then
                With dlgCommonDialogOpen
                    .Title = GetLocaleString(IDLingua, "str" & 9024)
                    .InitialDirectory = My.Application.Info.DirectoryPath
                    .DefaultExt = "dat"
                    .Filter = GetLocaleString(IDLingua, "str" & 1500)
                    .FilterIndex = 0
                    .ShowReadOnly = False
                    If (.ShowDialog = DialogResult.Cancel) Then Exit Sub
                    ' The extension test compares the last three characters exactly, so
                    ' "PLANT.DAT" is rejected with a message, and nothing is added.
                    If Strings.Right(.FileName, 3) <> "dat" Then
                        MsgBox(GetLocaleString(IDLingua, "str" & 8001), MsgBoxStyle.OkOnly, My.Application.Info.Title)
                        Exit Sub
                    End If
                    'fa riferimento alla centrale appena costruita
                    Centra.NomeFile = .FileName
                End With
            End If
            ' The panel is added to the list before loading, so a rejected family has to be
            ' removed again with Elimina.
            CentraleCorrente = ElencoCentrali.Aggiungi(Centra)
            Call VisualizzaGaugeBar(True)
            If Not CentraleCorrente Is Nothing Then
                CentraleCorrente.Carica(m_ProgressMonitor)
                CentraleCorrente.VerificaDatiCaricati()
                ' Only DEFENDER panels are kept. Any other family is removed from the list right
                ' after loading, and nothing further is set up.
                If GetFamigliaCentrale(CentraleCorrente.ModelloCentrale) <> PanelFamily.DEFENDER Then
                    MsgBox(GetLocaleString(IDLingua, "str" & 1611), MsgBoxStyle.OkOnly, My.Application.Info.Title)
                    ElencoCentrali.Elimina(CentraleCorrente.Numero)
                    Call VisualizzaGaugeBar(False)
                    Centra = Nothing
                    Exit Sub
                End If
            End If
            Call VisualizzaGaugeBar(False)
        End If
		' nella carica e nella creazione da nuovo
		' tutte le componenti vanno inviate
		Call SetToBeSend(True)
        ' Only new panels are flagged. A rejected load has already left the method, so Centra is
        ' still set here.
        If Nuovo And (Not Centra Is Nothing) Then
            Centra.IsEvoPlant = True
        End If
        Centra = Nothing
		
        ' The new panel is set up before the child forms are frozen.
        ImpostaNuovoImpianto()

        'congela tutti i child...lasciando quello attivo libero...Attenzione!!! candidato ad errori
        Call BloccaChildForm(True)
	End Sub
	
    ''' <summary>
    ''' Runs only while First is set. It loads the saved port settings, then pushes the port and
    ''' speed indices into the combos, assigning each one only when it differs from the current
    ''' selection.
    ''' </summary>
    Private Sub ImpostaCoolBars()
        ''Legge la Config da Registry
        If First Then
            Call LeggiParametriCom()
            ''Carica le config nelle Coolbar
            If cmbPort.SelectedIndex <> mPortaDiComunicazione Then
                cmbPort.SelectedIndex = mPortaDiComunicazione
            End If
            If cmbBps.SelectedIndex <> mBaudeRate Then
                cmbBps.SelectedIndex = mBaudeRate
            End If
            chkModem.Checked = mLineaModem
        End If
    End Sub
	
    Private Sub tlbStandard_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles tlbStandard.MouseDown
        ' Integer-dividing the button flags by &H100000 turns the left button into 1 and the right
        ' button into 2, matching the constants compared below. Shift, X and Y are converted in
        ' the same way.
        Dim Button As Short = eventArgs.Button \ &H100000
        Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
        Dim X As Single = VB6.PixelsToTwipsX(eventArgs.X)
        Dim Y As Single = VB6.PixelsToTwipsY(eventArgs.Y)

        'UPGRADE_NOTE: Se CentraleCorrente č aggiornato impossible eseguire la copia profonda della variabile per scoprire la sua classe predefinita. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
        If CentraleCorrente Is Nothing Then
            Exit Sub
        End If
        If Not CentraleCorrente Is Nothing Then
            ' The toolbar menu pops up only when no background work is running and the panel is
            ' not connected.
            If Not (BkgrndActivity Or CentraleCorrente.Connessa) Then
                If Button = VB6.MouseButtonConstants.RightButton Then
                    PopupMenu(Me.mnuVisToolBar)
                End If
            End If
        End If
    End Sub
	
    Private Sub tlbVisualizza_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles tlbVisualizza.MouseDown
        Dim Button As Short = eventArgs.Button \ &H100000
        Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
        Dim X As Single = VB6.PixelsToTwipsX(eventArgs.X)
        Dim Y As Single = VB6.PixelsToTwipsY(eventArgs.Y)

        'UPGRADE_NOTE: Se CentraleCorrente č aggiornato impossible eseguire la copia profonda della variabile per scoprire la sua classe predefinita. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
        If Not CentraleCorrente Is Nothing Then
            If Not (BkgrndActivity Or CentraleCorrente.Connessa) Then
                If Button = VB6.MouseButtonConstants.RightButton Then
                    PopupMenu(Me.mnuVisToolBar)
                End If
            End If
        End If
    End Sub

    'UPGRADE_WARNING: L'evento tlbVisualizza.ButtonClick può essere attivato da _tlbVisualizza_Button2.Click Clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="2EED02CB-5C0E-4DC1-AE94-4FAA3A30F51A"'
	Private Sub tlbVisualizza_ButtonClick(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles _tlbVisualizza_Button1.Click, _tlbVisualizza_Button2.Click, _tlbVisualizza_Button3.Click, _tlbVisualizza_Button4.Click
		' The view index is the clicked button's position among its owner's items, so the first
		' button selects large icons. Clicks are ignored while background work runs.
		Dim Button As System.Windows.Forms.ToolStripButton = CType(eventSender, System.Windows.Forms.ToolStripItem)
		Dim Index As Short
		If Not BkgrndActivity Then
			Index = Button.Owner.Items.IndexOf(Button)
			Call SetVisMenu(Index)
		End If
	End Sub
	
	''' <summary>
	''' Clears every view check in the menu and toolbar, then re-checks the item at Index only when
	''' there is a current panel. Index 0 gives large icons with 32-pixel tree rows and an indent of
	''' 12; any other index gives small icons with 16-pixel rows and an indent of 6. The trees and
	''' picture are then rebuilt.
	''' </summary>
	Public Sub SetVisMenu(ByRef Index As Short)
		Dim frmCentraleAttiva As frmDocument = Nothing
		Dim vType As System.Windows.Forms.View
        Dim mnuIndex As System.Windows.Forms.ToolStripMenuItem
        Dim tlbIndex As System.Windows.Forms.ToolStripButton
        For Each mnuIndex In Me.mnuVisTipo
            mnuIndex.Checked = False
        Next
        For Each tlbIndex In Me.tlbVisualizza.Items
            tlbIndex.Checked = False
        Next
        If Not CentraleCorrente Is Nothing Then
            ' The child form is looked up by the panel number as a string key, the same key used
            ' when free numbers are chosen.
            frmCentraleAttiva = CType(Me.frmChildren.Item(CStr(CentraleCorrente.Numero)), frmDocument)
            ' IIf evaluates both branches and returns Object, so CInt converts the chosen enum
            ' value back for the View assignment.
            vType = CInt(IIf(Index = 0, Windows.Forms.View.LargeIcon, Windows.Forms.View.SmallIcon))
            frmCentraleAttiva.lsvwDocument.View = vType
            Call frmCentraleAttiva.SetupImages(vType)
            Me.mnuVisTipo.Item(Index).Checked = True
            CType(Me.tlbVisualizza.Items.Item(Index), System.Windows.Forms.ToolStripButton).Checked = True
            If Index = 0 Then
                frmCentraleAttiva.trvwCentrale.ItemHeight = 32
                frmCentraleAttiva.trvwCentrale.Indent = 12
                frmCentraleAttiva.trvwHardWare.ItemHeight = 32
                'UPGRADE_ISSUE: Impossibile trovare l'oggetto frmCentraleAttiva.pboImages. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="A9E4979A-37FA-4718-9994-97DD76ED70A7"'
                frmCentraleAttiva.trvwHardWare.Indent = 12
            Else
                frmCentraleAttiva.trvwCentrale.ItemHeight = 16
                frmCentraleAttiva.trvwCentrale.Indent = 6
                frmCentraleAttiva.trvwHardWare.ItemHeight = 16
                'UPGRADE_ISSUE: Impossibile trovare l'oggetto frmCentraleAttiva.pboImages. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="A9E4979A-37FA-4718-9994-97DD76ED70A7"'
                frmCentraleAttiva.trvwHardWare.Indent = 6
            End If
            Call frmCentraleAttiva.InitTreeCentrale()
            Call frmCentraleAttiva.InitTreeHardWare()
            Call frmCentraleAttiva.InitPicDocument()
        End If
    End Sub
	
	
	''' <summary>
	''' Writes the current panel to a user-chosen file. A ".xml" name produces a DAT file plus a
	''' repository-style XML beside it; any other extension goes through Esporta. Cancelling the
	''' dialog leaves before any busy marking.
	''' </summary>
	Public Sub EsportaImpianto()
		With dlgCommonDialogSave
			.Title = GetLocaleString(IDLingua, "str" & 9024)
			.FileName = ""
			.InitialDirectory = My.Application.Info.DirectoryPath
			.DefaultExt = "xml"
			.Filter = "xml file|*.xml|txt file|*.txt|All files|*.*"
			.FilterIndex = 0
			.OverwritePrompt = True
			If .ShowDialog() = Windows.Forms.DialogResult.Cancel Then Exit Sub
			If Not CentraleCorrente Is Nothing Then CentraleCorrente.NomeExpFile = .FileName
		End With
		
        Call fmainform.VisualizzaGaugeBar(True)
        BkgrndActivity = True
        Call setSemTmr(2) 'registro che c'č in corso l'attivitą
        Call setSemAgg(2) 'registro che c'č in corso l'attivitą
        ' The extension test is case-sensitive, so "Site.XML" takes the Esporta branch.
        If Path.GetExtension(dlgCommonDialogSave.FileName) = ".xml" Then
            If Not CentraleCorrente Is Nothing Then
                Dim XmlPlant As CE64Repository.CE64Plant
                Dim plantid As String = Me.IpKey
                Dim inRepository As Boolean = True
                ' The IpKey value is replaced by an empty string before the lookup. An empty
                ' plantid afterwards counts as "not in the repository", and the chosen file path
                ' is then used as the plant id.
                plantid = "" 'o restituisce la plantid corrente o "" o un nome file, se non trova nel repository
                XmlPlant = PlantsRepository.GetPlant(plantid)
                If plantid = "" Then
                    inRepository = False
                    plantid = dlgCommonDialogSave.FileName
                End If
                If XmlPlant Is Nothing Then
                    If plantid <> String.Empty Then
                        XmlPlant = New CE64Repository.CE64Plant(plantid, CentraleCorrente.Nome)
                    End If
                End If
                If Not XmlPlant Is Nothing Then
                    CentraleCorrente.XNode = XmlPlant.CreateXmlFrame
                Else
                    CentraleCorrente.XNode = Nothing
                End If
                ' The DAT name reuses the chosen folder and base name, so C:\Out\Site.xml gives
                ' C:\Out\Site.dat.
                Dim DatFileName As String = Path.Combine(Path.GetDirectoryName(dlgCommonDialogSave.FileName), Path.GetFileNameWithoutExtension(dlgCommonDialogSave.FileName) & ".dat")
                CentraleCorrente.Salva(m_ProgressMonitor, DatFileName)
                If Not XmlPlant Is Nothing Then
                    PlantsRepository.Add(XmlPlant)
                    ' The repository is written to the chosen folder and XML name. A plant that
                    ' was not already registered is then removed again, so the export does not add
                    ' it to the repository.
                    PlantsRepository.Save(Path.GetDirectoryName(dlgCommonDialogSave.FileName), Path.GetFileName(dlgCommonDialogSave.FileName))
                    If inRepository = False Then
                        PlantsRepository.Remove(XmlPlant)
                    End If
                    Dim RepositoryDatFileName As String = IO.Path.Combine(XmlPlant.LastFolderName, XmlPlant.LastXmlFileName)
                    ' ChangeExtension replaces whatever the extension is, unlike the
                    ' case-sensitive Replace used in SalvaImpianto.
                    RepositoryDatFileName = IO.Path.ChangeExtension(RepositoryDatFileName, ".DAT")
                    ' The copy is skipped if Salva left no DAT file, or left it there already.
                    If File.Exists(DatFileName) And String.Compare(DatFileName, RepositoryDatFileName, True) <> 0 Then
                        File.Copy(DatFileName, RepositoryDatFileName, True)
                    End If
                End If
                Call fmainform.VisualizzaGaugeBar(False)
                BkgrndActivity = False 'registro che non c'č piu attivitą
                Call setSemTmr(1) 'libero il semaforo
                Call setSemAgg(1) 'libero il semaforo
            End If
        Else
            ' Esporta uses the NomeExpFile set from the dialog above.
            If Not CentraleCorrente Is Nothing Then CentraleCorrente.Esporta(m_ProgressMonitor)
            Call setSemTmr(1) 'libero il semaforo
            Call setSemAgg(1) 'libero il semaforo
            BkgrndActivity = False 'registro che non c'č piu attivitą
            Call fmainform.VisualizzaGaugeBar(False)
        End If
    End Sub

    ''' <summary>
    ''' Imports a panel from a user-chosen file into a newly numbered child, using the same
    ''' free-number search as CaricaImpianto. Cancelling the dialog leaves before anything is added
    ''' or marked busy.
    ''' </summary>
    Public Sub ImportaImpianto()
		Dim Centra As New CCentrale
		Dim c As Integer
		
		c = 0
		Do 
			c = c + 1
		Loop While (Me.frmChildren.Contains(CStr(c)) = True) And (c < 1000)
		'determino il numero in modo che sia libero
		Centra.Numero = c
		
		' Importazione impianto
		With dlgCommonDialogOpen
			.FileName = ""
			.Title = GetLocaleString(IDLingua, "str" & 9024)
			.InitialDirectory = My.Application.Info.DirectoryPath 
			.DefaultExt = "xml"
			.Filter =  GetLocaleString(IDLingua, "str" & 1501)
			.FilterIndex = 0
			If (.ShowDialog() = Windows.Forms.DialogResult.Cancel) Then Exit Sub
			Centra.NomeExpFile = .FileName
		End With
		
		' The panel is added before import, so a non-DEFENDER result is removed again by its
		' number.
		CentraleCorrente = ElencoCentrali.Aggiungi(Centra)
		'UPGRADE_ISSUE: Impossibile trovare l'oggetto frmMain.HScrollInvioStatoUscite. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="A9E4979A-37FA-4718-9994-97DD76ED70A7"'
        Call setSemTmr(2) 'registro che c'č in corso l'attivitą
        Call setSemAgg(2) 'registro che c'č in corso l'attivitą
        '  POSSIBILE PROBLEMA
        Call fmainform.VisualizzaGaugeBar(True)
        BkgrndActivity = True
        If Not CentraleCorrente Is Nothing Then
            CentraleCorrente.Importa(m_ProgressMonitor)
            ' A rejected family releases the gauge, the busy flag and both semaphores itself,
            ' because it returns before the common release below.
            If GetFamigliaCentrale(CentraleCorrente.ModelloCentrale) <> PanelFamily.DEFENDER Then
                MsgBox(GetLocaleString(IDLingua, "str" & 1611), _
                       MsgBoxStyle.OkOnly, _
                       My.Application.Info.Title)
                ElencoCentrali.Elimina(CentraleCorrente.Numero)
                Call fmainform.VisualizzaGaugeBar(False)
                BkgrndActivity = False
                Call setSemTmr(1) 'libero il semaforo
                Call setSemAgg(1) 'libero il semaforo
                Centra = Nothing
                Exit Sub
            End If
        End If
        Call fmainform.VisualizzaGaugeBar(False)
        BkgrndActivity = False 'registro che non c'č piu attivitą
        Call setSemTmr(1) 'libero il semaforo
        Call setSemAgg(1) 'libero il semaforo
        Centra = Nothing

        ' Only an accepted import is set up as the new panel and then restored from the icon.
        ImpostaNuovoImpianto()

        Call RipristinaDaIcona()

    End Sub

    ''' <summary>
    ''' Applies the culture for IDLingua, refreshes the flag menu and the main form's strings, then
    ''' refreshes every child's strings and rebuilds its combos, trees and picture so they show text
    ''' in the new language. Each child is cast to frmDocument.
    ''' </summary>
    Public Sub ImpostaLingua()
		'Stabilisce la Lingua Corrente del Programma
        Call SetupCultureInfo(IDLingua)
        Call SetFlagMenu()
        'UPGRADE_ISSUE: Implicita il non è supportata. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="14C44568-B47A-474B-9A31-218A0603E9E7"'
        Call AggiornaStringhe(Me)

        Dim frmCentraleAttiva As frmDocument
        For Each frmCentraleAttiva In Me.frmChildren
            Call AggiornaStringhe(frmCentraleAttiva)
            frmCentraleAttiva.InitComboBoxes()
            frmCentraleAttiva.InitTreeCentrale()
            frmCentraleAttiva.InitTreeHardWare()
            frmCentraleAttiva.InitPicDocument()
        Next
    End Sub

	''' <summary>
	''' A read-once value: reading returns MainRequest and clears it to 0. After setting 5, the
	''' first read gives 5 and the next gives 0 unless it is set again.
	''' </summary>
	Public Property RichiesteEsterne() As Short
		Get
			RichiesteEsterne = MainRequest
			MainRequest = 0
		End Get
		Set(ByVal Value As Short)
			MainRequest = Value
		End Set
    End Property

	'UPGRADE_NOTE: La variabile impostata e la proprietà SetModemChk_Renamed() sono state aggiornate nella proprietà getset. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
	'UPGRADE_NOTE: La variabile impostata e la proprietà SetPortCmb_Renamed() sono state aggiornate nella proprietà getset. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
	'UPGRADE_NOTE: La variabile impostata e la proprietà SetBpsCmb_Renamed() sono state aggiornate nella proprietà getset. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
	'UPGRADE_NOTE: La variabile impostata e la proprietà SetCmdOnOff_Renamed() sono state aggiornate nella proprietà getset. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
	'UPGRADE_NOTE: La variabile impostata e la proprietà SetMnuOnOff_Renamed() sono state aggiornate nella proprietà getset. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
	
    Public Property LineaModem() As Boolean
        Get
            ' Reading also writes the cached value into the driver, so a get keeps the driver in
            ' step with the field; the setter updates the field, the driver and the check box.
            LclCE64DRv.CE64TDrvConnessioneModem() = mLineaModem
            LineaModem = mLineaModem
        End Get
        Set(ByVal Value As Boolean)
            mLineaModem = Value
            LclCE64DRv.CE64TDrvConnessioneModem() = mLineaModem
            chkModem.Checked = Value
        End Set
    End Property
    Public Property PortaDiComunicazione() As Short
        Get
            ' The getter takes the index from the combo and gives the driver the combo's text. The
            ' setter gives the driver cmbPort.Text before changing SelectedIndex, so the driver
            ' holds the earlier selection's text until the getter is next read.
            mPortaDiComunicazione = cmbPort.SelectedIndex
            LclCE64DRv.CE64TDrvPortaDiComunicazione() = cmbPort.Text
            PortaDiComunicazione = mPortaDiComunicazione
        End Get
        Set(ByVal Value As Short)
            mPortaDiComunicazione = Value
            LclCE64DRv.CE64TDrvPortaDiComunicazione() = cmbPort.Text
            cmbPort.SelectedIndex = mPortaDiComunicazione
        End Set
    End Property
    Public Property IpEndPoint() As CE64TDrv.LclIpEndPoint
        Get
            ' Unlike the other properties, the getter only returns the field. The setter also
            ' copies the endpoint into CCParam.
            IpEndPoint = mIpEndPoint
        End Get
        Set(ByVal Value As CE64TDrv.LclIpEndPoint)
            CCParam.IpEndPoint = Value
            mIpEndPoint = Value
        End Set
    End Property
    Public Property BaudeRate() As Short
        Get
            ' Works like PortaDiComunicazione, using cmbBps for the index and the text.
            mBaudeRate = cmbBps.SelectedIndex
            LclCE64DRv.CE64TDrvBaudeRate() = cmbBps.Text
            BaudeRate = mBaudeRate
        End Get
        Set(ByVal Value As Short)
            mBaudeRate = Value
            LclCE64DRv.CE64TDrvBaudeRate() = cmbBps.Text
            cmbBps.SelectedIndex = mBaudeRate
        End Set
    End Property
    Public Property CommDelay() As Integer
        Get
            ' The read interval timeout is cached in mReadIntervalTimeout and re-sent to the
            ' driver on every read.
            LclCE64DRv.CE64TDrvReadIntervalTimeout() = mReadIntervalTimeout
            CommDelay = mReadIntervalTimeout
        End Get
        Set(ByVal Value As Integer)
            mReadIntervalTimeout = Value
            LclCE64DRv.CE64TDrvReadIntervalTimeout() = Value
        End Set
    End Property
    Public Property CommMult() As Integer
        Get
            ' The total timeout multiplier follows the same cache-and-resend pattern; its setter
            ' writes the driver before the field.
            LclCE64DRv.CE64TDrvReadTotalTimeoutMultiplier() = mReadTotalTimeoutMultiplier
            CommMult = mReadTotalTimeoutMultiplier
        End Get
        Set(ByVal Value As Integer)
            LclCE64DRv.CE64TDrvReadTotalTimeoutMultiplier() = Value
            mReadTotalTimeoutMultiplier = Value
        End Set
    End Property
    Public Property CommTotalConst() As Integer
        Get
            ' The total timeout constant follows the same pattern as the multiplier.
            LclCE64DRv.CE64TDrvReadTotalTimeoutConstant() = mReadTotalTimeoutConstant
            CommTotalConst = mReadTotalTimeoutConstant
        End Get
        Set(ByVal Value As Integer)
            LclCE64DRv.CE64TDrvReadTotalTimeoutConstant() = Value
            mReadTotalTimeoutConstant = Value
        End Set
    End Property
    Public Property StringaInitA() As String
        Get
            ' The modem init strings, hang-up, callback and phone number strings all cache the
            ' value and write it into the driver on both get and set.
            LclCE64DRv.CE64TDrvStringaModemInitA() = mStringaInitA
            StringaInitA = mStringaInitA
        End Get
        Set(ByVal Value As String)
            mStringaInitA = Value
            LclCE64DRv.CE64TDrvStringaModemInitA() = mStringaInitA
        End Set
    End Property
    Public Property StringaInitB() As String
        Get
            LclCE64DRv.CE64TDrvStringaModemInitB() = mStringaInitB
            StringaInitB = mStringaInitB
        End Get
        Set(ByVal Value As String)
            mStringaInitB = Value
            LclCE64DRv.CE64TDrvStringaModemInitB() = mStringaInitB
        End Set
    End Property
    Public Property StringaHangUp() As String
        Get
            LclCE64DRv.CE64TDrvStringaModemHangUp() = mStringaHangUp
            StringaHangUp = mStringaHangUp
        End Get
        Set(ByVal Value As String)
            mStringaHangUp = Value
            LclCE64DRv.CE64TDrvStringaModemHangUp() = mStringaHangUp
        End Set
    End Property
    Public Property StringaCallBack() As String
        Get
            LclCE64DRv.CE64TDrvStringaModemCallBack() = mStringaCallBack
            StringaCallBack = mStringaCallBack
        End Get
        Set(ByVal Value As String)
            mStringaCallBack = Value
            LclCE64DRv.CE64TDrvStringaModemCallBack() = mStringaCallBack
        End Set
    End Property
    Public Property StringaNumeroTel() As String
        Get
            LclCE64DRv.CE64TDrvStringaModemTelefono() = mStringaNumeroTel
            StringaNumeroTel = mStringaNumeroTel
        End Get
        Set(ByVal Value As String)
            mStringaNumeroTel = Value
            LclCE64DRv.CE64TDrvStringaModemTelefono() = mStringaNumeroTel
        End Set
    End Property
    Public Property MaxTimeCallback() As Short
        Get
            ' The callback and connection time limits are cached Short values, mirrored into the
            ' driver the same way.
            LclCE64DRv.CE64TDrvModemMaxTimeCallBack() = mMaxTimeCallBack
            MaxTimeCallback = mMaxTimeCallBack
        End Get
        Set(ByVal Value As Short)
            mMaxTimeCallBack = Value
            LclCE64DRv.CE64TDrvModemMaxTimeCallBack() = mMaxTimeCallBack
        End Set
    End Property
    Public Property MaxTimeConnection() As Short
        Get
            LclCE64DRv.CE64TDrvModemMaxTimeConnection() = mMaxTimeConnection
            MaxTimeConnection = mMaxTimeConnection
        End Get
        Set(ByVal Value As Short)
            mMaxTimeConnection = Value
            LclCE64DRv.CE64TDrvModemMaxTimeConnection() = mMaxTimeConnection
        End Set
    End Property
    Public Property IndirizzoCentrale() As String
        Get
            LclCE64DRv.CE64TDrvIndirizzoCentrale() = mIndirizzoCentrale
            IndirizzoCentrale = mIndirizzoCentrale
        End Get
        Set(ByVal Value As String)
            ' An empty address is ignored: the previous address stays cached and the driver is not
            ' updated.
            If Value <> "" Then
                mIndirizzoCentrale = Value
                LclCE64DRv.CE64TDrvIndirizzoCentrale() = mIndirizzoCentrale
            End If
        End Set
    End Property
    Public Property IndirizzoModulo() As String
        Get
            ' The module and keypad addresses accept any value, empty included, and mirror it into
            ' the driver.
            LclCE64DRv.CE64TDrvIndirizzoModulo() = mIndirizzoModulo
            IndirizzoModulo = mIndirizzoModulo
        End Get
        Set(ByVal Value As String)
            mIndirizzoModulo = Value
            LclCE64DRv.CE64TDrvIndirizzoModulo() = mIndirizzoModulo
        End Set
    End Property
    Public Property IndirizzoTastiera() As Short
        Get
            LclCE64DRv.CE64TDrvIndirizzoTastiera() = mIndirizzoTastiera
            IndirizzoTastiera = mIndirizzoTastiera
        End Get
        Set(ByVal Value As Short)
            mIndirizzoTastiera = Value
            LclCE64DRv.CE64TDrvIndirizzoTastiera() = mIndirizzoTastiera
        End Set
    End Property
    Public Property KeybEnabled() As Boolean
        Get
            ' Bit value 1 of mKeyboardSet holds this flag and bit value 2 holds DisplayEnabled;
            ' the whole value goes to the driver. With mKeyboardSet = 3, clearing this flag gives
            ' 3 And Not 1 = 2, so the display bit is kept.
            If (mKeyboardSet And 1) = 1 Then
                KeybEnabled = True
            Else
                KeybEnabled = False
            End If
            LclCE64DRv.CE64TDRVKeybSet() = mKeyboardSet
        End Get
        Set(ByVal Value As Boolean)
            If Value Then
                mKeyboardSet = mKeyboardSet Or 1
            Else
                mKeyboardSet = mKeyboardSet And Not 1
            End If
            LclCE64DRv.CE64TDRVKeybSet() = mKeyboardSet
        End Set
    End Property
    Public Property DisplayEnabled() As Boolean
        Get
            ' Same scheme as KeybEnabled, for bit value 2. With mKeyboardSet = 1, setting it gives
            ' 1 Or 2 = 3.
            If (mKeyboardSet And 2) = 2 Then
                DisplayEnabled = True
            Else
                DisplayEnabled = False
            End If
            LclCE64DRv.CE64TDRVKeybSet() = mKeyboardSet
        End Get
        Set(ByVal Value As Boolean)
            If Value Then
                mKeyboardSet = mKeyboardSet Or 2
            Else
                mKeyboardSet = mKeyboardSet And Not 2
            End If
            LclCE64DRv.CE64TDRVKeybSet() = mKeyboardSet
        End Set
    End Property
    Public Property Intervallo() As Integer
        Get
            ' From here on the properties keep no field of their own; the driver is the only
            ' store, and get and set pass straight through.
            Intervallo = LclCE64DRv.CE64TDrvIntervallo
        End Get
        Set(ByVal Value As Integer)
            LclCE64DRv.CE64TDrvIntervallo() = Value
        End Set
    End Property
    Public WriteOnly Property LenDatiInvio() As Byte
        Set(ByVal Value As Byte)
            ' Write-only: the length is sent to the driver and cannot be read back through the
            ' form.
            LclCE64DRv.CE64DRVLenDatiInvio() = Value
        End Set
    End Property
    Public Property TipoUtenteSessione() As Short
        Get
            TipoUtenteSessione = LclCE64DRv.CE64TDrvTipoUtenteSessione
        End Get
        Set(ByVal Value As Short)
            LclCE64DRv.CE64TDrvTipoUtenteSessione() = Value
        End Set
    End Property
    Public Property TipoInterfacciaSessione() As Short
        Get
            TipoInterfacciaSessione = LclCE64DRv.CE64TDrvTipoInterfacciaSessione
        End Get
        Set(ByVal Value As Short)
            LclCE64DRv.CE64TDrvTipoInterfacciaSessione() = Value
        End Set
    End Property
    Public Property InfoDaCentrale() As Short
        Get
            InfoDaCentrale = LclCE64DRv.CE64TDrvInfoDaCentrale
        End Get
        Set(ByVal Value As Short)
            LclCE64DRv.CE64TDrvInfoDaCentrale() = Value
        End Set
    End Property
    Public ReadOnly Property ModelloDaCentrale() As Short
        Get
            ' Read-only value taken from the driver's CE64TDrvModello.
            ModelloDaCentrale = LclCE64DRv.CE64TDrvModello
        End Get
    End Property
    Public Property CodiceUtenteSessione() As String
        Get
            CodiceUtenteSessione = LclCE64DRv.CE64TDrvCodiceUtenteSessione()
        End Get
        Set(ByVal Value As String)
            LclCE64DRv.CE64TDrvCodiceUtenteSessione() = Value
        End Set
    End Property
    Public Property ReqDaEvadereUp() As CE64TDrv.OpCodeConst
        Get
            ' The pending up and down requests use the driver's OpCodeConst type in both
            ' directions.
            ReqDaEvadereUp = LclCE64DRv.CE64TDrvRichiestaPendenteUp
        End Get
        Set(ByVal Value As CE64TDrv.OpCodeConst)
            LclCE64DRv.CE64TDrvRichiestaPendenteUp() = Value
        End Set
    End Property
    Public Property ReqDaEvadereDn() As CE64TDrv.OpCodeConst
        Get
            ReqDaEvadereDn = LclCE64DRv.CE64TDrvRichiestaPendenteDn
        End Get
        Set(ByVal Value As CE64TDrv.OpCodeConst)
            LclCE64DRv.CE64TDrvRichiestaPendenteDn() = Value
        End Set
    End Property
    Public Property Parametro0() As Byte
        Get
            ' Parametro0 to Parametro2 pass straight through to the driver members B0, B1 and B2.
            Parametro0 = LclCE64DRv.B0
        End Get
        Set(ByVal Value As Byte)
            LclCE64DRv.B0() = Value
        End Set
    End Property
    Public Property Parametro1() As Byte
        Get
            Parametro1 = LclCE64DRv.B1
        End Get
        Set(ByVal Value As Byte)
            LclCE64DRv.B1() = Value
        End Set
    End Property
    Public Property Parametro2() As Byte
        Get
            Parametro2 = LclCE64DRv.B2
        End Get
        Set(ByVal Value As Byte)
            LclCE64DRv.B2() = Value
        End Set
    End Property

    ''' <summary>
    ''' The events area is taken from frmEventi only when it reports itself available, and is 0
    ''' otherwise. The file name is given to the driver before the download call that uses it.
    ''' </summary>
    Public Sub ScaricaEventi(ByRef NomeFile As String)
        If frmEventi.Disponibile Then
            NAreaDati = frmEventi.EvArea()
        Else
            NAreaDati = 0
        End If
        LclCE64DRv.CE64TDrvNomeFile() = NomeFile
        LclCE64DRv.CE64TDrvScaricaEventi(NAreaDati)
    End Sub
    ''' <summary>
    ''' Sets the driver's file name first, then asks for the events of Gruppo, with no area
    ''' selection.
    ''' </summary>
    Public Sub ScaricaEventiMemoriaNP(ByVal Gruppo As Byte, ByRef NomeFile As String)
        LclCE64DRv.CE64TDrvNomeFile() = NomeFile
        LclCE64DRv.CE64TDrvScaricaEventiMemoriaNP(Gruppo)
    End Sub
#End Region
	
#Region "Top Menu Routine"
	
	' Oggetto collection che mantiene i riferimenti ai child


#End Region ' Top Menu Routine
End Class
