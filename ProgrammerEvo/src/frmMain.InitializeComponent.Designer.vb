Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'Le voci dei menu portano come Text l'id della stringa: HandleMenuStripMenuItemStrings lo copia nel Tag al primo avvio (First).
    Private Shared Sub Voce(ByVal Elemento As System.Windows.Forms.ToolStripItem, ByVal Nome As String, ByVal Id As String, ByVal ParamArray Figli() As System.Windows.Forms.ToolStripItem)
        Elemento.Name = Nome
        Elemento.Text = Id
        Elemento.Tag = Id
        If Figli.Length > 0 Then CType(Elemento, System.Windows.Forms.ToolStripDropDownItem).DropDownItems.AddRange(Figli)
    End Sub

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.MainMenu = New System.Windows.Forms.MenuStrip
        Me.mnuFile = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuNuovo = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuWizard = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuApri = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuChiudi = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuSeparatore = New System.Windows.Forms.ToolStripSeparator
        Me.mnuSalva = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuSaveAs = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuSeparatore1 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuImporta = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuEsporta = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuSeparatore2 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuStampe = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuPrintSetup = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuStampa = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuAnteprima = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuSeparatore3 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuEsci = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuVisualizza = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuVisToolBar = New System.Windows.Forms.ToolStripMenuItem
        Me._mnuToolBars_1 = New System.Windows.Forms.ToolStripMenuItem
        Me._mnuToolBars_2 = New System.Windows.Forms.ToolStripMenuItem
        Me._mnuToolBars_3 = New System.Windows.Forms.ToolStripMenuItem
        Me._mnuToolBars_4 = New System.Windows.Forms.ToolStripSeparator
        Me._mnuToolBars_5 = New System.Windows.Forms.ToolStripMenuItem
        Me._mnuToolBars_6 = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuSeparatore4 = New System.Windows.Forms.ToolStripSeparator
        Me._mnuVisTipo_0 = New System.Windows.Forms.ToolStripMenuItem
        Me._mnuVisTipo_1 = New System.Windows.Forms.ToolStripMenuItem
        Me._mnuVisTipo_2 = New System.Windows.Forms.ToolStripMenuItem
        Me._mnuVisTipo_3 = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuLingua = New System.Windows.Forms.ToolStripMenuItem
        Me._mnuSetLingua_0 = New System.Windows.Forms.ToolStripMenuItem
        Me._mnuSetLingua_1 = New System.Windows.Forms.ToolStripMenuItem
        Me._mnuSetLingua_2 = New System.Windows.Forms.ToolStripMenuItem
        Me._mnuSetLingua_3 = New System.Windows.Forms.ToolStripMenuItem
        Me._mnuSetLingua_4 = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuStrumenti = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuSeparatore5 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuOperatori = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuSeparatore6 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuActivities = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuSetReport = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuSeparator11 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuSetConn = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuConnessioni = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuTastieraRemota = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuTelegestione = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuSeparatore7 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuScaricoEventi = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuSeparatore9 = New System.Windows.Forms.ToolStripSeparator
        Me._mnuBackUp_0 = New System.Windows.Forms.ToolStripMenuItem
        Me._mnuBackUp_1 = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuSeparator10 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuUpload = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuDownLoad = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuWindow = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuWindowTileHorizontal = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuWindowTileVertical = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuWindowCascade = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuWindowArrangeIcons = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuHelp = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuHelpAbout = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuPopUpTree = New System.Windows.Forms.ToolStripMenuItem
        Me._mnuAddElement_0 = New System.Windows.Forms.ToolStripMenuItem
        Me._mnuAddElement_1 = New System.Windows.Forms.ToolStripMenuItem
        Me._mnuAddElement_2 = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuSeparatore8 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuCopia = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuIncolla = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuSeparatore12 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuDelElement = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuVisToolBarPopup = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToBeCompletedToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.TopToolStripPanel = New System.Windows.Forms.ToolStripPanel
        Me.ImgStandard = New System.Windows.Forms.ImageList(Me.components)
        Me.tlbStandard = New System.Windows.Forms.ToolStrip
        Me._tlbStandard_Button1 = New System.Windows.Forms.ToolStripButton
        Me._tlbStandard_Button2 = New System.Windows.Forms.ToolStripButton
        Me._tlbStandard_Button3 = New System.Windows.Forms.ToolStripButton
        Me._tlbStandard_Button4 = New System.Windows.Forms.ToolStripSeparator
        Me._tlbStandard_Button5 = New System.Windows.Forms.ToolStripSplitButton
        Me._tlbStandard_Button5_ButtonMenu1 = New System.Windows.Forms.ToolStripMenuItem
        Me._tlbStandard_Button5_ButtonMenu2 = New System.Windows.Forms.ToolStripMenuItem
        Me._tlbStandard_Button6 = New System.Windows.Forms.ToolStripSeparator
        Me._tlbStandard_Button7 = New System.Windows.Forms.ToolStripSplitButton
        Me._tlbStandard_Button7_ButtonMenu1 = New System.Windows.Forms.ToolStripMenuItem
        Me._tlbStandard_Button7_ButtonMenu2 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton
        Me.tspRepository = New System.Windows.Forms.ToolStripButton
        Me.tlbVisualizza = New System.Windows.Forms.ToolStrip
        Me._tlbVisualizza_Button1 = New System.Windows.Forms.ToolStripButton
        Me._tlbVisualizza_Button2 = New System.Windows.Forms.ToolStripButton
        Me._tlbVisualizza_Button3 = New System.Windows.Forms.ToolStripButton
        Me._tlbVisualizza_Button4 = New System.Windows.Forms.ToolStripButton
        Me.tlbConnessione = New System.Windows.Forms.ToolStrip
        Me.cmbPort = New System.Windows.Forms.ToolStripComboBox
        Me.cmbBps = New System.Windows.Forms.ToolStripComboBox
        Me.chkModem = New ToolStripCheckBox
        Me.cmdOption = New System.Windows.Forms.ToolStripButton
        Me.cmdConnessione = New System.Windows.Forms.ToolStripButton
        Me.cmdLogin = New System.Windows.Forms.ToolStripButton
        Me.cmdChSessione = New System.Windows.Forms.ToolStripButton
        Me.cmdMainConnect = New System.Windows.Forms.ToolStripButton
        Me.tlbGauge = New System.Windows.Forms.ToolStrip
        Me.lblGauge1 = New System.Windows.Forms.ToolStripLabel
        Me.prgBarGauge1 = New System.Windows.Forms.ToolStripProgressBar
        Me.sbStatusBar = New System.Windows.Forms.StatusStrip
        Me._sbStatusBar_Panel1 = New System.Windows.Forms.ToolStripStatusLabel
        Me._sbStatusBar_Panel2 = New System.Windows.Forms.ToolStripStatusLabel
        Me._sbStatusBar_Panel3 = New System.Windows.Forms.ToolStripStatusLabel
        Me._sbStatusBar_Panel4 = New System.Windows.Forms.ToolStripStatusLabel
        Me.lblGauge = New System.Windows.Forms.ToolStripStatusLabel
        Me.prgBarGauge = New System.Windows.Forms.ToolStripProgressBar
        Me._sbStatusBar_Panel6 = New System.Windows.Forms.ToolStripStatusLabel
        Me._sbStatusBar_Panel7 = New System.Windows.Forms.ToolStripStatusLabel
        Me.CicloLocale = New System.Windows.Forms.Timer(Me.components)
        Me.tmr = New System.Windows.Forms.Timer(Me.components)
        Me.dlgCommonDialogOpen = New System.Windows.Forms.OpenFileDialog
        Me.dlgCommonDialogSave = New System.Windows.Forms.SaveFileDialog
        Me.dlgCommonDialogPrint = New System.Windows.Forms.PrintDialog
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker
        Me.chkAree = New Microsoft.VisualBasic.Compatibility.VB6.CheckBoxArray(Me.components)
        Me.mnuAddElement = New Microsoft.VisualBasic.Compatibility.VB6.ToolStripMenuItemArray(Me.components)
        Me.mnuBackUp = New Microsoft.VisualBasic.Compatibility.VB6.ToolStripMenuItemArray(Me.components)
        Me.mnuSetLingua = New Microsoft.VisualBasic.Compatibility.VB6.ToolStripMenuItemArray(Me.components)
        Me.mnuToolBars = New Microsoft.VisualBasic.Compatibility.VB6.ToolStripMenuItemArray(Me.components)
        Me.mnuVisTipo = New Microsoft.VisualBasic.Compatibility.VB6.ToolStripMenuItemArray(Me.components)
        Me.MainMenu.SuspendLayout()
        Me.TopToolStripPanel.SuspendLayout()
        Me.tlbStandard.SuspendLayout()
        Me.tlbVisualizza.SuspendLayout()
        Me.tlbConnessione.SuspendLayout()
        Me.tlbGauge.SuspendLayout()
        Me.sbStatusBar.SuspendLayout()
        Me.SuspendLayout()
        '
        'MainMenu: File / Visualizza / Lingua / Strumenti / Connessioni / Finestra / ? e il menu a comparsa dell'albero
        '
        Voce(Me.mnuNuovo, "mnuNuovo", "2002") : Voce(Me.mnuWizard, "mnuWizard", "2058") : Voce(Me.mnuApri, "mnuApri", "2003")
        Voce(Me.mnuChiudi, "mnuChiudi", "2004") : Voce(Me.mnuSeparatore, "mnuSeparatore", "")
        Voce(Me.mnuSalva, "mnuSalva", "2005") : Voce(Me.mnuSaveAs, "mnuSaveAs", "2006") : Voce(Me.mnuSeparatore1, "mnuSeparatore1", "")
        Voce(Me.mnuImporta, "mnuImporta", "2007") : Voce(Me.mnuEsporta, "mnuEsporta", "2008") : Voce(Me.mnuSeparatore2, "mnuSeparatore2", "")
        Voce(Me.mnuPrintSetup, "mnuPrintSetup", "2010") : Voce(Me.mnuStampa, "mnuStampa", "2011") : Voce(Me.mnuAnteprima, "mnuAnteprima", "2012")
        Voce(Me.mnuStampe, "mnuStampe", "2009", Me.mnuPrintSetup, Me.mnuStampa, Me.mnuAnteprima)
        Voce(Me.mnuSeparatore3, "mnuSeparatore3", "") : Voce(Me.mnuEsci, "mnuEsci", "2013")
        Voce(Me.mnuFile, "mnuFile", "2001", Me.mnuNuovo, Me.mnuWizard, Me.mnuApri, Me.mnuChiudi, Me.mnuSeparatore, Me.mnuSalva, Me.mnuSaveAs, Me.mnuSeparatore1, Me.mnuImporta, Me.mnuEsporta, Me.mnuSeparatore2, Me.mnuStampe, Me.mnuSeparatore3, Me.mnuEsci)
        Voce(Me._mnuToolBars_1, "_mnuToolBars_1", "2016") : Voce(Me._mnuToolBars_2, "_mnuToolBars_2", "2017") : Voce(Me._mnuToolBars_3, "_mnuToolBars_3", "2018")
        Voce(Me._mnuToolBars_4, "_mnuToolBars_4", "") : Voce(Me._mnuToolBars_5, "_mnuToolBars_5", "2019") : Voce(Me._mnuToolBars_6, "_mnuToolBars_6", "2020")
        Me._mnuToolBars_1.Checked = True : Me._mnuToolBars_2.Checked = True : Me._mnuToolBars_3.Checked = True : Me._mnuToolBars_5.Checked = True : Me._mnuToolBars_6.Checked = True
        Voce(Me.mnuVisToolBar, "mnuVisToolBar", "2015", Me._mnuToolBars_1, Me._mnuToolBars_2, Me._mnuToolBars_3, Me._mnuToolBars_4, Me._mnuToolBars_5, Me._mnuToolBars_6)
        Voce(Me.mnuSeparatore4, "mnuSeparatore4", "")
        Voce(Me._mnuVisTipo_0, "_mnuVisTipo_0", "2021") : Voce(Me._mnuVisTipo_1, "_mnuVisTipo_1", "2022") : Voce(Me._mnuVisTipo_2, "_mnuVisTipo_2", "2023") : Voce(Me._mnuVisTipo_3, "_mnuVisTipo_3", "2024")
        Voce(Me.mnuVisualizza, "mnuVisualizza", "2014", Me.mnuVisToolBar, Me.mnuSeparatore4, Me._mnuVisTipo_0, Me._mnuVisTipo_1, Me._mnuVisTipo_2, Me._mnuVisTipo_3)
        Voce(Me._mnuSetLingua_0, "_mnuSetLingua_0", "2026") : Voce(Me._mnuSetLingua_1, "_mnuSetLingua_1", "2027") : Voce(Me._mnuSetLingua_2, "_mnuSetLingua_2", "2028")
        Voce(Me._mnuSetLingua_3, "_mnuSetLingua_3", "2029") : Voce(Me._mnuSetLingua_4, "_mnuSetLingua_4", "2030")
        Voce(Me.mnuLingua, "mnuLingua", "2025", Me._mnuSetLingua_0, Me._mnuSetLingua_1, Me._mnuSetLingua_2, Me._mnuSetLingua_3, Me._mnuSetLingua_4)
        Voce(Me.mnuSeparatore5, "mnuSeparatore5", "") : Voce(Me.mnuOperatori, "mnuOperatori", "2032") : Voce(Me.mnuSeparatore6, "mnuSeparatore6", "")
        Voce(Me.mnuActivities, "mnuActivities", "2033") : Voce(Me.mnuSetReport, "mnuSetReport", "2034") : Voce(Me.mnuSeparator11, "mnuSeparator11", "")
        Voce(Me.mnuSetConn, "mnuSetConn", "2035") : Voce(Me.ToolStripMenuItem2, "ToolStripMenuItem2", "2059")
        Me.mnuSeparatore5.Visible = False
        Voce(Me.mnuStrumenti, "mnuStrumenti", "2031", Me.mnuSeparatore5, Me.mnuOperatori, Me.mnuSeparatore6, Me.mnuActivities, Me.mnuSetReport, Me.mnuSeparator11, Me.mnuSetConn, Me.ToolStripMenuItem2)
        Voce(Me.mnuTastieraRemota, "mnuTastieraRemota", "2037") : Voce(Me.mnuTelegestione, "mnuTelegestione", "2038") : Voce(Me.mnuSeparatore7, "mnuSeparatore7", "")
        Voce(Me.mnuScaricoEventi, "mnuScaricoEventi", "2039") : Voce(Me.mnuSeparatore9, "mnuSeparatore9", "")
        Voce(Me._mnuBackUp_0, "_mnuBackUp_0", "2040") : Voce(Me._mnuBackUp_1, "_mnuBackUp_1", "2041") : Voce(Me.mnuSeparator10, "mnuSeparator10", "")
        Voce(Me.mnuUpload, "mnuUpload", "2042") : Voce(Me.mnuDownLoad, "mnuDownLoad", "2043")
        Voce(Me.mnuConnessioni, "mnuConnessioni", "2036", Me.mnuTastieraRemota, Me.mnuTelegestione, Me.mnuSeparatore7, Me.mnuScaricoEventi, Me.mnuSeparatore9, Me._mnuBackUp_0, Me._mnuBackUp_1, Me.mnuSeparator10, Me.mnuUpload, Me.mnuDownLoad)
        Voce(Me.mnuWindowTileHorizontal, "mnuWindowTileHorizontal", "2045") : Voce(Me.mnuWindowTileVertical, "mnuWindowTileVertical", "2046")
        Voce(Me.mnuWindowCascade, "mnuWindowCascade", "2047") : Voce(Me.mnuWindowArrangeIcons, "mnuWindowArrangeIcons", "2048")
        Voce(Me.mnuWindow, "mnuWindow", "2044", Me.mnuWindowTileHorizontal, Me.mnuWindowTileVertical, Me.mnuWindowCascade, Me.mnuWindowArrangeIcons)
        Voce(Me.mnuHelpAbout, "mnuHelpAbout", "2050")
        Voce(Me.mnuHelp, "mnuHelp", "2049", Me.mnuHelpAbout)
        Voce(Me._mnuAddElement_0, "_mnuAddElement_0", "2052") : Voce(Me._mnuAddElement_1, "_mnuAddElement_1", "2052") : Voce(Me._mnuAddElement_2, "_mnuAddElement_2", "2052")
        Voce(Me.mnuSeparatore8, "mnuSeparatore8", "") : Voce(Me.mnuCopia, "mnuCopia", "2055") : Voce(Me.mnuIncolla, "mnuIncolla", "2056")
        Voce(Me.mnuSeparatore12, "mnuSeparatore12", "") : Voce(Me.mnuDelElement, "mnuDelElement", "2057")
        Voce(Me.mnuPopUpTree, "mnuPopUpTree", "2051", Me._mnuAddElement_0, Me._mnuAddElement_1, Me._mnuAddElement_2, Me.mnuSeparatore8, Me.mnuCopia, Me.mnuIncolla, Me.mnuSeparatore12, Me.mnuDelElement)
        Me.mnuPopUpTree.Visible = False
        Me.MainMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile, Me.mnuVisualizza, Me.mnuLingua, Me.mnuStrumenti, Me.mnuConnessioni, Me.mnuWindow, Me.mnuHelp, Me.mnuPopUpTree})
        Me.MainMenu.MdiWindowListItem = Me.mnuWindow
        Me.MainMenu.Name = "MainMenu"
        Me.MainMenu.Dock = System.Windows.Forms.DockStyle.Top
        Me.mnuAddElement.SetIndex(Me._mnuAddElement_0, CType(0, Short))
        Me.mnuAddElement.SetIndex(Me._mnuAddElement_1, CType(1, Short))
        Me.mnuAddElement.SetIndex(Me._mnuAddElement_2, CType(2, Short))
        Me.mnuBackUp.SetIndex(Me._mnuBackUp_0, CType(0, Short))
        Me.mnuBackUp.SetIndex(Me._mnuBackUp_1, CType(1, Short))
        Me.mnuSetLingua.SetIndex(Me._mnuSetLingua_0, CType(0, Short))
        Me.mnuSetLingua.SetIndex(Me._mnuSetLingua_1, CType(1, Short))
        Me.mnuSetLingua.SetIndex(Me._mnuSetLingua_2, CType(2, Short))
        Me.mnuSetLingua.SetIndex(Me._mnuSetLingua_3, CType(3, Short))
        Me.mnuSetLingua.SetIndex(Me._mnuSetLingua_4, CType(4, Short))
        Me.mnuToolBars.SetIndex(Me._mnuToolBars_1, CType(1, Short))
        Me.mnuToolBars.SetIndex(Me._mnuToolBars_2, CType(2, Short))
        Me.mnuToolBars.SetIndex(Me._mnuToolBars_3, CType(3, Short))
        Me.mnuToolBars.SetIndex(Me._mnuToolBars_5, CType(5, Short))
        Me.mnuToolBars.SetIndex(Me._mnuToolBars_6, CType(6, Short))
        Me.mnuVisTipo.SetIndex(Me._mnuVisTipo_0, CType(0, Short))
        Me.mnuVisTipo.SetIndex(Me._mnuVisTipo_1, CType(1, Short))
        Me.mnuVisTipo.SetIndex(Me._mnuVisTipo_2, CType(2, Short))
        Me.mnuVisTipo.SetIndex(Me._mnuVisTipo_3, CType(3, Short))
        '
        'mnuVisToolBarPopup, ContextMenuStrip1
        '
        Voce(Me.ToBeCompletedToolStripMenuItem, "ToBeCompletedToolStripMenuItem", "2060")
        Me.mnuVisToolBarPopup.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToBeCompletedToolStripMenuItem})
        Me.mnuVisToolBarPopup.Name = "mnuVisToolBarPopup"
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        '
        'ImgStandard
        '
        Me.ImgStandard.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.ImgStandard.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImgStandard.Images.Add("Nuovo", My.Resources.Nuovo)
        Me.ImgStandard.Images.Add("Apri", My.Resources.Apri)
        Me.ImgStandard.Images.Add("Salva", My.Resources.Salva)
        Me.ImgStandard.Images.Add("UpLoad", My.Resources.UpLoad)
        Me.ImgStandard.Images.Add("DnLoad", My.Resources.DnLoad)
        Me.ImgStandard.Images.Add("Stampa", My.Resources.Stampa)
        Me.ImgStandard.Images.Add("Anteprima", My.Resources.Anteprima)
        Me.ImgStandard.Images.Add("Wizard", My.Resources.Wizard)
        Me.ImgStandard.Images.Add("Repository", My.Resources.Repository)
        Me.ImgStandard.Images.Add("VisGrandi", My.Resources.VisGrandi)
        Me.ImgStandard.Images.Add("VisPiccole", My.Resources.VisPiccole)
        Me.ImgStandard.Images.Add("VisElenco", My.Resources.VisElenco)
        Me.ImgStandard.Images.Add("VisDettagli", My.Resources.VisDettagli)
        '
        'tlbStandard: 0 Nuovo, 1 Apri, 2 Salva, 3 separatore, 4 stampa/anteprima, 5 separatore, 6 invia/leggi (gli indici usati da AbilitaMenu e SetAllMenu)
        '
        Me.tlbStandard.Name = "tlbStandard"
        Me.tlbStandard.ImageList = Me.ImgStandard
        Me._tlbStandard_Button1.Name = "_tlbStandard_Button1" : Me._tlbStandard_Button1.ImageKey = "Nuovo" : Me._tlbStandard_Button1.Tag = "2002"
        Me._tlbStandard_Button2.Name = "_tlbStandard_Button2" : Me._tlbStandard_Button2.ImageKey = "Apri" : Me._tlbStandard_Button2.Tag = "2003"
        Me._tlbStandard_Button3.Name = "_tlbStandard_Button3" : Me._tlbStandard_Button3.ImageKey = "Salva" : Me._tlbStandard_Button3.Tag = "2005"
        Me._tlbStandard_Button4.Name = "_tlbStandard_Button4"
        Me._tlbStandard_Button5_ButtonMenu1.Name = "_tlbStandard_Button5_ButtonMenu1" : Me._tlbStandard_Button5_ButtonMenu1.ImageKey = "Anteprima" : Me._tlbStandard_Button5_ButtonMenu1.Tag = "2012"
        Me._tlbStandard_Button5_ButtonMenu2.Name = "_tlbStandard_Button5_ButtonMenu2" : Me._tlbStandard_Button5_ButtonMenu2.ImageKey = "Stampa" : Me._tlbStandard_Button5_ButtonMenu2.Tag = "2011"
        Me._tlbStandard_Button5.Name = "_tlbStandard_Button5" : Me._tlbStandard_Button5.ImageKey = "Anteprima" : Me._tlbStandard_Button5.Tag = "2009"
        Me._tlbStandard_Button5.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me._tlbStandard_Button5_ButtonMenu1, Me._tlbStandard_Button5_ButtonMenu2})
        Me._tlbStandard_Button6.Name = "_tlbStandard_Button6"
        Me._tlbStandard_Button7_ButtonMenu1.Name = "_tlbStandard_Button7_ButtonMenu1" : Me._tlbStandard_Button7_ButtonMenu1.ImageKey = "UpLoad" : Me._tlbStandard_Button7_ButtonMenu1.Tag = "2042"
        Me._tlbStandard_Button7_ButtonMenu2.Name = "_tlbStandard_Button7_ButtonMenu2" : Me._tlbStandard_Button7_ButtonMenu2.ImageKey = "DnLoad" : Me._tlbStandard_Button7_ButtonMenu2.Tag = "2043"
        Me._tlbStandard_Button7.Name = "_tlbStandard_Button7" : Me._tlbStandard_Button7.ImageKey = "DnLoad" : Me._tlbStandard_Button7.Tag = "2043"
        Me._tlbStandard_Button7.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me._tlbStandard_Button7_ButtonMenu1, Me._tlbStandard_Button7_ButtonMenu2})
        Me.ToolStripButton1.Name = "ToolStripButton1" : Me.ToolStripButton1.ImageKey = "Wizard" : Me.ToolStripButton1.Tag = "2058"
        Me.tspRepository.Name = "tspRepository" : Me.tspRepository.ImageKey = "Repository" : Me.tspRepository.Tag = "2059"
        Me.tlbStandard.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me._tlbStandard_Button1, Me._tlbStandard_Button2, Me._tlbStandard_Button3, Me._tlbStandard_Button4, Me._tlbStandard_Button5, Me._tlbStandard_Button6, Me._tlbStandard_Button7, Me.ToolStripButton1, Me.tspRepository})
        For Each Pulsante As System.Windows.Forms.ToolStripItem In Me.tlbStandard.Items
            Pulsante.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Next
        '
        'tlbVisualizza: l'indice del pulsante e' il tipo di vista (SetVisMenu)
        '
        Me.tlbVisualizza.Name = "tlbVisualizza"
        Me.tlbVisualizza.ImageList = Me.ImgStandard
        Me._tlbVisualizza_Button1.Name = "_tlbVisualizza_Button1" : Me._tlbVisualizza_Button1.ImageKey = "VisGrandi" : Me._tlbVisualizza_Button1.Tag = "2021"
        Me._tlbVisualizza_Button2.Name = "_tlbVisualizza_Button2" : Me._tlbVisualizza_Button2.ImageKey = "VisPiccole" : Me._tlbVisualizza_Button2.Tag = "2022"
        Me._tlbVisualizza_Button3.Name = "_tlbVisualizza_Button3" : Me._tlbVisualizza_Button3.ImageKey = "VisElenco" : Me._tlbVisualizza_Button3.Tag = "2023"
        Me._tlbVisualizza_Button4.Name = "_tlbVisualizza_Button4" : Me._tlbVisualizza_Button4.ImageKey = "VisDettagli" : Me._tlbVisualizza_Button4.Tag = "2024"
        Me.tlbVisualizza.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me._tlbVisualizza_Button1, Me._tlbVisualizza_Button2, Me._tlbVisualizza_Button3, Me._tlbVisualizza_Button4})
        For Each Pulsante As System.Windows.Forms.ToolStripItem In Me.tlbVisualizza.Items
            Pulsante.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Next
        '
        'tlbConnessione: porta (un nome con "IP" e' la LAN), velocita', modem, opzioni, connessione e cambio sessione
        '
        Me.tlbConnessione.Name = "tlbConnessione"
        Me.cmbPort.Name = "cmbPort"
        Me.cmbPort.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPort.Size = New System.Drawing.Size(110, 23)
        Me.cmbBps.Name = "cmbBps"
        Me.cmbBps.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbBps.Size = New System.Drawing.Size(70, 23)
        Me.cmbBps.Items.AddRange(New Object() {"300", "600", "1200", "2400", "4800", "9600", "19200"})
        Me.chkModem.Name = "chkModem" : Me.chkModem.Tag = "2061"
        Me.cmdOption.Name = "cmdOption" : Me.cmdOption.Tag = "8115"
        Me.cmdConnessione.Name = "cmdConnessione" : Me.cmdConnessione.Visible = False
        Me.cmdLogin.Name = "cmdLogin" : Me.cmdLogin.Visible = False
        Me.cmdChSessione.Name = "cmdChSessione" : Me.cmdChSessione.Tag = "8114" : Me.cmdChSessione.Enabled = False
        Me.cmdMainConnect.Name = "cmdMainConnect" : Me.cmdMainConnect.Tag = "1700"
        Me.tlbConnessione.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmbPort, Me.cmbBps, Me.chkModem, Me.cmdOption, Me.cmdConnessione, Me.cmdLogin, Me.cmdChSessione, Me.cmdMainConnect})
        '
        'tlbGauge: avanzamento usato da ProgressMonitor e dallo scarico eventi
        '
        Me.tlbGauge.Name = "tlbGauge"
        Me.lblGauge1.Name = "lblGauge1"
        Me.prgBarGauge1.Name = "prgBarGauge1"
        Me.prgBarGauge1.Size = New System.Drawing.Size(150, 16)
        Me.tlbGauge.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lblGauge1, Me.prgBarGauge1})
        '
        'TopToolStripPanel: le barre sono agganciate al form, perche' il ToolStripPanel di Mono perde le barre oltre la prima riga
        '
        Me.TopToolStripPanel.Name = "TopToolStripPanel"
        Me.TopToolStripPanel.Dock = System.Windows.Forms.DockStyle.Top
        '
        'sbStatusBar: 0 cliente, 1 utente, 2 connessione, 3 sessione, 4-5 avanzamento, 6 data, 7 ora (SBItem)
        '
        Me.sbStatusBar.Name = "sbStatusBar"
        Me._sbStatusBar_Panel1.Name = "_sbStatusBar_Panel1" : Me._sbStatusBar_Panel1.AutoSize = False : Me._sbStatusBar_Panel1.Size = New System.Drawing.Size(24, 17)
        Me._sbStatusBar_Panel2.Name = "_sbStatusBar_Panel2"
        Me._sbStatusBar_Panel3.Name = "_sbStatusBar_Panel3"
        Me._sbStatusBar_Panel4.Name = "_sbStatusBar_Panel4"
        Me.lblGauge.Name = "lblGauge"
        Me.prgBarGauge.Name = "prgBarGauge" : Me.prgBarGauge.Size = New System.Drawing.Size(150, 16)
        Me._sbStatusBar_Panel6.Name = "_sbStatusBar_Panel6" : Me._sbStatusBar_Panel6.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Left
        Me._sbStatusBar_Panel7.Name = "_sbStatusBar_Panel7" : Me._sbStatusBar_Panel7.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Left
        Me.sbStatusBar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me._sbStatusBar_Panel1, Me._sbStatusBar_Panel2, Me._sbStatusBar_Panel3, Me._sbStatusBar_Panel4, Me.lblGauge, Me.prgBarGauge, Me._sbStatusBar_Panel6, Me._sbStatusBar_Panel7})
        '
        'CicloLocale, componenti e dialoghi
        '
        Me.CicloLocale.Interval = 100
        Me.tmr.Interval = 1000
        Me.dlgCommonDialogOpen.Filter = "*.dat|*.dat"
        Me.dlgCommonDialogSave.Filter = "*.dat|*.dat"
        Me.BackgroundWorker1.WorkerReportsProgress = True
        '
        'frmMain
        '
        Me.Controls.Add(Me.tlbGauge)
        Me.Controls.Add(Me.tlbConnessione)
        Me.Controls.Add(Me.tlbVisualizza)
        Me.Controls.Add(Me.tlbStandard)
        Me.Controls.Add(Me.TopToolStripPanel)
        Me.Controls.Add(Me.sbStatusBar)
        Me.Controls.Add(Me.MainMenu)
        Me.IsMdiContainer = True
        Me.MainMenuStrip = Me.MainMenu
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultLocation
        Me.ClientSize = New System.Drawing.Size(1016, 700)
        Me.MainMenu.ResumeLayout(False)
        Me.MainMenu.PerformLayout()
        Me.tlbStandard.ResumeLayout(False)
        Me.tlbStandard.PerformLayout()
        Me.tlbVisualizza.ResumeLayout(False)
        Me.tlbVisualizza.PerformLayout()
        Me.tlbConnessione.ResumeLayout(False)
        Me.tlbConnessione.PerformLayout()
        Me.tlbGauge.ResumeLayout(False)
        Me.tlbGauge.PerformLayout()
        Me.TopToolStripPanel.ResumeLayout(False)
        Me.TopToolStripPanel.PerformLayout()
        Me.sbStatusBar.ResumeLayout(False)
        Me.sbStatusBar.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
End Class
