' Edits the CWLDevice objects behind the current tree node, keeping the two tree views, the combo
' boxes and the device objects consistent with each other. Most handlers first resolve the device
' with GetWLDeviceFromNodoCorrente(NodoCorrente.Name), and where a module is needed they take it
' from the last character of that same name, so NodoCorrente must already point at the device's
' node. A change of associated line or output follows a fixed order: remove the old tree nodes,
' swap the reference, then add the new nodes. The shared NoNodeClick flag, set by the key
' handlers, decides whether the event-tree click toggles anything, and a single character filter
' limits what the name boxes accept. The up/down buttons reorder a user's outputs and partitions
' by swapping list items together with the matching array slots.
Option Strict Off
Option Explicit On

Imports System.Text.RegularExpressions
Imports ProgrammerEvo.modCE64

Partial Friend Class frmDocument
    Inherits System.Windows.Forms.Form

#Region " Controls "
#End Region
#Region " Private Vars "

    ''' <summary>
    ''' Orders nodes by Text only when at least one of the two sits on level 1; pairs where neither
    ''' is on level 1, and arguments that are not TreeNodes, return 0 and count as equal.
    ''' </summary>
    Private Class TreeNodeFirstLevelComparer
        Implements System.Collections.IComparer

        Dim m_SortLevel As Integer

        Public Sub New()
            MyBase.New
        End Sub

        Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements System.Collections.IComparer.Compare
            If (Not (TypeOf x Is TreeNode) Or Not (TypeOf y Is TreeNode)) Then
                Return 0
            End If

            Dim tx As TreeNode = CType(x, TreeNode)
            Dim ty As TreeNode = CType(y, TreeNode)

            If (tx.Level <> 1) And (ty.Level <> 1) Then
                Return 0
            End If

            ' String.Compare with two arguments uses the current culture and is case-sensitive, so
            ' texts that differ only in case are not treated as equal.
            Return [String].Compare(tx.Text, ty.Text)

        End Function
    End Class
#End Region

#Region " Local objects "

#End Region

#Region " Public objects "

#End Region

