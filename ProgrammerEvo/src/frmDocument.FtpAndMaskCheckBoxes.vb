' Turns progress states from an FTP transfer object into enabling or disabling the form, and turns
' clicks in several check box arrays into bit masks on the objects being edited. Each check box
' handler gets its box number from the control array's GetIndex and uses it as a bit position, 2 ^
' Index. It ORs the bit in when the box is checked and ANDs out its complement when cleared.
' Handlers do nothing until mInitialized is set, and most also skip while First is set. The area
' handler also updates the other areas, a user entry and the area's tree node.
Imports Microsoft.VisualBasic.Compatibility

Partial Friend Class frmDocument
    Inherits System.Windows.Forms.Form

    Friend WithEvents IFR_Usc_nome As System.Windows.Forms.TextBox
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents IFR_HA As System.Windows.Forms.TextBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents IFR_TC_HA As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents IFR_TC_Nome As System.Windows.Forms.TextBox
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewComboBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewCheckBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewComboBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SensorName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SensorHA As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TipoSensore As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SensoreWLLinea As System.Windows.Forms.DataGridViewTextBoxColumn
    Public WithEvents _optMPE_5 As System.Windows.Forms.RadioButton
    Friend WithEvents DownUtenteUscita As System.Windows.Forms.Button
    Friend WithEvents UpUtenteUscita As System.Windows.Forms.Button
    Friend WithEvents DownUtentePartizioneNew As System.Windows.Forms.Button
    Friend WithEvents UpUtentePartizioneNew As System.Windows.Forms.Button
    Friend WithEvents _tabNumeri0 As System.Windows.Forms.DataGridView
    Friend WithEvents _TabNumeri3 As System.Windows.Forms.DataGridView
    Friend WithEvents _TabNumeri2 As System.Windows.Forms.DataGridView
    Friend WithEvents _TabNumeri1 As System.Windows.Forms.DataGridView
    Friend WithEvents grdAzioni As System.Windows.Forms.DataGridView
    Friend WithEvents Label18 As System.Windows.Forms.Label
    ''' <summary>
    ''' Declared WithEvents so that ftp_Update receives its Update events; the object is created
    ''' together with the form.
    ''' </summary>
    Friend WithEvents ftp As New FTPmod

    ''' <summary>
    ''' Passes the state byte carried by the event to getFTPState, so every FTP state change goes
    ''' through one place.
    ''' </summary>
    Public Sub ftp_Update(ByRef e As UpdateEventArgs) Handles ftp.Update
        getFTPState(e.EventArgs)
    End Sub
    ''' <summary>
    ''' State 10 marks a write as successful without touching the form's enabled state. State 12
    ''' re-enables the form. Any other state disables the form and clears scritturaOK. States 10 and
    ''' other states also show their state text through loadStateString.
    ''' </summary>
    Public Sub getFTPState(ByVal st As Byte)
        Select Case st
            Case 10
                scritturaOK = True
                loadStateString(st)
            Case 12
                ' The confirmation appears only if state 10 arrived after the last other state. A
                ' 10 then 12 sequence shows it; a 10, then an error state, then 12 does not.
                If scritturaOK Then MsgBox(GetLocaleString(IDLingua, "str9041"), MsgBoxStyle.Information)
                enableFormState(True)
            Case Else
                enableFormState(False)
                scritturaOK = False
                loadStateString(st)
        End Select
    End Sub

    '-------------------------Lcl
    Private Sub chkArea_CheckStateChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles chkArea.CheckStateChanged
        ' Box Index sets or clears bit Index in the Dipendenza mask of the area being edited. Each
        ' change then propagates to the other areas of CentraleCorrente and to the tree view.
        Dim Index As Short = chkArea.GetIndex(eventSender)
        Dim byteValue As Byte
        Dim wIDUtente As String
        Dim LT As CArea
        Dim AS3 As CArea = Nothing
        Dim WU As CUtente = Nothing
        Dim objTreeNode As System.Windows.Forms.TreeNode

        If Not mInitialized Then Exit Sub
        If Not First Then
            If Index = 7 Then
                ' Index 7 gets the literal &H80, the same value 2 ^ 7 would give.
                byteValue = &H80
            Else
                byteValue = 2 ^ Index
            End If
            LT = LclArea
            If Not (CentraleCorrente Is Nothing) Then
                ' The area matching the box is keyed by its number in two digits, so Index 2 looks
                ' up "A03".
                AS3 = CentraleCorrente.Aree.Item("A" & VB6.Format(Index + 1, "00"))
            End If
            If chkArea(Index).CheckState = System.Windows.Forms.CheckState.Checked Then
                LT.Dipendenza = CByte(LT.Dipendenza Or byteValue)
                If Not (AS3 Is Nothing) Then
                    AS3.HaAreeComuni = True
                End If
            Else
                LT.Dipendenza = CByte(LT.Dipendenza And Not byteValue)
                If Not (AS3 Is Nothing) Then
                    ' Unchecking does not simply clear HaAreeComuni on the matching area. The flag
                    ' is recomputed and stays True if any defined area still has this bit in its
                    ' Dipendenza.
                    AS3.HaAreeComuni = False
                    For Each AltraArea As CArea In CentraleCorrente.Aree
                        If AltraArea.Definita Then
                            If (AltraArea.Dipendenza And byteValue) <> 0 Then
                                AS3.HaAreeComuni = True
                                Exit For
                            End If
                        End If
                    Next
                End If
            End If
            ' An area with any dependency bit set is emptied through SvuotaArea. With no
            ' dependencies, its user "XM" plus the area number, for example "XM3" for area 3, is
            ' set active again.
            If LT.Dipendenza <> 0 Then
                LT.SvuotaArea()
            Else
                wIDUtente = "XM" & VB6.Format(LT.Numero, "0")
                If Not (CentraleCorrente Is Nothing) Then
                    WU = CType(CentraleCorrente.Utenti.Item(wIDUtente), CUtente)
                End If
                If Not (WU Is Nothing) Then WU.Attivo = True
            End If
            If Not (CentraleCorrente Is Nothing) Then
                For Each AS3 In CentraleCorrente.Aree
                    If AS3.Definita Then
                        If AS3.Numero <> LT.Numero Then
                            ' Clears this area's own bit from every other defined area, so an area
                            ' that now depends on others cannot itself be a dependency. For area 3
                            ' the bit cleared is 2 ^ 2 = 4.
                            AS3.Dipendenza = AS3.Dipendenza And Not (2 ^ (LT.Numero - 1))
                        End If
                    End If
                Next
            End If
            ' BeginUpdate and EndUpdate bracket the rebuild so the tree repaints once. The area's
            ' node is removed and added again under the "Y" node for frmKey, then made the
            ' selected node. After that, shared-area nodes are added and the shared-area options
            ' refreshed.
            trvwCentrale.BeginUpdate()
            Dim selItem As String = "A" & VB6.Format(LT.Numero, "00")
            objTreeNode = FindNode(trvwCentrale.Nodes, selItem, True)
            objTreeNode.Remove()
            trvwCentrale.SelectedNode = LT.AggiungiNodo(trvwCentrale, FindNode(trvwCentrale.Nodes, "Y" & VB6.Format(frmKey, "00"), True), OperatoreCorrente.Livello, OperatoreCorrente.Opzioni)
            If Not (CentraleCorrente Is Nothing) Then
                CentraleCorrente.AggiungiAreeComuni(trvwCentrale, LT)
            End If
            DisabilitaOpzioniAC()
            trvwCentrale.EndUpdate()
        End If
    End Sub

    Private Sub chkAreaSuoni_CheckStateChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles chkAreaSuoni.CheckStateChanged
        ' Unlike most handlers here, this one does not check First. It exits when there is no
        ' CentraleCorrente, because the bit is stored on it.
        If Not mInitialized Then Exit Sub
        If CentraleCorrente Is Nothing Then Exit Sub
        Dim Index As Short = chkAreaSuoni.GetIndex(eventSender)
        If chkAreaSuoni(Index).CheckState = System.Windows.Forms.CheckState.Checked Then
            ' Box Index maps to bit Index of the Suoni mask, so box 3 adds 8.
            CentraleCorrente.Suoni = CentraleCorrente.Suoni Or (2 ^ Index)
        Else
            CentraleCorrente.Suoni = CentraleCorrente.Suoni And Not (2 ^ Index)
        End If
    End Sub

    Private Sub chkAreeInseritore_CheckStateChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles chkAreeInseritore.CheckStateChanged
        Dim Index As Short
        Dim ASC As Short

        If Not mInitialized Then Exit Sub
        Index = chkAreeInseritore.GetIndex(eventSender)
        ' The mask is changed only outside First and only when a CentraleCorrente exists.
        If Not First And Not (CentraleCorrente Is Nothing) Then
            ' ASC holds the single bit for this box, for example 2 ^ 4 = 16 for box 4.
            ASC = 2 ^ Index
            If chkAreeInseritore(Index).CheckState = System.Windows.Forms.CheckState.Checked Then
                LclInseritore.Area = LclInseritore.Area Or ASC
            Else
                LclInseritore.Area = LclInseritore.Area And Not ASC
            End If
        End If
    End Sub

    Private Sub chkAreeTastiera_CheckStateChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles chkAreeTastiera.CheckStateChanged
        Dim Index As Short
        Dim ASC As Short

        If Not mInitialized Then Exit Sub
        Index = chkAreeTastiera.GetIndex(eventSender)
        If Not First And Not (CentraleCorrente Is Nothing) Then
            ASC = 2 ^ Index
            If chkAreeTastiera(Index).CheckState = System.Windows.Forms.CheckState.Checked Then
                LclTastiera.AreeTastiera = LclTastiera.AreeTastiera Or ASC
            Else
                LclTastiera.AreeTastiera = LclTastiera.AreeTastiera And Not ASC
            End If
            ' The super-key combo box is rebuilt after every change to the keyboard's area mask.
            InitCmbSupertasto()
        End If
    End Sub

    Private Sub chkAzioneWeek_CheckStateChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles chkAzioneWeek.CheckStateChanged
        Dim Index As Short
        Dim byteValue As Byte

        If Not mInitialized Then Exit Sub
        Index = chkAzioneWeek.GetIndex(eventSender)
        If Not First Then
            ' Index 7 gets the literal &H80, the same as 2 ^ 7, so the eight boxes fill all bits
            ' of the byte Settimana mask.
            If Index = 7 Then
                byteValue = &H80
            Else
                byteValue = 2 ^ Index
            End If
            If chkAzioneWeek(Index).CheckState = System.Windows.Forms.CheckState.Checked Then
                LclAzione.Settimana = LclAzione.Settimana Or byteValue
            Else
                LclAzione.Settimana = LclAzione.Settimana And Not byteValue
            End If
        End If
    End Sub

    Private Sub chkBZTastiera_CheckStateChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles chkBZTastiera.CheckStateChanged
        Dim Index As Short
        Dim ASC As Short

        If Not mInitialized Then Exit Sub
        Index = chkBZTastiera.GetIndex(eventSender)
        If Not First Then
            ' Same bit scheme as the area masks, applied to the Buzzer mask of the keyboard being
            ' edited.
            ASC = 2 ^ Index
            If chkBZTastiera(Index).CheckState = System.Windows.Forms.CheckState.Checked Then
                LclTastiera.Buzzer = LclTastiera.Buzzer Or ASC
            Else
                LclTastiera.Buzzer = LclTastiera.Buzzer And Not ASC
            End If
        End If
    End Sub

    Private Sub chkCanaleTele_CheckStateChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles chkCanaleTele.CheckStateChanged
        Dim Index As Short

        If Not mInitialized Then Exit Sub
        Index = chkCanaleTele.GetIndex(eventSender)
        ' Only Unchecked clears the bit; Checked or Indeterminate sets it. This handler does not
        ' check First, so it updates Opzioni whenever the form is initialized.
        If chkCanaleTele(Index).CheckState = System.Windows.Forms.CheckState.Unchecked Then
            LclCanale.Opzioni = LclCanale.Opzioni And Not (2 ^ Index)
        Else
            LclCanale.Opzioni = LclCanale.Opzioni Or (2 ^ Index)
        End If
    End Sub

    Private Sub chkCanaliAd_CheckStateChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles chkCanaliAd.CheckStateChanged
        Dim Index As Short
        Dim byteValue As Byte
        Dim CLT As CCanale = Nothing

        If Not mInitialized Then Exit Sub
        Index = chkCanaliAd.GetIndex(eventSender)
        If Not First Then
            ' Box Index stands for channel Index + 1 of the dialler module shown.
            CLT = CentraleCorrente.Canali(CInt(Microsoft.VisualBasic.Right(NodoCorrente.Name, 1))).Item("N" & (Index + 1).ToString("00"))
            If Index = 7 Then
                byteValue = &H80
            Else
                byteValue = 2 ^ Index
            End If
            If chkCanaliAd(Index).CheckState = System.Windows.Forms.CheckState.Checked Then
                ' A checked box sets the channel's bit in CanaliADAttivi and its Tipo to 0. A
                ' cleared box clears the bit and sets Tipo to 1, so the two always change together
                ' when the channel exists.
                LclDialler.CanaliADAttivi = LclDialler.CanaliADAttivi Or byteValue
                If Not (CLT Is Nothing) Then
                    CLT.Tipo = 0
                End If
            Else
                LclDialler.CanaliADAttivi = LclDialler.CanaliADAttivi And Not byteValue
                If Not (CLT Is Nothing) Then
                    CLT.Tipo = 1
                End If
            End If
        End If
    End Sub

End Class
