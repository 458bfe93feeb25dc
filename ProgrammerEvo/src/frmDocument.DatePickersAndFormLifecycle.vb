' Keeps the record objects behind the open document window in step with its date and time pickers,
' and runs the window's load, activation and closing. Each picker group shares one handler. It
' reads the sending control's Tag as its array index and copies day, month, year, hour or minute
' into the matching field of LclAzione, LclProgOr, LclUtente, LclCanale or LclDialler. Where a
' year is checked, a value outside 2008 to 2062 shows a message and a clamped date is written back
' into the picker. Form_Initialize_Renamed must fill the dtpDataAzione, dtpProgOr and dtpValidita
' arrays before those handlers index them. Load runs with First set to True, which stops Activated
' from refreshing the main window until Load has finished; FormClosing offers to save a modified
' centrale and winds down its connection, and FormClosed releases it.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System.Windows
Imports Microsoft.VisualBasic.Compatibility
Imports CE64DIPSWITCHLib
Partial Friend Class frmDocument
	Inherits System.Windows.Forms.Form
	Private Sub dtpDataAzione_Change(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _dtpDataAzione_0.ValueChanged, _dtpDataAzione_1.ValueChanged, _dtpDataAzione_2.ValueChanged
		
		' The Tag holds the picker's position in its array and is read late-bound under Option
		' Strict Off; it picks both the array element to read and the pair of fields to write.
		Dim Index As Short = eventSender.tag
		
		' With no current action object, picker edits are shown but not stored anywhere.
		If Not IsNothing(LclAzione) Then
			Select Case Index
				
				
				Case 0
					LclAzione.GiornoInizio = dtpDataAzione(Index).Value.Day
                    LclAzione.MeseInizio = dtpDataAzione(Index).Value.Month
					
					' The year is range-checked and stored only for the DEFENDER family. For any other
					' family AnnoInizio is left as it was.
					Select Case fmainform.FamigliaCentrale
						Case Pelromex.Utils.PanelFamily.DEFENDER
							' riposizione se anno non giuto
                            If dtpDataAzione(Index).Value.Year < 2008 Then
                                MsgBox(GetLocaleString(IDLingua, "str8098"))
                                ' Assigning Value raises ValueChanged again when the date changes,
                                ' so the handler runs a second time with the clamped date and
                                ' stores its year before this run stores the same year. For
                                ' example, 15 Mar 2001 becomes 15 Mar 2008 and AnnoInizio ends at
                                ' 2008.
                                dtpDataAzione(Index).Value = New Date(2008, dtpDataAzione(Index).Value.Month, dtpDataAzione(Index).Value.Day)
                            ElseIf dtpDataAzione(Index).Value.Year > 2062 Then
                                MsgBox(GetLocaleString(IDLingua, "str8098"))
                                dtpDataAzione(Index).Value = New Date(2062, dtpDataAzione(Index).Value.Month, dtpDataAzione(Index).Value.Day)
                            End If

                            LclAzione.AnnoInizio = dtpDataAzione(Index).Value.Year
						Case Else
					End Select
				
				Case 1
					
					' End date, handled the same way as the start date in Case 0: day and month
					' first, then the DEFENDER-only year range.
					LclAzione.GiornoFine = dtpDataAzione(Index).Value.Day
                    LclAzione.MeseFine = dtpDataAzione(Index).Value.Month
					
					Select Case fmainform.FamigliaCentrale
						Case Pelromex.Utils.PanelFamily.DEFENDER
							' riposizione se anno non giuto
                            If dtpDataAzione(Index).Value.Year < 2008 Then
                                MsgBox(GetLocaleString(IDLingua, "str8098"))
                                dtpDataAzione(Index).Value = New Date(2008, dtpDataAzione(Index).Value.Month, dtpDataAzione(Index).Value.Day)
                            ElseIf dtpDataAzione(Index).Value.Year > 2062 Then
                                MsgBox(GetLocaleString(IDLingua, "str8098"))
                                dtpDataAzione(Index).Value = New Date(2062, dtpDataAzione(Index).Value.Month, dtpDataAzione(Index).Value.Day)
                            End If

                            LclAzione.AnnoFine = dtpDataAzione(Index).Value.Year
						Case Else
                    End Select
				
                Case 2
                    ' For the third picker only the time of day is used; its date part is ignored.
                    LclAzione.OraAzione = dtpDataAzione(Index).Value.Hour
                    LclAzione.MinAzione = dtpDataAzione(Index).Value.Minute
			End Select
			
		End If
		
	End Sub 
	
	Private Sub dtpOraTest_Change(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles dtpOraTest.ValueChanged
		' Only hour and minute of the test time are kept; the picker's date is ignored.
		LclCanale.Oratest = dtpOraTest.Value.Hour
        LclCanale.MinutiTest = dtpOraTest.Value.Minute
	End Sub
	
	Private Sub dtpProgOr_Change(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _dtpProgOr_2.ValueChanged, _dtpProgOr_1.ValueChanged, _dtpProgOr_0.ValueChanged
		Dim Index As Short = eventSender.tag
		
		If Not IsNothing(LclProgOr) Then
			Select Case Index
				Case 0
					' data-ora centrale
					
                    LclProgOr.DataOraCentrale = dtpProgOr(Index).Value
				Case 1
					'  data-ora legale
					Select Case fmainform.FamigliaCentrale
						Case Pelromex.Utils.PanelFamily.DEFENDER
                            ' DataOraLegale is written in all three branches, but only for DEFENDER.
                            ' For other families it is not updated.
                            If dtpProgOr(Index).Value.Year < 2008 Then
                                If dtpProgOr(Index).Value.Year <> 2000 Then MsgBox(GetLocaleString(IDLingua, "str8098"))
                                dtpProgOr(Index).Value = New Date(2008, dtpProgOr(Index).Value.Month, dtpProgOr(Index).Value.Day)
                                LclProgOr.DataOraLegale = dtpProgOr(Index).Value
                            ElseIf dtpProgOr(Index).Value.Year > 2062 Then
                                MsgBox(GetLocaleString(IDLingua, "str8098"))
                                ' 2062 is not a leap year, so the day is capped at the month's
                                ' length: 29 Feb 2064 gives Math.Min(29, 28) = 28 and becomes 28
                                ' Feb 2062. A plain New Date(2062, 2, 29) would throw.
                                dtpProgOr(Index).Value = New Date(2062, dtpProgOr(Index).Value.Month, Math.Min(dtpProgOr(Index).Value.Day, Date.DaysInMonth(2062, dtpProgOr(Index).Value.Month)))
                                LclProgOr.DataOraLegale = dtpProgOr(Index).Value
                            Else
                                ' A year already in range is stored as is, with no message.
                                LclProgOr.DataOraLegale = dtpProgOr(Index).Value
                            End If
                        Case Else

					End Select
				Case 2
					' data-ora solare
					Select Case fmainform.FamigliaCentrale
						Case Pelromex.Utils.PanelFamily.DEFENDER
                            ' Same rules as Case 1: a year of 2000 is corrected silently, and
                            ' DataOraSolare is stored only for DEFENDER.
                            If dtpProgOr(Index).Value.Year < 2008 Then
                                If dtpProgOr(Index).Value.Year <> 2000 Then MsgBox(GetLocaleString(IDLingua, "str8098"))
                                dtpProgOr(Index).Value = New Date(2008, dtpProgOr(Index).Value.Month, dtpProgOr(Index).Value.Day)
                                LclProgOr.DataOraSolare = dtpProgOr(Index).Value
                            ElseIf dtpProgOr(Index).Value.Year > 2062 Then
                                MsgBox(GetLocaleString(IDLingua, "str8098"))
                                dtpProgOr(Index).Value = New Date(2062, dtpProgOr(Index).Value.Month, Math.Min(dtpProgOr(Index).Value.Day, Date.DaysInMonth(2062, dtpProgOr(Index).Value.Month)))
                                LclProgOr.DataOraSolare = dtpProgOr(Index).Value
                            Else
                                LclProgOr.DataOraSolare = dtpProgOr(Index).Value
                            End If
                        Case Else
					End Select
			End Select
			
		End If
	End Sub
	
	
	Private Sub dtpScadenzaSIM_Change(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles dtpScadenzaSIM.ValueChanged
		Dim ScadYear As Short
		
		' The stored year is an offset from 2008, not the calendar year. For example, 31 Dec 2015
		' stores day 31, month 12 and year 7. A year before 2008 gives a negative offset, because
		' this picker has no range check.
		ScadYear = 2008
        LclDialler.GiornoSIM = dtpScadenzaSIM.Value.Day
		LclDialler.MeseSIM = dtpScadenzaSIM.Value.Month
        LclDialler.AnnoSIM = dtpScadenzaSIM.Value.Year - ScadYear
		
	End Sub
	
	' NOON MODIFICARE PROGRAMMAZIONE ORARIA UTENTE
	Private Sub dtpValidita_Change(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _dtpValidita_3.ValueChanged, _dtpValidita_2.ValueChanged, _dtpValidita_1.ValueChanged, _dtpValidita_0.ValueChanged
		
		Dim Index As Integer = eventSender.tag
		
		If Not IsNothing(LclUtente) Then
			Select Case Index
				Case 0
					
					' Indexes 0 and 1 are time-of-day pickers; only hour and minute are copied to
					' the user.
					LclUtente.OraInizio = dtpValidita(Index).Value.Hour
					LclUtente.MinutiInizio = dtpValidita(Index).Value.Minute
				Case 1
					LclUtente.OraFine = dtpValidita(Index).Value.Hour
					LclUtente.MinutiFine = dtpValidita(Index).Value.Minute
				Case 2
					
                    ' Day and month are stored before the year is clamped. When clamping changes
                    ' the date, the ValueChanged raised by the assignment below stores them again
                    ' from the corrected value. For example, 29 Feb 2064 first stores day 29, then
                    ' the nested run stores day 28.
                    LclUtente.GiornoScadenza = dtpValidita(Index).Value.Day
                    LclUtente.MeseScadenza = dtpValidita(Index).Value.Month

                    If dtpValidita(Index).Value.Year < 2008 Then
                        MsgBox(GetLocaleString(IDLingua, "str8098"))
                        ' No day cap is needed on this side, because 2008 is a leap year and 29
                        ' February of any earlier year still exists in 2008.
                        dtpValidita(Index).Value = New Date(2008, dtpValidita(Index).Value.Month, dtpValidita(Index).Value.Day)
                    ElseIf dtpValidita(Index).Value.Year > 2062 Then
                        MsgBox(GetLocaleString(IDLingua, "str8098"))
                        dtpValidita(Index).Value = New Date(2062, dtpValidita(Index).Value.Month, Math.Min(dtpValidita(Index).Value.Day, Date.DaysInMonth(2062, dtpValidita(Index).Value.Month)))
                    End If

                    ' Unlike the action and timer pickers, the expiry years are range-checked and
                    ' stored for every panel family.
                    LclUtente.AnnoScadenza = dtpValidita(Index).Value.Year

                Case 3

                    LclUtente.GiornoScadenzaInizio = dtpValidita(Index).Value.Day
                    LclUtente.MeseScadenzaInizio = dtpValidita(Index).Value.Month

                    If dtpValidita(Index).Value.Year < 2008 Then
                        MsgBox(GetLocaleString(IDLingua, "str8098"))
                        dtpValidita(Index).Value = New Date(2008, dtpValidita(Index).Value.Month, dtpValidita(Index).Value.Day)
                    ElseIf dtpValidita(Index).Value.Year > 2062 Then
                        MsgBox(GetLocaleString(IDLingua, "str8098"))
                        dtpValidita(Index).Value = New Date(2062, dtpValidita(Index).Value.Month, Math.Min(dtpValidita(Index).Value.Day, Date.DaysInMonth(2062, dtpValidita(Index).Value.Month)))
                    End If

                    LclUtente.AnnoScadenzaInizio = dtpValidita(Index).Value.Year

			End Select
			
		End If
		
	End Sub
	
	''' <summary>
	''' Skipped while Load is still running (First is True). Otherwise it re-reads the centrale for
	''' this window's key and shows its model, description and connection state in the main window.
	''' It then ticks the view button and menu item that match the list view. The size and panel
	''' layout are reapplied on every activation.
	''' </summary>
	Private Sub frmDocument_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Activated
		
		Dim Lsb As System.Windows.Forms.ToolStripStatusLabel
        ' This minimum window size of 1050 by 500 is reapplied on each activation.
        Dim ls As New System.Drawing.Size(1050, 500)
		
		If Not First Then
            
            CentraleCorrente = ElencoCentrali.GetCentrale(frmKey)
			If Not CentraleCorrente Is Nothing Then
				
				
				Call AggiornaModello(CentraleCorrente.ModelloCentrale)

                Lsb = fmainform.sbStatusBar.Items(0)
				
				Lsb.Text = CentraleCorrente.Descrizione
				
                ' Both branches clear the status image; only the session command's Enabled state
                ' depends on the connection.
                If CentraleCorrente.Connessa Then
                    Lsb.Image = Nothing
                    fmainform.cmdChSessione.Enabled = True
                Else
                    Lsb.Image = Nothing
                    fmainform.cmdChSessione.Enabled = False
                End If
				
				'Aggiorna Menù
                For Each btn As ToolStripButton In fmainform.tlbVisualizza.Items
                    ' The button's position in the toolbar is compared with the numeric View
                    ' value, so the buttons must follow the enum order. For example, SmallIcon is
                    ' 2, so the third button and mnuVisTipo(2) get checked.
                    Dim index As Integer = btn.Owner.Items.IndexOf(btn)
                    If index = lsvwDocument.View Then
                        btn.Checked = True
                        fmainform.mnuVisTipo(index).Checked = True
                    Else
                        btn.Checked = False
                        fmainform.mnuVisTipo(index).Checked = False
                    End If
                Next
				
			End If
			
		End If
		
		MinimumSize = ls
        MainSplitContainer.Panel2MinSize = 700
		
		fmainform.AbilitaMenu()
        Panel1.Left = 3
        ' Panel1 is inset 3 pixels on each side of the left split panel's width, but its height
        ' follows the right panel, less 3.
        Panel1.Width = SplitContainerContent.Panel1.Width - 6
        Panel1.Height = SplitContainerContent.Panel2.Height - 3
		
		Call OrderTabs()
		
	End Sub
	
	Public Sub SetupIndexes()
		' Each DipSwitch control gets the number that appears in its own field name.
		Call DipSwitch.SetIndex(_DipSwitch_4, 4)
		Call DipSwitch.SetIndex(_DipSwitch_8, 8)
		Call DipSwitch.SetIndex(_DipSwitch_6, 6)
		Call DipSwitch.SetIndex(_DipSwitch_12, 12)
	End Sub
	
	''' <summary>
	''' Builds the picker arrays from the designer controls; the date handlers index these arrays by
	''' Tag. It also hides the tab headers of the two tab controls.
	''' </summary>
	Private Sub Form_Initialize_Renamed()
		
		ReDim dtpDataAzione(2)
		dtpDataAzione(0) = _dtpDataAzione_0
		dtpDataAzione(1) = _dtpDataAzione_1
		dtpDataAzione(2) = _dtpDataAzione_2
		' Lista date ora programmabili
		
		ReDim dtpProgOr(2)
		dtpProgOr(0) = _dtpProgOr_0
		dtpProgOr(1) = _dtpProgOr_1
		dtpProgOr(2) = _dtpProgOr_2
		' Lista date programmabiliutente
		
		ReDim dtpValidita(3)
		dtpValidita(0) = _dtpValidita_0
		dtpValidita(1) = _dtpValidita_1
		dtpValidita(2) = _dtpValidita_2
		dtpValidita(3) = _dtpValidita_3
		
		mInitialized = True
		
		TabControlDocuments.HideTabs = True
		TabControlChannelType.HideTabs = True
        Dim comparer As New TreeNodeFirstLevelComparer
        ' The centrale tree is ordered by TreeNodeFirstLevelComparer, while the hardware tree
        ' keeps the order in which nodes are added.
        Me.trvwCentrale.TreeViewNodeSorter = comparer
		trvwHardWare.Sorted = False
		
	End Sub
	
	
	''' <summary>
	''' First stays True for the whole load, so Activated events raised meanwhile skip their
	''' refresh. The list view style comes from the saved "Icon" setting. Both trees are built
	''' around the object in LclSelectObj, the matching tab and node are selected, and the layout is
	''' sized. Finally each active user's remote output count is recomputed.
	''' </summary>
	Public Sub frmDocument_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		RtTvwMClick = False
		NoNodeClick = False
		Visualizzata = True
		NodoClick = False
		EvSelezionati = 0
		EvCanaleSel = 0
		
		First = True
		AggiornaStringhe(Me)
		
		If Not CentraleCorrente Is Nothing Then Me.Text = VB.Trim(CentraleCorrente.Nome) & " - " & VB.Trim(CentraleCorrente.Descrizione)
		
		' A stored 0 (or no stored value) gives large icons and any other number gives small
		' icons; a non-numeric value makes CShort throw.
		If CShort(GetSetting("CE64T", "Settings", "Icon", "0")) = 0 Then
			lsvwDocument.View = System.Windows.Forms.View.LargeIcon
		Else
			'visualizzazione icone ridotte
			lsvwDocument.View = System.Windows.Forms.View.SmallIcon
		End If
		
		Call InitComboBoxes()
        Call InitTreeCentrale(LclSelectObj.ObjectKey)
        Call InitTreeHardWare(LclSelectObj.ObjectKey)
        ' When the centrale tree is left at its root but the hardware tree has a non-root node
        ' selected, the hardware tab is brought forward, except for keys containing "W".
        If Me.trvwCentrale.SelectedNode.Equals(Me.trvwCentrale.Nodes(0)) And Me.trvwHardWare.Nodes.Count > 0 Then
            If Not Me.trvwHardWare.SelectedNode.Equals(Me.trvwHardWare.Nodes(0)) And Not LclSelectObj.ObjectKey.Contains("W") Then
                Me.TabControlTrees.SelectedTab = Me.TabPageHardware
            End If
        End If

        If LclSelectObj.ObjectKey.Contains("W") Then
            ' For keys containing "W", the node named "l" plus the root node's name plus the
            ' object id is selected in the centrale tree.
            Me.trvwCentrale.SelectedNode = FindNode(trvwCentrale.Nodes, "l" & Me.trvwCentrale.Nodes(0).Name & LclSelectObj.ObjectId, True)
        End If
		Call InitPicDocument()
        lsvwDocument.Width = picDocument.Item(0).Width
        lsvwDocument.Height = Me.TabControlTrees.Height - Me.TabControlDocuments.Height
        ' The window height is always set to 745 at load, whatever the saved or designer size.
        Me.Height = 745
        Panel1.Left = 3
        Panel1.Width = SplitContainerContent.Panel1.Width - 6
        Panel1.Height = SplitContainerContent.Panel2.Height - 3

		' From here on, Activated events perform their full refresh.
		First = False

        ' tolgo proprieta scrittura
        txtUtenti(8).ReadOnly = True
		
		Dim U As CUtente
        If Not CentraleCorrente Is Nothing Then
            For Each U In CentraleCorrente.Utenti
                If U.Attivo Then
                    Dim N As Integer
                    Dim NUsciteReal As Integer = 0
                    ' NUsciteRem is set to the number of slots from 1 to NMAX_USCITE_MANUALI whose
                    ' value is not 255. For example, slots holding 3, 255, 7, 255 give 2. It is
                    ' only written when it differs.
                    For N = 1 To Costanti.NMAX_USCITE_MANUALI
                        If U.UsciteControllabili(N) <> 255 Then NUsciteReal = NUsciteReal + 1
                    Next N
                    If U.NUsciteRem <> NUsciteReal Then U.NUsciteRem = NUsciteReal
                End If
            Next
        End If
	End Sub
	
    ''' <summary>
    ''' Centres one group box in each page of picDocument by page index. Index 1 centres two groups
    ''' in the same place. Indexes 10 and 15, and any index above 21, leave their page as it is.
    ''' </summary>
    Public Sub OrderTabs()
        Dim i As Integer
        For i = 0 To Me.picDocument.Count - 1
            Select Case i
                Case 0
                    ' Left = page width / 2 − group width / 2, computed as a Double and rounded to
                    ' even on assignment. For example, a page of 801 and a group of 600 give 400.5
                    ' − 300 = 100.5, which is stored as 100.
                    groupInfo.Left = picDocument.Item(i).Width / 2 - groupInfo.Width / 2
                    groupInfo.Top = picDocument.Item(i).Height / 2 - groupInfo.Height / 2
                Case 1
                    grpArea.Left = picDocument.Item(i).Width / 2 - grpArea.Width / 2
                    grpArea.Top = picDocument.Item(i).Height / 2 - grpArea.Height / 2

                    grpCen.Left = picDocument.Item(i).Width / 2 - grpCen.Width / 2
                    grpCen.Top = picDocument.Item(i).Height / 2 - grpCen.Height / 2
                Case 2
                    grpPart.Left = picDocument.Item(i).Width / 2 - grpPart.Width / 2
                    grpPart.Top = picDocument.Item(i).Height / 2 - grpPart.Height / 2
                Case 3
                    grpLin.Left = picDocument.Item(i).Width / 2 - grpLin.Width / 2
                    grpLin.Top = picDocument.Item(i).Height / 2 - grpLin.Height / 2
                Case 4
                    grpMod.Left = picDocument.Item(i).Width / 2 - grpMod.Width / 2
                    grpMod.Top = picDocument.Item(i).Height / 2 - grpMod.Height / 2
                Case 5
                    grpOut.Left = picDocument.Item(i).Width / 2 - grpOut.Width / 2
                    grpOut.Top = picDocument.Item(i).Height / 2 - grpOut.Height / 2
                Case 6
                    grpTast.Left = picDocument.Item(i).Width / 2 - grpTast.Width / 2
                    grpTast.Top = picDocument.Item(i).Height / 2 - grpTast.Height / 2
                Case 7
                    grpIns.Left = picDocument.Item(i).Width / 2 - grpIns.Width / 2
                    grpIns.Top = picDocument.Item(i).Height / 2 - grpIns.Height / 2
                Case 8

                    grpModOut.Left = picDocument.Item(i).Width / 2 - grpModOut.Width / 2
                    grpModOut.Top = picDocument.Item(i).Height / 2 - grpModOut.Height / 2
                Case 9


                    grpUt.Left = picDocument.Item(i).Width / 2 - grpUt.Width / 2
                    grpUt.Top = picDocument.Item(i).Height / 2 - grpUt.Height / 2
                Case 11
                    grpParea.Left = picDocument.Item(i).Width / 2 - grpParea.Width / 2
                    grpParea.Top = picDocument.Item(i).Height / 2 - grpParea.Height / 2
                Case 12
                    grpAscAmb.Left = picDocument.Item(i).Width / 2 - grpAscAmb.Width / 2
                    grpAscAmb.Top = picDocument.Item(i).Height / 2 - grpAscAmb.Height / 2
                Case 13
                    grpProgOrCentrale.Left = picDocument.Item(i).Width / 2 - grpProgOrCentrale.Width / 2
                    grpProgOrCentrale.Top = picDocument.Item(i).Height / 2 - grpProgOrCentrale.Height / 2
                Case 14
                    grpAz.Left = picDocument.Item(i).Width / 2 - grpAz.Width / 2
                    grpAz.Top = picDocument.Item(i).Height / 2 - grpAz.Height / 2
                Case 15
                Case 17
                    grpCan.Left = picDocument.Item(i).Width / 2 - grpCan.Width / 2
                    grpCan.Top = picDocument.Item(i).Height / 2 - grpCan.Height / 2
                Case 16
                    grpRub.Left = picDocument.Item(i).Width / 2 - grpRub.Width / 2
                    grpRub.Top = picDocument.Item(i).Height / 2 - grpRub.Height / 2
                Case 18
                    grpdial.Left = picDocument.Item(i).Width / 2 - grpdial.Width / 2
                    grpdial.Top = picDocument.Item(i).Height / 2 - grpdial.Height / 2
                Case 19
                    grpCom.Left = picDocument.Item(i).Width / 2 - grpCom.Width / 2
                    grpCom.Top = picDocument.Item(i).Height / 2 - grpCom.Height / 2
                Case 20

                    fraOptSuoniTastiera.Left = picDocument.Item(i).Width / 2 - fraOptSuoniTastiera.Width / 2
                    fraOptSuoniTastiera.Top = picDocument.Item(i).Height / 2 - fraOptSuoniTastiera.Height / 2

                Case 21

                    grpLan.Left = picDocument.Item(i).Width / 2 - grpLan.Width / 2
                    grpLan.Top = picDocument.Item(i).Height / 2 - grpLan.Height / 2

                Case Else
            End Select
        Next

        ' The same Panel1 layout as in Activated and Load is reapplied after centring.
        Panel1.Left = 3
        Panel1.Width = SplitContainerContent.Panel1.Width - 6
        Panel1.Height = SplitContainerContent.Panel2.Height - 3


    End Sub
	
	''' <summary>
	''' Closing is refused while BkgrndActivity is set, and allowed without questions when
	''' frmMain.DirectClose is set. Otherwise the centrale is looked up again. When it is modified
	''' and no exit-on-completion run is in progress, the user is asked to save. If the close goes
	''' ahead on a connected centrale, the session is deactivated, except on an Application.Exit
	''' call.
	''' </summary>
	Private Sub frmDocument_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
		Dim UnloadMode As System.Windows.Forms.CloseReason = eventArgs.CloseReason
        If BkgrndActivity Then
            eventArgs.Cancel = True
        Else
            If frmMain.DirectClose Then
                eventArgs.Cancel = False
            Else
                Try
                    ' A lookup that throws is treated as a window with no centrale, so the prompt
                    ' and session handling below are skipped.
                    CentraleCorrente = ElencoCentrali.GetCentrale(frmKey)
                Catch ex As Exception
                    CentraleCorrente = Nothing
                End Try

                Dim Lsb As System.Windows.Forms.ToolStripStatusLabel
                If Not CentraleCorrente Is Nothing Then
                    Lsb = fmainform.sbStatusBar.Items(0)
                    Lsb.Text = CentraleCorrente.Descrizione
                End If

                ' The save prompt only appears in interactive use: not when ExitOnCompletion is
                ' set or ExitCode is non-zero.
                If Not LclOptions.ExitOnCompletion And LclOptions.ExitCode = 0 Then
                    If Not CentraleCorrente Is Nothing Then
                        If CentraleCorrente.Modificato Then
                            Select Case MsgBox(GetLocaleString(IDLingua, "str1123"), CType(MsgBoxStyle.YesNoCancel + MsgBoxStyle.Question, MsgBoxStyle), Me.Text)
                                 
                                Case MsgBoxResult.Yes
                                    ' The close goes on once SalvaImpianto has saved (True); it is
                                    ' cancelled only when the save did not happen (its dialog
                                    ' cancelled). After a save the modified flag is cleared.
                                    eventArgs.Cancel = Not fmainform.SalvaImpianto(CentraleCorrente.Nuovo, True, False)
                                    If Not eventArgs.Cancel Then
                                        CentraleCorrente.Modificato = False
                                    End If
                               
                                Case MsgBoxResult.No
                                    ' Choosing No clears Cancel even if another handler had set
                                    ' it, and the changes are dropped.
                                    eventArgs.Cancel = False
                                
                                Case MsgBoxResult.Cancel
                                    eventArgs.Cancel = True
                                    ' Leaving here skips the status-bar and session cleanup below,
                                    ' so a connected centrale stays connected.
                                    Exit Sub
                               
                            End Select
                        End If

                        If eventArgs.Cancel = False Then
                            If CentraleCorrente.Connessa Then
                                fmainform.sbStatusBar.Items.Item(0).Image = Nothing

                                ' On an application exit the session calls are skipped; otherwise
                                ' the session is switched off, the gauge bar hidden, and
                                ' Disconnect_needed is set for frmMain to act on.
                                If UnloadMode <> CloseReason.ApplicationExitCall Then
                                    fmainform.AttivaSessione(False)
                                    fmainform.VisualizzaGaugeBar(False)
                                    frmMain.Disconnect_needed = True


                                End If
                            Else
                                fmainform.sbStatusBar.Items.Item(0).Image = Nothing
                            End If
                        End If
                    End If

                End If
            End If
        End If

    End Sub
	
	Private Sub frmDocument_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
		
		' The window is marked as no longer shown before its centrale is released.
		Visualizzata = False
		
		Try
			' A failed lookup is treated like a centrale with nothing to close.
			CentraleCorrente = ElencoCentrali.GetCentrale(frmKey)
		Catch ex As Exception
			CentraleCorrente = Nothing
		End Try
        ' se CentraleCorrente = nothing è  centrale senza documentazione 
		If Not CentraleCorrente Is Nothing Then Call ChiudiImpianto()
		
		
	End Sub
	
	' routine che ripristina il contenuto della PictureBox relativo
	' al nodo selezionato nella TreeView
	Public Sub RipristinaPicDocument()
        ' Only one tree is used: the hardware tree is consulted only when the centrale tab is not
        ' selected, and with neither tab selected nothing is refreshed.
        If IsTabCentraleTreeSelected() Then
            With trvwCentrale
                Call ImpostaPopUpMenu(.SelectedNode, trvwCentrale, False)
                Call SetCurrentTreeNode(trvwCentrale.SelectedNode)
            End With
        ElseIf IsTabHardwareTreeSelected() Then
            With trvwHardWare
                Call ImpostaPopUpMenu(.SelectedNode, trvwHardWare, False)
                Call SetCurrentTreeNode(trvwHardWare.SelectedNode)
            End With
        End If
	End Sub
	
    ''' <summary>
    ''' Copies the expanded state from one tree to another. Every node of albero that is expanded
    ''' has its same-named node in padre expanded, with matching done by Name only. An empty
    ''' collection returns at once.
    ''' </summary>
    Private Sub RicostruisciAlbero(ByVal albero As TreeNodeCollection, ByVal padre As TreeNodeCollection)
        Dim t As System.Windows.Forms.TreeNode
        Dim f As System.Windows.Forms.TreeNode
        Dim i As Integer
        If albero.Count > 0 Then
            For i = 0 To albero.Count - 1
                t = albero(i)
                If t.IsExpanded Then
                    f = FindNode(padre, t.Name, True)
                    If Not f Is Nothing Then
                        f.Expand()
                    End If
                End If
                
                ' The walk descends into every child, expanded or not, so an expanded node under a
                ' collapsed parent is still expanded in the target. The search always starts again
                ' from the top collection padre.
                Call RicostruisciAlbero(t.Nodes, padre)
            Next
        End If
        
    End Sub
    
End Class