#Region " Declarations and delegates "

    ''' <summary>
    ''' Asks a yes/no question using localized strings 9042 and 1862, and on Yes runs the form's
    ''' methodDelegate through Invoke, so the delegate executes on the thread that owns the form
    ''' even when launchQuestion is called from elsewhere.
    ''' </summary>
    Public Class Question
        Private frm As frmDocument
        Public Sub New(ByRef form As frmDocument)
            frm = form
        End Sub

        Public Sub launchQuestion()
            Dim Message As String = GetLocaleString(IDLingua, "str" & 9042)
            Dim Caption As String = GetLocaleString(IDLingua, "str" & 1862)
            Dim result As DialogResult

            ' The box is shown with DefaultDesktopOnly and no owner argument, so it is not
            ' parented to frm.
            result = MessageBox.Show(Message, Caption, MessageBoxButtons.YesNo, _
                  MessageBoxIcon.Question, MessageBoxDefaultButton.Button1, _
                  MessageBoxOptions.DefaultDesktopOnly, False)

            If result = Windows.Forms.DialogResult.Yes Then
                frm.Invoke(frm.methodDelegate)
            End If
        End Sub
    End Class
    ''' <summary>
    ''' Pairs a display text s with a key k; ToString returns s, so controls that render items
    ''' through ToString show s while k travels with the item.
    ''' </summary>
    Private Class keyItem

        Public s As String
        Public k As String
        Public Sub New(ss As String, kk As String)
            s = ss
            k = kk
        End Sub

        Public Overrides Function ToString() As String
            Return s
        End Function
    End Class
    Public Delegate Sub EnableCallback([bool] As Boolean)
    Public Delegate Sub SetTextCallback(ByVal [text] As String)
    Public Delegate Sub changeState()

#End Region

#Region " GUI Event routines "

    ''' <summary>
    ''' Runs on every TextChanged and again on LostFocus, forcing the Impulsi value to fit the
    ''' device's current Filtro before storing it.
    ''' </summary>
    Private Sub IFR_Sen_Filtro_impulsi_TextChanged(sender As Object, e As EventArgs) Handles IFR_Sen_Filtro_impulsi.TextChanged, IFR_Sen_Filtro_impulsi.LostFocus
        Dim mWLDevice As CWLDevice = GetWLDeviceFromNodoCorrente(NodoCorrente.Name)
        If IsNothing(mWLDevice) Then Exit Sub
        Dim mOldFiltro As Byte = mWLDevice.Filtro
        ' Val yields 0 for non-numeric text, and the result is clamped to 0..255 before the Byte
        ' conversion so it cannot overflow.
        Dim NewImpulsi As Byte = Math.Max(0, Math.Min(255, Val(IFR_Sen_Filtro_impulsi.Text)))
        ' With Filtro 2, 0 becomes 2 and anything above 12 becomes 12, so "20" stores 12 and "abc"
        ' stores 2; Filtro 1 always stores 1 and Filtro 0 always stores 0; any other Filtro keeps
        ' the clamped value.
        If mOldFiltro = 2 Then
            If NewImpulsi = 0 Then NewImpulsi = 2
            If NewImpulsi > 12 Then NewImpulsi = 12
        ElseIf mOldFiltro = 1 Then
            NewImpulsi = 1
        ElseIf mOldFiltro = 0 Then
            NewImpulsi = 0
        End If
        mWLDevice.Impulsi = NewImpulsi

        ' The text is rewritten only when it differs from the stored value; this re-raises
        ' TextChanged once, and the second pass finds the values equal and stops.
        If Val(IFR_Sen_Filtro_impulsi.Text) <> mWLDevice.Impulsi Then
            IFR_Sen_Filtro_impulsi.Text = mWLDevice.Impulsi.ToString
        End If
    End Sub

    ''' <summary>
    ''' Shared by the seven key buttons; each button maps to a 0-based index (Tasto1 to 0, Tasto7 to
    ''' 6), and num stays 0 if the sender matches none of them.
    ''' </summary>
    Private Sub IFR_TC_Tasto1_Click(sender As Object, e As EventArgs) Handles IFR_TC_Tasto1.Click, IFR_TC_Tasto2.Click, IFR_TC_Tasto3.Click, IFR_TC_Tasto4.Click, IFR_TC_Tasto5.Click, IFR_TC_Tasto6.Click, IFR_TC_Tasto7.Click
        Dim btn As Button = sender
        Dim num As Integer
        Dim mWLDevice As CWLDevice = GetWLDeviceFromNodoCorrente(NodoCorrente.Name)
        If btn Is IFR_TC_Tasto1 Then
            num = 0

        End If
        If btn Is IFR_TC_Tasto2 Then
            num = 1
        End If
        If btn Is IFR_TC_Tasto3 Then
            num = 2

        End If
        If btn Is IFR_TC_Tasto4 Then
            num = 3

        End If
        If btn Is IFR_TC_Tasto5 Then
            num = 4

        End If
        If btn Is IFR_TC_Tasto6 Then
            num = 5

        End If
        If btn Is IFR_TC_Tasto7 Then
            num = 6

        End If
        fmainform.ADebug("click tasto " & num)
        ShowIFR_TC_Actions(mWLDevice, num)
    End Sub

    ''' <summary>
    ''' SelectionChangeCommitted fires only on a user choice, so the programmatic selections made
    ''' elsewhere in this file do not re-enter this handler.
    ''' </summary>
    Private Sub IFR_TC_Azione_SelectedIndexChanged(sender As Object, e As EventArgs) Handles IFR_TC_Azione.SelectionChangeCommitted
        Dim mWLDevice As CWLDevice = GetWLDeviceFromNodoCorrente(NodoCorrente.Name)
        If Not mWLDevice Is Nothing Then
            ' Reads the current key through the device's default property, changes its Action,
            ' then assigns it back through the same property, which is the step that stores the
            ' change on the device.
            Dim Tasto As CTastoTelecomando = mWLDevice(mWLDevice.TastoCorrente)
            Tasto.Action = IFR_TC_Azione.SelectedValue.ToString
            mWLDevice(mWLDevice.TastoCorrente) = Tasto
            ' Redraws the action controls for the same key so they reflect the new Action.
            ShowIFR_TC_Actions(mWLDevice, mWLDevice.TastoCorrente)
        End If
    End Sub

    ''' <summary>
    ''' Same read-modify-store pattern as the action handler, but it stores Param and does not
    ''' redraw the controls.
    ''' </summary>
    Private Sub IFR_TC_Option_SelectedIndexChanged(sender As Object, e As EventArgs) Handles IFR_TC_Option.SelectionChangeCommitted
        Dim mWLDevice As CWLDevice = GetWLDeviceFromNodoCorrente(NodoCorrente.Name)
        If Not mWLDevice Is Nothing Then
            Dim Tasto As CTastoTelecomando = mWLDevice(mWLDevice.TastoCorrente)
            Tasto.Param = IFR_TC_Option.SelectedValue.ToString
            mWLDevice(mWLDevice.TastoCorrente) = Tasto
        End If
    End Sub

    ''' <summary>
    ''' Shared LostFocus handler for the three house-address boxes; nothing happens until the mask
    ''' is complete, so a partly typed address is neither checked nor stored.
    ''' </summary>
    Private Sub IFR_Sen_HA_TextChanged(sender As Object, e As EventArgs) Handles IFR_Sen_HA.LostFocus, IFR_Usc_HA.LostFocus, IFR_TC_HA.LostFocus
        Dim mWLDevice As CWLDevice = GetWLDeviceFromNodoCorrente(NodoCorrente.Name)
        Dim mMaskedTextBox As MaskedTextBox = CType(sender, MaskedTextBox)

        If mMaskedTextBox.MaskCompleted Then
            If Not mWLDevice Is Nothing Then


                ' When SetHouseAddress rejects the text, a localized error is shown and the box is
                ' reset to the device's HouseAddressString, discarding the rejected input.
                If Not mWLDevice.SetHouseAddress(mMaskedTextBox.Text) Then
                    MsgBox(GetLocaleString(IDLingua, "str" & 9127), MsgBoxStyle.Critical)
                    mMaskedTextBox.Text = mWLDevice.HouseAddressString
                Else
                    ' After a successful change, only the panel that owns the sender is refilled;
                    ' for the sensor and output boxes, the associated line or output node is
                    ' removed and then re-added so the trees show the new address.
                    If mMaskedTextBox Is IFR_Sen_HA Then
                        RiempiCampiSensoreWireless()
                        EliminaNodoLinea(mWLDevice.LineaAssociata)
                        AggiornaNodoLinea(mWLDevice.LineaAssociata)
                    End If
                    If mMaskedTextBox Is IFR_Usc_HA Then
                        RiempiCampiUscitaWireless()
                        EliminaNodoUscita(mWLDevice.UscitaAssociata)
                        AggiornaNodoUscita(mWLDevice.UscitaAssociata)
                    End If
                    If mMaskedTextBox Is IFR_TC_HA Then RiempiCampiTelecomandoWireless()
                End If


            End If
        End If

    End Sub

    ''' <summary>
    ''' Space replays the node click on the selected node, so the keyboard can toggle events; any
    ''' other key sets NoNodeClick so that a mouse click arriving while the key is down is ignored
    ''' until KeyUp.
    ''' </summary>
    Private Sub IFR_Usc_Eventi_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles IFR_Usc_Eventi.KeyDown

        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        If KeyCode = System.Windows.Forms.Keys.Space Then
            NoNodeClick = False
            ' The synthesized click carries no mouse button and zero coordinates; NodeClick reads
            ' only the node from it.
            IFR_Usc_Eventi_NodeClick(IFR_Usc_Eventi, New System.Windows.Forms.TreeNodeMouseClickEventArgs(IFR_Usc_Eventi.SelectedNode, Windows.Forms.MouseButtons.None, 0, 0, 0))
        Else
            NoNodeClick = True

        End If

    End Sub
    ''' <summary>
    ''' Releasing any key re-enables mouse toggling in the event tree.
    ''' </summary>
    Private Sub IFR_Usc_Eventi_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles IFR_Usc_Eventi.KeyUp
        NoNodeClick = False


    End Sub
    ''' <summary>
    ''' Toggles one event on the device from its tree node. ImageIndex -1 marks an unset node and 1
    ''' a set one, and parents and grandparents carry 1 while any event below them is set. Root
    ''' nodes and the EWU_CENTRALE and EWU_ANOMALIE nodes are never toggled.
    ''' </summary>
    Private Sub IFR_Usc_Eventi_NodeClick(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles IFR_Usc_Eventi.NodeMouseClick

        Dim mWLDevice As CWLDevice = GetWLDeviceFromNodoCorrente(NodoCorrente.Name)
        Dim Nodo As TreeNode = eventArgs.Node
        Dim NodoT As TreeNode
        Dim TrovataParent As Boolean = False
        Dim TrovataParentOfParent As Boolean = False

        If Not mWLDevice Is Nothing Then
            If NoNodeClick = False Then


                If Not Nodo Is Nothing Then
                    If Not Nodo.Parent Is Nothing Then
                        If Nodo.ImageIndex = -1 Then
                            If StrComp(Nodo.Name, "EWU_CENTRALE") <> 0 And StrComp(Nodo.Name, "EWU_ANOMALIE") <> 0 Then 'NON ALLARMABILE
                                Nodo.ImageIndex = 1
                                Nodo.Parent.ImageIndex = 1
                                If Not Nodo.Parent.Parent Is Nothing Then Nodo.Parent.Parent.ImageIndex = 1
                                ' The event number is the hexadecimal part after "_" in the node
                                ' name, so "EWU_0000001A" sets event 26.
                                Dim num As Integer = Convert.ToInt32(Nodo.Name.Split("_")(1), 16)
                                mWLDevice.SetEvent(num)


                            End If

                        Else

                            If StrComp(Nodo.Name, "EWU_CENTRALE") <> 0 And StrComp(Nodo.Name, "EWU_ANOMALIE") <> 0 Then 'NON ALLARMABILE

                                ' Clears the node and the event; the parent and grandparent icons
                                ' are cleared below only if no other set event still belongs to
                                ' them.
                                Nodo.ImageIndex = -1

                                Dim num As Integer = Convert.ToInt32(Nodo.Name.Split("_")(1), 16)
                                mWLDevice.ClearEvent(num)

                                'Controllo i pari livello se sono accesi 
                                For t As Short = 0 To (mWLDevice.MaxEvents) - 1
                                    ' The just-cleared event is no longer set, so it never counts
                                    ' as a sibling here; each set event's node is found by the
                                    ' same name format, e.g. event 26 as "EWU_0000001A".
                                    If (mWLDevice.IsEventSet(t)) Then
                                        NodoT = FindNode(Me.IFR_Usc_Eventi.Nodes, "EWU_" & t.ToString("X8"), True)
                                        If Not NodoT Is Nothing Then
                                            ' Groups are compared by Text, so two branches with
                                            ' the same caption count as the same group.
                                            TrovataParent = TrovataParent Or (NodoT.Parent.Text = Nodo.Parent.Text)

                                            ' The cross-level checks also match when the found
                                            ' node sits one level deeper or shallower than the
                                            ' clicked one, so a parent stays lit when a set event
                                            ' hangs under its own child group.
                                            If Not Nodo.Parent.Parent Is Nothing And Not NodoT.Parent.Parent Is Nothing Then
                                                TrovataParentOfParent = TrovataParentOfParent Or (Nodo.Parent.Parent.Text = NodoT.Parent.Parent.Text)
                                            End If

                                            If Not NodoT.Parent.Parent Is Nothing Then
                                                TrovataParent = TrovataParent Or (Nodo.Parent.Text = NodoT.Parent.Parent.Text)
                                            End If

                                            If Not Nodo.Parent.Parent Is Nothing Then
                                                TrovataParentOfParent = TrovataParentOfParent Or (Nodo.Parent.Parent.Text = NodoT.Parent.Text)
                                            End If
                                        End If
                                    End If
                                Next
                                ' Only when no set event matched is the parent, and then the
                                ' grandparent, turned back to -1.
                                If TrovataParent = False Then Nodo.Parent.ImageIndex = -1
                                If TrovataParentOfParent = False And Not Nodo.Parent.Parent Is Nothing Then Nodo.Parent.Parent.ImageIndex = -1
                            End If
                        End If
                        NodoClick = False


                    End If
                    ' SelectedImageIndex is copied from ImageIndex on the node and its ancestors
                    ' so the selected node does not show a different icon than its state.
                    Nodo.SelectedImageIndex = Nodo.ImageIndex
                    If Not Nodo.Parent Is Nothing Then
                        Nodo.Parent.SelectedImageIndex = Nodo.Parent.ImageIndex

                        If Not Nodo.Parent.Parent Is Nothing Then
                            Nodo.Parent.Parent.SelectedImageIndex = Nodo.Parent.Parent.ImageIndex
                        End If

                    End If

                End If
            End If
        End If

    End Sub
    ''' <summary>
    ''' GetMPE receives the last character of the current node name, e.g. a name ending in "3"
    ''' passes "3"; only modules whose Tipo is 2 are handled, and Option Strict Off lets the
    ''' assignment to CModuloWL convert at run time.
    ''' </summary>
    Private Sub IFR_Usc_Tipo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles IFR_Usc_tipo.SelectionChangeCommitted
        Dim mmod As CModuloEsterno
        If Not IsNothing(IFR_Usc_tipo.SelectedValue) Then
            mmod = CentraleCorrente.GetMPE(Microsoft.VisualBasic.Right(NodoCorrente.Name, 1))

            If IsNothing(mmod) Then Exit Sub
            If mmod.Tipo = 2 Then
                Dim mWLModule As CModuloWL
                mWLModule = mmod

                Dim mWLDevice As CWLDevice
                mWLDevice = GetWLDeviceFromNodoCorrente(NodoCorrente.Name)
                If Not IsNothing(mWLDevice) Then

                    ' The new type is stored before the event tree and output list are rebuilt,
                    ' since both rebuild calls receive the device.
                    mWLDevice.Tipo = IFR_Usc_tipo.SelectedValue.ToString()

                    mWLModule.InitTreeEventiUscita(Me.IFR_Usc_Eventi, mWLDevice)
                    mWLModule.SetUsciteItems(Me.IFR_Usc_UscitaAssociata, mWLDevice)

                    ' After rebuilding the list, the device's current output is reselected; this
                    ' is programmatic, so SelectionChangeCommitted does not fire.
                    IFR_Usc_UscitaAssociata.SelectedValue = mWLDevice.UscitaAssociata.Numero.ToString
                End If
            End If

        End If
    End Sub
    Private Sub IFR_TC_Tipo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles IFR_TC_Tipo.SelectionChangeCommitted
        Dim mmod As CModuloEsterno
        If Not IsNothing(IFR_TC_Tipo.SelectedValue) Then
            mmod = CentraleCorrente.GetMPE(Microsoft.VisualBasic.Right(NodoCorrente.Name, 1))
            If IsNothing(mmod) Then Exit Sub
            If mmod.Tipo = 2 Then
                Dim mWLModule As CModuloWL
                mWLModule = mmod

                Dim mWLDevice As CWLDevice
                mWLDevice = GetWLDeviceFromNodoCorrente(NodoCorrente.Name)
                If Not IsNothing(mWLDevice) Then
                    mWLDevice.Tipo = IFR_TC_Tipo.SelectedValue.ToString
                    ' A type change always redraws the actions starting from key 0.
                    ShowIFR_TC_Actions(mWLDevice, 0)
                End If
            End If

        End If
    End Sub

    ''' <summary>
    ''' Any key pressed in this box marks a name edit as in progress through the shared
    ''' InNameEditing flag.
    ''' </summary>
    Private Sub _txtUscita_0_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles _txtUscita_0.KeyDown
        InNameEditing = True


    End Sub

    ''' <summary>
    ''' Nothing changes unless the device already has a line and the chosen number differs from it.
    ''' The new line is looked up under "L" plus two digits, e.g. 7 as "L07".
    ''' </summary>
    Private Sub IFR_Sen_LineaAssociata_SelectedIndexChanged(sender As Object, e As EventArgs) Handles IFR_Sen_LineaAssociata.SelectionChangeCommitted
        Dim mmod As CModuloEsterno
        If Not IsNothing(IFR_Sen_LineaAssociata.SelectedValue) Then
            mmod = CentraleCorrente.GetMPE(Microsoft.VisualBasic.Right(NodoCorrente.Name, 1))
            If IsNothing(mmod) Then Exit Sub
            If mmod.Tipo = 2 Then
                Dim mWLModule As CModuloWL
                mWLModule = mmod

                Dim mWLDevice As CWLDevice
                mWLDevice = GetWLDeviceFromNodoCorrente(NodoCorrente.Name)
                If Not IsNothing(mWLDevice) Then
                    Dim IDLinea As Integer
                    ' CByte throws on a non-numeric value or one above 255, so the combo values
                    ' must be line numbers in that range.
                    IDLinea = CByte(IFR_Sen_LineaAssociata.SelectedValue.ToString)
                    If Not IsNothing(mWLDevice.LineaAssociata) Then
                        If IDLinea <> mWLDevice.LineaAssociata.Numero Then

                            Dim Lin As CLinea = CentraleCorrente.Linee.Item("L" & IDLinea.ToString("00"))

                            'HARDWARE TREE
                            If Not Lin Is Nothing Then
                                ' The old line's nodes are removed before the reference changes,
                                ' because EliminaNodoLinea locates them from the line's own
                                ' fields.
                                EliminaNodoLinea(mWLDevice.LineaAssociata)
                                mWLDevice.LineaAssociata = Lin
                                AggiornaNodoLinea(mWLDevice.LineaAssociata)
                            End If
                            ' The list is rebuilt and the device's line reselected; if the lookup
                            ' returned Nothing, the old line stays assigned and the combo snaps
                            ' back to it.
                            mWLModule.SetLineeItems(Me.IFR_Sen_LineaAssociata, mWLDevice)

                            IFR_Sen_LineaAssociata.SelectedValue = mWLDevice.LineaAssociata.Numero.ToString

                        End If
                    End If
                End If
            End If

        End If
    End Sub


    ''' <summary>
    ''' Same flow as the line handler, applied to outputs: it requires an existing output and a
    ''' different number, and looks the new one up as "U" plus two digits, e.g. 12 as "U12".
    ''' </summary>
    Private Sub IFR_Usc_UscitaAssociata_SelectedIndexChanged(sender As Object, e As EventArgs) Handles IFR_Usc_UscitaAssociata.SelectionChangeCommitted
        Dim mmod As CModuloEsterno
        If Not IsNothing(IFR_Usc_UscitaAssociata.SelectedValue) Then
            mmod = CentraleCorrente.GetMPE(Microsoft.VisualBasic.Right(NodoCorrente.Name, 1))
            If IsNothing(mmod) Then Exit Sub
            If mmod.Tipo = 2 Then
                Dim mWLModule As CModuloWL
                mWLModule = mmod

                Dim mWLDevice As CWLDevice
                mWLDevice = GetWLDeviceFromNodoCorrente(NodoCorrente.Name)
                If Not IsNothing(mWLDevice) Then
                    Dim IDUscita As Integer
                    IDUscita = CByte(IFR_Usc_UscitaAssociata.SelectedValue.ToString)
                    If Not IsNothing(mWLDevice.UscitaAssociata) Then
                        If IDUscita <> mWLDevice.UscitaAssociata.Numero Then

                            Dim UscitaAssociata As CUscita = CentraleCorrente.Uscite.Item("U" & IDUscita.ToString("00"))

                            'HARDWARE TREE
                            If Not UscitaAssociata Is Nothing Then
                                ' The old output's nodes are removed while the reference still
                                ' points to it; the new output is then attached and its nodes
                                ' added.
                                EliminaNodoUscita(mWLDevice.UscitaAssociata)
                                mWLDevice.UscitaAssociata = UscitaAssociata
                                AggiornaNodoUscita(mWLDevice.UscitaAssociata)
                            End If
                            ' Rebuilding and reselecting puts the combo back on the old output
                            ' when the lookup found nothing.
                            mWLModule.SetUsciteItems(Me.IFR_Usc_UscitaAssociata, mWLDevice)

                            IFR_Usc_UscitaAssociata.SelectedValue = mWLDevice.UscitaAssociata.Numero.ToString

                        End If
                    End If
                End If
            End If

        End If
    End Sub
    ''' <summary>
    ''' Rebuilds an output's nodes in both trees; outputs numbered above Costanti.NMAX_USCITE get no
    ''' nodes.
    ''' </summary>
    Public Sub AggiornaNodoUscita(ByVal Uscita As CUscita)
        With Uscita
            If .Numero <= Costanti.NMAX_USCITE Then
                'ELIMINA IL NODO
                If .Assegnata Then
                    'CONTROLLA PRIMA SE ESISTE...
                    If Not modCE64.FindNode(Me.trvwCentrale.Nodes, "U" & .Numero.ToString("00"), True) Is Nothing Then
                        Uscita.EliminaNodo(Me.trvwCentrale, modCE64.FindNode(Me.trvwCentrale.Nodes, "U" & .Numero.ToString("00"), True))
                    End If
                    .EliminaNodo(Me.trvwCentrale, modCE64.FindNode(Me.trvwCentrale.Nodes, "U" & .Numero.ToString("00"), True))

                    ' In the panel tree an output with Area 255 goes under "UY", any other nonzero
                    ' Area under "OA" plus two digits (Area 4 under "OA04"), and Area 0 gets no
                    ' node there.
                    If .Area = 255 Then
                        Uscita.AggiungiNodo(Me.trvwCentrale, modCE64.FindNode(Me.trvwCentrale.Nodes, "UY", True))
                    ElseIf .Area <> 0 Then
                        Uscita.AggiungiNodo(Me.trvwCentrale, modCE64.FindNode(Me.trvwCentrale.Nodes, "OA" & .Area.ToString("00"), True))
                    End If
                End If
                If .Definita Then
                    ' Hardware node names combine module and terminal as ModuloUscite*100+Morsetto
                    ' in three digits, so module 2 terminal 5 is "U205", re-added under "O02".
                    .EliminaNodo(Me.trvwHardWare, modCE64.FindNode(Me.trvwHardWare.Nodes, "U" & (.ModuloUscite * 100 + .Morsetto).ToString("000"), True))
                    Uscita.AggiungiNodo(Me.trvwHardWare, modCE64.FindNode(Me.trvwHardWare.Nodes, "O" & .ModuloUscite.ToString("00"), True))

                End If

            End If
        End With
    End Sub
    ''' <summary>
    ''' Removes every node of a line from both trees, leaving the line object itself unchanged.
    ''' </summary>
    Private Sub EliminaNodoLinea(ByVal lclLinea As CLinea)
        With lclLinea
            If Not lclLinea Is Nothing Then
                'ELIMINA IL NODO
                If .Assegnata Then


                    .EliminaNodo(Me.trvwCentrale, modCE64.FindNode(Me.trvwCentrale.Nodes, "L" & .Numero.ToString("00"), True))
                    For i As Integer = 1 To Costanti.NMAX_PARTIZIONI
                        If (.Partizione And CLng(2 ^ (i - 1))) = 2 ^ (i - 1) Then
                            .EliminaNodo(Me.trvwCentrale, modCE64.FindNode(Me.trvwCentrale.Nodes, "L" & Microsoft.VisualBasic.Compatibility.VB6.Format(i, "00") & .Numero.ToString("00"), True))
                        End If
                    Next

                End If
                If .Definita Then
                    ' Hardware names pack module and input as ModuloIngressi*100+Ingresso in four
                    ' digits, so module 3 input 12 is "L0312".
                    .EliminaNodo(Me.trvwHardWare, modCE64.FindNode(Me.trvwHardWare.Nodes, "L" & (.ModuloIngressi * 100 + .Ingresso).ToString("0000"), True))
                End If
            End If
        End With
    End Sub
    ''' <summary>
    ''' Removes an output's panel-tree node if assigned and its hardware-tree node if defined; a
    ''' Nothing argument does nothing.
    ''' </summary>
    Private Sub EliminaNodoUscita(ByVal lclUscita As CUscita)
        If Not IsNothing(lclUscita) Then
            With lclUscita
                'ELIMINA IL NODO
                If .Assegnata Then
                    .EliminaNodo(Me.trvwCentrale, modCE64.FindNode(Me.trvwCentrale.Nodes, "U" & .Numero.ToString("00"), True))
                End If
                If .Definita Then
                    .EliminaNodo(Me.trvwHardWare, modCE64.FindNode(Me.trvwHardWare.Nodes, "U" & (.ModuloUscite * 100 + .Morsetto).ToString("000"), True))
                End If
            End With
        End If
    End Sub

    ''' <summary>
    ''' Returns True when the text holds any character outside ASCII letters, digits, whitespace,
    ''' backspace and ? ! , . &amp; ' / -, so accented letters are rejected too.
    ''' </summary>
    Private Function checkChars(ByVal s As String) As Boolean
        ' Inside a character class, \b means backspace, which is why the Backspace key still
        ' reaches the name boxes.
        Dim rxInvalid As Regex = New Regex("[^a-zA-Z0-9?!,.&'/\-\s\b]")
        If rxInvalid.IsMatch(s) Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Each KeyPress handler below sets Handled to checkChars' result, so a True result discards
    ''' the typed character before it reaches the box.
    ''' </summary>
    Private Sub _txtUscita_0_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles _txtUscita_0.KeyPress
        e.Handled = checkChars(e.KeyChar.ToString)
    End Sub

    Private Sub _txtLinea_0_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles _txtLinea_0.KeyPress
        e.Handled = checkChars(e.KeyChar.ToString)
    End Sub

    Private Sub _txtPartizione_1_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles _txtPartizione_1.KeyPress
        e.Handled = checkChars(e.KeyChar.ToString)
    End Sub

    Private Sub _txtTastiera_1_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles _txtTastiera_1.KeyPress
        e.Handled = checkChars(e.KeyChar.ToString)
    End Sub

    Private Sub _txtInseritore_1_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles _txtInseritore_1.KeyPress
        e.Handled = checkChars(e.KeyChar.ToString)
    End Sub

    Private Sub _txtUtenti_1_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles _txtUtenti_1.KeyPress
        e.Handled = checkChars(e.KeyChar.ToString)
    End Sub

    Private Sub _txtAzione_1_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles _txtAzione_1.KeyPress
        e.Handled = checkChars(e.KeyChar.ToString)
    End Sub

    Private Sub _txtMPE_0_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles _txtMPE_0.KeyPress
        e.Handled = checkChars(e.KeyChar.ToString)
    End Sub

    Private Sub IFR_sen_Nome_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles IFR_sen_Nome.KeyPress
        e.Handled = checkChars(e.KeyChar.ToString)
    End Sub

    Private Sub IFR_Usc_nome_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles IFR_Usc_nome.KeyPress
        e.Handled = checkChars(e.KeyChar.ToString)
    End Sub

    Private Sub IFR_TC_Nome_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles IFR_TC_Nome.KeyPress
        e.Handled = checkChars(e.KeyChar.ToString)
    End Sub

    Private Sub lstLineeAssociabili_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub grdmoduloin_DblClick(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' The list index is 0-based while UsciteControllabili is used 1-based, so list item n maps to
    ''' slot n+1. Moving up swaps slots n+1 and n and list items n and n-1, e.g. index 2 swaps slots
    ''' 3 and 2, and the selection moves to 1.
    ''' </summary>
    Private Sub UpUtenteUscita_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles UpUtenteUscita.Click
        Dim intStart As Short
        Dim strUp As String
        Dim strDown As String
        Dim bytTemp As Short

        intStart = lstUtenteUscita(1).SelectedIndex
        ' The first item cannot move up, and -1 (no selection) is excluded by the same test.
        If intStart > 0 Then
            strUp = Microsoft.VisualBasic.Compatibility.VB6.GetItemString(lstUtenteUscita(1), intStart)
            bytTemp = LclUtente.UsciteControllabili(intStart + 1)
            LclUtente.UsciteControllabili(intStart + 1) = LclUtente.UsciteControllabili(intStart)
            LclUtente.UsciteControllabili(intStart) = bytTemp
            strDown = Microsoft.VisualBasic.Compatibility.VB6.GetItemString(lstUtenteUscita(1), intStart - 1)
            Microsoft.VisualBasic.Compatibility.VB6.SetItemString(lstUtenteUscita(1), intStart, strDown)
            Microsoft.VisualBasic.Compatibility.VB6.SetItemString(lstUtenteUscita(1), intStart - 1, strUp)

            lstUtenteUscita(1).SelectedIndex = intStart - 1
        End If


    End Sub
    ''' <summary>
    ''' Moving down swaps slots n+1 and n+2 together with list items n and n+1; the last item and no
    ''' selection are excluded, e.g. index 0 swaps slots 1 and 2 and the selection moves to 1.
    ''' </summary>
    Private Sub DownUtenteUscita_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles DownUtenteUscita.Click
        Dim intStart As Short
        Dim strUp As String
        Dim strDown As String
        Dim bytTemp As Short

        intStart = lstUtenteUscita(1).SelectedIndex
        If intStart >= 0 And intStart < lstUtenteUscita(1).Items.Count - 1 Then
            strUp = Microsoft.VisualBasic.Compatibility.VB6.GetItemString(lstUtenteUscita(1), intStart)
            bytTemp = LclUtente.UsciteControllabili(intStart + 1)
            LclUtente.UsciteControllabili(intStart + 1) = LclUtente.UsciteControllabili(intStart + 1 + 1)
            LclUtente.UsciteControllabili(intStart + 2) = bytTemp
            strDown = Microsoft.VisualBasic.Compatibility.VB6.GetItemString(lstUtenteUscita(1), intStart + 1)
            Microsoft.VisualBasic.Compatibility.VB6.SetItemString(lstUtenteUscita(1), intStart, strDown)
            Microsoft.VisualBasic.Compatibility.VB6.SetItemString(lstUtenteUscita(1), intStart + 1, strUp)

            lstUtenteUscita(1).SelectedIndex = intStart + 1
        End If
    End Sub
    ''' <summary>
    ''' Same down move as for outputs, applied to lstUtentePartizioni(0) and the 1-based
    ''' OrdinePartizioni, so list and array order stay the same.
    ''' </summary>
    Private Sub DownUtentePartizioneNew_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles DownUtentePartizioneNew.Click
        Dim intStart As Short
        Dim strUp As String
        Dim strDown As String
        Dim bytTemp As Short

        intStart = lstUtentePartizioni(0).SelectedIndex
        If intStart >= 0 And intStart < lstUtentePartizioni(0).Items.Count - 1 Then
            strUp = Microsoft.VisualBasic.Compatibility.VB6.GetItemString(lstUtentePartizioni(0), intStart)
            bytTemp = LclUtente.OrdinePartizioni(intStart + 1)
            LclUtente.OrdinePartizioni(intStart + 1) = LclUtente.OrdinePartizioni(intStart + 1 + 1)
            LclUtente.OrdinePartizioni(intStart + 2) = bytTemp
            strDown = Microsoft.VisualBasic.Compatibility.VB6.GetItemString(lstUtentePartizioni(0), intStart + 1)
            Microsoft.VisualBasic.Compatibility.VB6.SetItemString(lstUtentePartizioni(0), intStart, strDown)
            Microsoft.VisualBasic.Compatibility.VB6.SetItemString(lstUtentePartizioni(0), intStart + 1, strUp)

            lstUtentePartizioni(0).SelectedIndex = intStart + 1
        End If
    End Sub
    ''' <summary>
    ''' Up move for partitions: list item n and slot n+1 trade places with item n-1 and slot n, and
    ''' the first item is never moved.
    ''' </summary>
    Private Sub UpUtentePartizioneNew_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles UpUtentePartizioneNew.Click
        Dim intStart As Short
        Dim strUp As String
        Dim strDown As String
        Dim bytTemp As Short

        intStart = lstUtentePartizioni(0).SelectedIndex
        If intStart > 0 Then
            strUp = Microsoft.VisualBasic.Compatibility.VB6.GetItemString(lstUtentePartizioni(0), intStart)
            bytTemp = LclUtente.OrdinePartizioni(intStart + 1)
            LclUtente.OrdinePartizioni(intStart + 1) = LclUtente.OrdinePartizioni(intStart)
            LclUtente.OrdinePartizioni(intStart) = bytTemp
            strDown = Microsoft.VisualBasic.Compatibility.VB6.GetItemString(lstUtentePartizioni(0), intStart - 1)
            Microsoft.VisualBasic.Compatibility.VB6.SetItemString(lstUtentePartizioni(0), intStart, strDown)
            Microsoft.VisualBasic.Compatibility.VB6.SetItemString(lstUtentePartizioni(0), intStart - 1, strUp)

            lstUtentePartizioni(0).SelectedIndex = intStart - 1
        End If


    End Sub
#End Region
End Class
