' Drives the parts of the panel document form that show output events and the settings of external
' modules. The output-event tree toggles events on the current output through LclUscita and marks
' parent and grandparent nodes while any event below them stays set; the key handlers use the
' NoNodeClick flag so that only Space toggles from the keyboard. The RiempiCampi routines each
' take the module number from the end of NodoCorrente.Name, fetch the module from CentraleCorrente
' and copy its data into the matching panel, table or field group. The LAN routine also lays out
' its frames and adds two note labels the first time it runs.
Option Strict Off
Option Explicit On
Imports Pelromex.Flatform.Enums
Imports Pelromex.Utils
Imports CE64DipSwitch
Imports CE64Repository
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6
Imports ProgrammerEvo.modMain
Imports ProgrammerEvo.modCE64


Partial Friend Class frmDocument
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Created and added to grpLan on the first RiempiCampiModuloLAN call, then only resized and
    ''' retexted on later calls.
    ''' </summary>
    Private lanNote As Label
    ''' <summary>
    ''' Created and added to fraPorts on the first RiempiCampiModuloLAN call, so repeated calls
    ''' never stack duplicate labels.
    ''' </summary>
    Private portNote As Label

    ''' <summary>
    ''' Space toggles the selected node by calling the click handler directly, with synthetic mouse
    ''' arguments. Any other key sets NoNodeClick, so a click handled while that key is down only
    ''' syncs the images and changes no event.
    ''' </summary>
    Private Sub trvwEvUscita_KeyDown(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles trvwEvUscita.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        Dim Index As Short = trvwEvUscita.GetIndex(eventSender)

        'Se premo spazio segnala che non è stato fatto click
        If KeyCode <> System.Windows.Forms.Keys.Space Then
            NoNodeClick = True
        Else
            NoNodeClick = False
            ' NoNodeClick must be False before this call, or the handler would skip the toggle.
            If trvwEvUscita(Index).SelectedNode IsNot Nothing Then trvwEvUscita_NodeClick(trvwEvUscita(Index), New TreeNodeMouseClickEventArgs(trvwEvUscita(Index).SelectedNode, MouseButtons.None, 0, 0, 0))
        End If
    End Sub

    Private Sub trvwEvUscita_KeyUp(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles trvwEvUscita.KeyUp
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        Dim Index As Short = trvwEvUscita.GetIndex(eventSender)

        ' Releasing any key clears the flag, so the next mouse click toggles normally again.
        NoNodeClick = False
    End Sub

    ''' <summary>
    ''' A node with ImageIndex -1 counts as an unset event, and a node with 1 counts as set. Root
    ''' nodes and the named group nodes never toggle. After any change, the selected image of the
    ''' node and its ancestors is set equal to the normal image, so selecting a node does not change
    ''' its icon.
    ''' </summary>
    Private Sub trvwEvUscita_NodeClick(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles trvwEvUscita.NodeMouseClick
        Dim Node As System.Windows.Forms.TreeNode
        Dim Index As Short
        Dim i As Short
        Dim NodeGen As TreeNode
        Dim GenerataNode As Boolean
        Dim G2Generato As Boolean

        Node = eventArgs.Node
        Index = trvwEvUscita.GetIndex(eventSender)
        ' Only the DEFENDER family toggles events. For the other families the handler only syncs the
        ' selected images.
        Select Case fmainform.FamigliaCentrale
            Case PanelFamily.DEFENDER
                If Not NoNodeClick Then
                    If Node.Parent IsNot Nothing Then
                        If Node.ImageIndex = -1 Then
                            ' These names are group headings, not events, so clicking them must
                            ' not call LetEventiUscita.
                            If StrComp(Node.Name, "EAU_CENTRALE") <> 0 And StrComp(Node.Name, "EAU_LINEA") <> 0 And StrComp(Node.Name, "EAU_UTENTI") <> 0 And StrComp(Node.Name, "EAU_PARTIZIONI_INSERITE") <> 0 And StrComp(Node.Name, "EAU_PARTIZIONI_DISINSERITE") <> 0 And StrComp(Node.Name, "EAU_LINEE_APERTE_ON") <> 0 And StrComp(Node.Name, "EAU_LINEE_APERTE_OFF") <> 0 And StrComp(Node.Name, "EAU_LINEE_TEMPO_USCITA") <> 0 And StrComp(Node.Name, "EAU_LINEE_TEMPO_INGRESSO") <> 0 And StrComp(Node.Name, "EAU_LINEE_ALLARME_ON") <> 0 And StrComp(Node.Name, "EAU_LINEE_ALLARME_OFF") <> 0 And StrComp(Node.Name, "EAU_LINEE_RITARDO_ALLARME") <> 0 And StrComp(Node.Name, "EAU_UTENTE_ACCESSO") <> 0 Then
                                Node.ImageIndex = 1
                                ' Setting an event marks its parent and grandparent at once, so a
                                ' collapsed branch still shows that it holds a set event.
                                If Node.Parent IsNot Nothing Then Node.Parent.ImageIndex = 1
                                ' Node.Parent is known to be non-null here, from the check above.
                                If Node.Parent.Parent IsNot Nothing Then Node.Parent.Parent.ImageIndex = 1
                                LclUscita.LetEventiUscita(Node.Name, True, 0)
                            End If
                        Else
                            If StrComp(Node.Name, "EAU_CENTRALE") <> 0 And StrComp(Node.Name, "EAU_LINEA") <> 0 And StrComp(Node.Name, "EAU_UTENTI") <> 0 And StrComp(Node.Name, "EAU_PARTIZIONI_INSERITE") <> 0 And StrComp(Node.Name, "EAU_PARTIZIONI_DISINSERITE") <> 0 And StrComp(Node.Name, "EAU_LINEE_APERTE_ON") <> 0 And StrComp(Node.Name, "EAU_LINEE_APERTE_OFF") <> 0 And StrComp(Node.Name, "EAU_LINEE_TEMPO_USCITA") <> 0 And StrComp(Node.Name, "EAU_LINEE_TEMPO_INGRESSO") <> 0 And StrComp(Node.Name, "EAU_LINEE_ALLARME_ON") <> 0 And StrComp(Node.Name, "EAU_LINEE_ALLARME_OFF") <> 0 And StrComp(Node.Name, "EAU_LINEE_RITARDO_ALLARME") <> 0 And StrComp(Node.Name, "EAU_UTENTE_ACCESSO") <> 0 Then
                                Node.ImageIndex = -1
                                ' The event is cleared first, so the scan below only sees events
                                ' that are still set and cannot find the clicked node itself.
                                LclUscita.LetEventiUscita(Node.Name, False, 0)
                                ' Walks indexes 0 through LclUscita(0) - 1 and finds each
                                ' remaining event's node by name. GenerataNode records whether one
                                ' of them still sits under the clicked node's parent, and
                                ' G2Generato records the same for its grandparent. Matches are
                                ' made on node Text, not node identity. For example, if A and B
                                ' share a parent and A is unset while B is still set, B's parent
                                ' text matches and the parent keeps ImageIndex 1.
                                For i = 0 To LclUscita(0) - 1
                                    NodeGen = FindNode(trvwEvUscita(Index).Nodes, LclUscita.GetEventiUscita(i), True)
                                    If Not NodeGen Is Nothing Then
                                        GenerataNode = GenerataNode Or (NodeGen.Parent.Text = Node.Parent.Text)
                                        If Node.Parent.Parent IsNot Nothing And NodeGen.Parent.Parent IsNot Nothing Then G2Generato = G2Generato Or (Node.Parent.Parent.Text = NodeGen.Parent.Parent.Text)
                                        ' Also covers a remaining event one level deeper, whose
                                        ' grandparent is the clicked node's parent.
                                        If NodeGen.Parent.Parent IsNot Nothing Then GenerataNode = GenerataNode Or (Node.Parent.Text = NodeGen.Parent.Parent.Text)
                                        If Node.Parent.Parent IsNot Nothing Then G2Generato = G2Generato Or (Node.Parent.Parent.Text = NodeGen.Parent.Text)
                                    End If
                                Next
                                ' The parent is unmarked only when no remaining event was found
                                ' beneath it.
                                If Not GenerataNode And Node.Parent IsNot Nothing Then Node.Parent.ImageIndex = -1
                                If Not G2Generato And Node.Parent.Parent IsNot Nothing Then Node.Parent.Parent.ImageIndex = -1
                            End If
                        End If
                        NodoClick = False
                    End If
                End If

        End Select
        Node.SelectedImageIndex = Node.ImageIndex
        If Node.Parent IsNot Nothing Then
            Node.Parent.SelectedImageIndex = Node.Parent.ImageIndex
            If Node.Parent.Parent IsNot Nothing Then Node.Parent.Parent.SelectedImageIndex = Node.Parent.Parent.ImageIndex
        End If
    End Sub

    Private Sub RiempiCampiModuloAusiliario()

        ' The module number is the last two characters of the node name, for example a name ending
        ' in "07" gives module 7. A non-numeric suffix makes CByte throw.
        LclModuloEsterno = CentraleCorrente.GetMPE(CByte(Strings.Right(NodoCorrente.Name, 2)))
        If Not LclModuloEsterno Is Nothing Then
            frmMPE.Enabled = True
            With LclModuloEsterno
                txtMPE(0).Text = .Nome
                txtMPE(1).Text = .Descrizione
                ' Two-digit display, so module 3 shows as "03".
                txtMPE(2).Text = VB6.Format(.Numero, "00")
                chkEscluso(19).CheckState = IIf(.Escluso, CheckState.Checked, CheckState.Unchecked)
                Serial_MPE.Text = .SerialString
                Versione_MPE.Text = .VersioneString()
            End With

            Dim i As Integer
            ' Module types that have a radio button, other than ISP, get their button checked.
            ' Wireless modules pick button 4 or 7 by receiver model, and ZoneTech uses button 5.
            ' Any other type uses its type value as the button index.
            If LclModuloEsterno.Tipo < Me.optMPE.Count And LclModuloEsterno.Tipo <> tipoMODULO.ISP Then
                Select Case LclModuloEsterno.Tipo
                    Case tipoMODULO.WIRELESS
                        With DirectCast(LclModuloEsterno, CModuloWL)
                            Select Case .Modello
                                Case tipoMODULOWIRELESS.CE64RXR
                                    optMPE(4).Checked = True
                                Case tipoMODULOWIRELESS.TITAN
                                    optMPE(7).Checked = True
                            End Select
                        End With
                    Case tipoMODULO.ZONETECH
                        optMPE(5).Checked = True
                    Case Else
                        optMPE(LclModuloEsterno.Tipo).Checked = True
                End Select
                For i = 0 To Me.optMPE.Count
                    If i <> tipoMODULO.ISP Then
                        ' A module already read from the panel keeps its type fixed, so its type
                        ' buttons are disabled. An unread module can still be retyped.
                        If LclModuloEsterno.HasBeenRead Then
                            optMPE(i).Enabled = False
                        Else
                            optMPE(i).Enabled = True
                        End If
                    End If
                Next
            Else
                ' Types with no button, and ISP, leave no type selected and let the user choose
                ' one. Button 6 is left untouched.
                For i = 0 To Me.optMPE.Count
                    If i <> 6 Then
                        'disselezioniamo una volta x tutti  quelli visibili, anche per evitare che il loop imposti l'ultimo check
                        optMPE(i).Checked = False
                        optMPE(i).Enabled = True
                    End If
                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' Sizes are converted from twips. The upload controls show only when frmMain provides an FTP
    ''' server. The two settings frames sit side by side below infoLan, at 50 and 5150 twips, each
    ''' 5000 twips wide. The order of steps matters: each frame's height depends on the note or
    ''' control placed inside it, and lanNote's position depends on fraNetSett's final height.
    ''' </summary>
    Public Sub RiempiCampiModuloLAN()
        Dim LclModuloLAN As CModuloLAN
        LclModuloLAN = Nothing
        ftp.strServer = frmMain.strServer
        infoLan.Top = VB6.TwipsToPixelsY(100)
        infoLan.Left = VB6.TwipsToPixelsY(50)
        infoLan.Width = VB6.TwipsToPixelsY(10100)

        grpLan.Width = VB6.TwipsToPixelsY(10200)
        If ftp.strServer = "" Then
            lblInfo(2).Visible = False
            lblInfo(5).Visible = False
            txtUpFile.Visible = False
            cmdUp.Visible = False
            cmdConnect.Visible = False
            ' With no server, the info box shrinks to a fixed 40 pixels, because its upload row is
            ' hidden.
            infoLan.Height = 40
        Else
            lblInfo(2).Visible = True
            lblInfo(5).Visible = True
            txtUpFile.Visible = True
            cmdUp.Visible = True
            cmdConnect.Visible = True
            infoLan.Height = txtUpFile.Top + txtUpFile.Height + 10
        End If

        'amplio frame parametri rete
        fraNetSett.Left = VB6.TwipsToPixelsY(50)
        fraNetSett.Top = infoLan.Top + infoLan.Height
        fraNetSett.Width = VB6.TwipsToPixelsY(5000)
        'porte di ascolto
        fraPorts.Left = VB6.TwipsToPixelsY(5150)
        fraPorts.Top = infoLan.Top + infoLan.Height
        fraPorts.Width = VB6.TwipsToPixelsY(5000)

        'inserimento nota informativa in fondo al frame porte di ascolto
        If portNote Is Nothing Then
            portNote = New Label
            Me.fraPorts.Controls.Add(Me.portNote)
        End If
        portNote.AutoSize = True
        portNote.Text = GetLocaleString(modMain.IDLingua, "str9039")
        ' Limits the width to the frame so the localized note wraps inside fraPorts and grows
        ' downward, and the frame height below follows it.
        portNote.MaximumSize = New Drawing.Size(fraPorts.Width - 5, 500)
        portNote.Top = txtApp.Top + txtApp.Height + 2
        portNote.Left = _lblPort_0.Left

        fraPorts.Height = (portNote.Top + portNote.Height + 2)
        fraNetSett.Height = chkDMCD.Top + chkDMCD.Height + 2

        ' A provisional height, replaced once lanNote is placed below fraNetSett.
        grpLan.Height = fraPorts.Top + fraPorts.Height + VB6.TwipsToPixelsY(100)

        'inserimento nota informativa alla fine del riepilogo parametri lan
        If lanNote Is Nothing Then
            lanNote = New Label
            Me.grpLan.Controls.Add(Me.lanNote)
        End If
        lanNote.AutoSize = True
        lanNote.Text = GetLocaleString(modMain.IDLingua, "str9040")
        lanNote.Top = fraNetSett.Top + fraNetSett.Height + 2
        lanNote.Left = fraNetSett.Left

        grpLan.Height = lanNote.Top + lanNote.Height + 2

        Try
            ' Unlike the auxiliary module routine, only the last character of the node name gives
            ' the module number. If the module is missing, is not a CModuloLAN, or any step fails,
            ' the exception is swallowed and the address fields keep their previous contents.
            LclModuloLAN = CentraleCorrente.GetMPE(CInt(Strings.Right(NodoCorrente.Name, 1)))


            If LclModuloLAN.Tipo = tipoMODULO.LAN Then
                chkDMCD.Checked = LclModuloLAN.DHCPEnabled
                ' With DHCP on, the address fields are disabled because the module gets its
                ' addresses itself. They are still filled in below.
                If chkDMCD.Checked Then
                    txtIP.Enabled = False
                    txtNet.Enabled = False
                    txtgate.Enabled = False
                    txtdns.Enabled = False
                Else
                    txtIP.Enabled = True
                    txtNet.Enabled = True
                    txtgate.Enabled = True
                    txtdns.Enabled = True
                End If
                ' loadIP must run before the address arrays are read.
                LclModuloLAN.loadIP()

                txtIP.Text = LclModuloLAN.IPaddress(0) & "." & LclModuloLAN.IPaddress(1) & "." & LclModuloLAN.IPaddress(2) & "." & LclModuloLAN.IPaddress(3)
                txtNet.Text = LclModuloLAN.netMask(0) & "." & LclModuloLAN.netMask(1) & "." & LclModuloLAN.netMask(2) & "." & LclModuloLAN.netMask(3)
                txtgate.Text = LclModuloLAN.gateWay(0) & "." & LclModuloLAN.gateWay(1) & "." & LclModuloLAN.gateWay(2) & "." & LclModuloLAN.gateWay(3)
                txtdns.Text = LclModuloLAN.dns(0) & "." & LclModuloLAN.dns(1) & "." & LclModuloLAN.dns(2) & "." & LclModuloLAN.dns(3)

                txtApp.Text = CStr(LclModuloLAN.appPort)

            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub RiempiCampiModuloWireless()
        Dim M As CModuloEsterno
        Dim WireLess As CModuloWL
        M = CentraleCorrente.GetMPE(CInt(Strings.Right(NodoCorrente.Name, 1)))
        If IsNothing(M) Then Exit Sub
        Select Case M.Tipo
            Case tipoMODULO.WIRELESS
                WireLess = M
                With WireLess
                    ' The module fills the supervision combo with its own items first, so that the
                    ' selection by string value on the next line can match one of them.
                    .SetSupervisioneItems(IFR_Supervisione)
                    IFR_Supervisione.SelectedValue = WireLess.Supervisione.ToString
                    IFR_HA.Text = .HouseAddressString
                End With
        End Select
    End Sub

    ''' <summary>
    ''' Stops header clicks from reordering the rows, so each summary table keeps the order in which
    ''' GetDevices returns the devices.
    ''' </summary>
    Public Sub DataGridView_NotSortable(ByRef dgv As DataGridView)
        Dim column As DataGridViewColumn
        For Each column In dgv.Columns
            column.SortMode = DataGridViewColumnSortMode.NotSortable
        Next
    End Sub
    ''' <summary>
    ''' Lists a wireless module's defined sensors as name, house address, type and associated line.
    ''' Unlike the other summaries, this one exits when the module is not present.
    ''' </summary>
    Private Sub RiempiCampiRiepilogoSensoriWireless()
        Dim M As CModuloEsterno
        Dim WL As CModuloWL
        Dim SensoreWL As CWLDevice
        Dim NewIndex As Integer

        M = CentraleCorrente.GetMPE(CInt(Strings.Right(NodoCorrente.Name, 1)))
        If IsNothing(M) Then Exit Sub
        If M.Presente = False Then Exit Sub

        Select Case M.Tipo
            Case tipoMODULO.WIRELESS
                WL = M

                ListaSensoriWL.Rows.Clear()
                DataGridView_NotSortable(ListaSensoriWL)

                ' The first character of the node name picks which device group GetDevices
                ' returns. Only devices marked Definito get a row.
                For Each SensoreWL In WL.GetDevices(Strings.Left(NodoCorrente.Name, 1))
                    If SensoreWL.Definito Then
                        NewIndex = ListaSensoriWL.Rows.Add()
                        ListaSensoriWL.Rows(NewIndex).Cells(0).Value = SensoreWL.Nome
                        ListaSensoriWL.Rows(NewIndex).Cells(1).Value = SensoreWL.HouseAddressString(False)
                        ListaSensoriWL.Rows(NewIndex).Cells(2).Value = SensoreWL.Tipo_Str()
                        ListaSensoriWL.Rows(NewIndex).Cells(3).Value = SensoreWL.LineaAssociataName()
                    End If
                Next
        End Select

    End Sub
    ''' <summary>
    ''' Same pattern as the sensor summary, but the last column is the associated output. The table
    ''' is cleared before filling, so repeated calls do not duplicate rows.
    ''' </summary>
    Private Sub RiempiCampiRiepilogoUsciteWireless()
        Dim M As CModuloEsterno
        Dim WL As CModuloWL
        Dim UscitaWL As CWLDevice
        Dim NewIndex As Integer

        M = CentraleCorrente.GetMPE(CInt(Strings.Right(NodoCorrente.Name, 1)))

        If IsNothing(M) Then Exit Sub
        Select Case M.Tipo
            Case tipoMODULO.WIRELESS
                WL = M
                ListaUsciteWL.Rows.Clear()

                DataGridView_NotSortable(ListaUsciteWL)

                For Each UscitaWL In WL.GetDevices(Strings.Left(NodoCorrente.Name, 1))
                    If UscitaWL.Definito Then
                        NewIndex = ListaUsciteWL.Rows.Add()
                        ListaUsciteWL.Rows(NewIndex).Cells(0).Value = UscitaWL.Nome
                        ListaUsciteWL.Rows(NewIndex).Cells(1).Value = UscitaWL.HouseAddressString(False)
                        ListaUsciteWL.Rows(NewIndex).Cells(2).Value = UscitaWL.Tipo_Str()
                        ListaUsciteWL.Rows(NewIndex).Cells(3).Value = UscitaWL.UscitaAssociataName()
                    End If

                Next
        End Select

    End Sub
    ''' <summary>
    ''' Remote controls get three columns only: name, house address and type.
    ''' </summary>
    Private Sub RiempiCampiRiepilogoTelecomandiWireless()
        Dim M As CModuloEsterno
        Dim WL As CModuloWL
        Dim TelecomandoWL As CWLDevice
        Dim NewIndex As Integer

        M = CentraleCorrente.GetMPE(CInt(Strings.Right(NodoCorrente.Name, 1)))
        If IsNothing(M) Then Exit Sub
        Select Case M.Tipo
            Case tipoMODULO.WIRELESS
                WL = M
                ListaTelecomandiWL.Rows.Clear()
                DataGridView_NotSortable(ListaTelecomandiWL)

                For Each TelecomandoWL In WL.GetDevices(Strings.Left(NodoCorrente.Name, 1))
                    If TelecomandoWL.Definito Then
                        NewIndex = ListaTelecomandiWL.Rows.Add()
                        ListaTelecomandiWL.Rows(NewIndex).Cells(0).Value = TelecomandoWL.Nome
                        ListaTelecomandiWL.Rows(NewIndex).Cells(1).Value = TelecomandoWL.HouseAddressString(False)
                        ListaTelecomandiWL.Rows(NewIndex).Cells(2).Value = TelecomandoWL.Tipo_Str()
                    End If
                Next
        End Select
    End Sub

    Private Sub RiempiCampiRiepilogoTastiereWireless()
        Dim M As CModuloEsterno

        M = CentraleCorrente.GetMPE(CInt(Strings.Right(NodoCorrente.Name, 1)))
        If IsNothing(M) Then Exit Sub
        Select Case M.Tipo
            Case tipoMODULO.WIRELESS
        End Select
    End Sub

    ''' <summary>
    ''' Fills the detail panel of the sensor selected in the tree. Once a sensor has been read from
    ''' the panel, its type and address are locked. The type also stays locked unless the sensor's
    ''' model is UNKNOWN.
    ''' </summary>
    Private Sub RiempiCampiSensoreWireless()
        Dim M As CModuloEsterno
        Dim WL As CModuloWL
        Dim S As CWLDevice
        M = CentraleCorrente.GetMPE(CInt(Strings.Right(NodoCorrente.Name, 1)))
        If IsNothing(M) Then Exit Sub
        Select Case M.Tipo
            Case tipoMODULO.WIRELESS
                WL = M
                S = GetWLDeviceFromNodoCorrente(NodoCorrente.Name)
                If Not IsNothing(S) Then
                    IFR_sen_Nome.Text = S.Nome

                    WL.SetTipoSensoreItems(IFR_Sen_Tipo)
                    IFR_Sen_Tipo.SelectedValue = S.Tipo.ToString
                    IFR_Sen_Tipo.Enabled = Not S.HasBeenRead And S.Modello = tipoMODULOWIRELESS.UNKNOWN

                    ' The associated line is shown but never editable here. Its items are built
                    ' for this particular sensor, so the selected line can be matched by its
                    ' number as a string.
                    IFR_Sen_LineaAssociata.Enabled = False
                    WL.SetLineeItems(IFR_Sen_LineaAssociata, S)
                    If S.LineaAssociata IsNot Nothing Then
                        IFR_Sen_LineaAssociata.SelectedValue = S.LineaAssociata.Numero.ToString
                    Else
                        IFR_Sen_LineaAssociata.Text = ""
                    End If

                    'Indirizzo
                    IFR_Sen_HA.Mask = S.GetHAControlMask
                    IFR_Sen_HA.Text = S.HouseAddressString(False)
                    IFR_Sen_HA.ReadOnly = S.HasBeenRead

                    IFR_sen_Nome.ReadOnly = True
                    RiempiCampiIFR_Sen_filtro(S)
                End If

        End Select

    End Sub
    ''' <summary>
    ''' Fills the remote-control detail panel. The type combo is enabled according to the device's
    ''' read state and model, but shown only when the wireless module's own model is known. The name
    ''' is always read-only, and the address becomes read-only once the device has been read.
    ''' </summary>
    Private Sub RiempiCampiTelecomandoWireless()
        Dim M As CModuloEsterno
        Dim WL As CModuloWL
        Dim TC As CWLDevice
        M = CentraleCorrente.GetMPE(CInt(Strings.Right(NodoCorrente.Name, 1)))
        If IsNothing(M) Then Exit Sub
        Select Case M.Tipo
            Case tipoMODULO.WIRELESS
                WL = M
                TC = GetWLDeviceFromNodoCorrente(NodoCorrente.Name)
                If Not IsNothing(TC) Then
                    With TC
                        IFR_TC_Nome.Text = .Nome
                        IFR_TC_Nome.ReadOnly = True
                        IFR_TC_HA.Text = .HouseAddressString(False)
                        IFR_TC_HA.ReadOnly = .HasBeenRead
                        IFR_TC_Tipo.Enabled = Not .HasBeenRead And .Modello = tipoMODULOWIRELESS.UNKNOWN

                        'Azione
                        WL.SetRCActionsItems(IFR_TC_Azione)

                        'Tipo
                        If WL.Modello = tipoMODULOWIRELESS.UNKNOWN Then
                            ' The label is hidden together with the combo, so no empty type row
                            ' remains.
                            IFR_TC_Tipo.Visible = False
                            IFR_TC_Tipo_Label.Visible = False
                        Else
                            WL.SetRCTypesItems(IFR_TC_Tipo)
                            IFR_TC_Tipo.SelectedValue = .Tipo.ToString
                            IFR_TC_Tipo.Visible = True
                            IFR_TC_Tipo_Label.Visible = True
                        End If

                        'carica la vista delle sessioni
                        ShowIFR_TC_Actions(TC, 0)
                    End With
                End If
        End Select
    End Sub
End Class
