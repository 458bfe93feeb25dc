' Fills the dialler page of the document form from the selected dialler module's configuration,
' and prepares the combo boxes that page uses. RiempiCampiDialler reads the current tree node name
' to pick a module from CentraleCorrente. It stores that module's dialler and the first area in
' the form fields LclDialler and LclArea, then decodes the Config bytes and the OpzioniArea bit
' field into check boxes, text boxes, combos and the SIM expiry picker. It calls InitComboDialler
' before selecting a country, because the selected index is taken straight from the stored byte.
' InitComboCanaleVocabolario fills four voice-channel combos from LclCanale, which must already be
' set.
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility
Imports CE64Repository.CCT
Partial Friend Class frmDocument
    Inherits System.Windows.Forms.Form

#Region "Private Function"
    ''' <summary>
    ''' Populates the dialler-page controls in one pass. The order matters, because the Enabled
    ''' rules near the end read check states that were set earlier in the same call.
    ''' </summary>
    Private Sub RiempiCampiDialler()
        Dim i As Byte
        Dim J As Byte
        Dim Anno As Short
        Dim LclCCtrlSt As CModuloEsterno

        LclCCtrlSt = Nothing
        ' Cleared before the lookup so that, for a node that is not a dialler module, the whole
        ' fill is skipped instead of showing the previous node's dialler.
        LclDialler = Nothing
        ' The node name is read by position: a "Y" as second character selects this path, and the
        ' last character, read as a digit, is passed to GetMPE.
        If VB.Mid(NodoCorrente.Name, 2, 1) = "Y" Then
            If CentraleCorrente IsNot Nothing Then
                LclCCtrlSt = CentraleCorrente.GetMPE(CInt(VB.Right(NodoCorrente.Name, 1)))
                If LclCCtrlSt IsNot Nothing Then
                    ' Only a module for which IsCombinatore returns True is cast to CCTBUS to
                    ' reach its Dialler. Any other module leaves LclDialler as Nothing and the
                    ' page untouched.
                    If LclCCtrlSt.IsCombinatore() Then
                        LclDialler = CType(LclCCtrlSt, CCTBUS).Dialler
                    End If
                End If
                'Ma li disegna solo se esiste almeno 1 area
                LclArea = CentraleCorrente.Aree("A" & VB6.Format(1, "00"))
            End If
            ' Base year for the SIM expiry date; the dialler stores the year as an offset added to
            ' it.
            Anno = 2008
            If LclDialler IsNot Nothing Then

                ' pannello telefono

                If LclCCtrlSt.Tipo = 4 Then
                    ' For Tipo 4 the prefix field is cleared and locked together with dialler box
                    ' 8.
                    lblDialler(1).Enabled = False
                    txtDialler(1).Text = ""
                    txtDialler(1).Enabled = False
                    chkOptDialler(8).Enabled = False
                Else
                    lblDialler(1).Enabled = True
                    ' A stored prefix of 32 is the space character code and is shown as an empty
                    ' field. Any other value is shown as the single character with that code.
                    If LclDialler.Prefisso = 32 Then
                        txtDialler(1).Text = ""
                    Else
                        txtDialler(1).Text = Chr(LclDialler.Prefisso)
                    End If
                    txtDialler(1).Enabled = True
                    chkOptDialler(8).Enabled = True
                End If
                ' Shows IndCentrale of area A01 read-only. If that area is missing, the text keeps
                ' its previous value.
                If LclArea IsNot Nothing Then txtDialler(2).Text = LclArea.IndCentrale
                txtDialler(2).Enabled = False
                Try
                    ' A code of 255 means no security number is set. Otherwise the display is
                    ' 1-based, so a stored code of 0 shows as N. 1. Asc raises on an empty string,
                    ' which the Catch turns into an empty field.
                    If Not Asc(LclDialler.NumeroSicurezza) = 255 Then
                        txtDialler(3).Text = modMain.GetLocaleString(modMain.IDLingua, "str" & 1345) & " N. " & Asc(LclDialler.NumeroSicurezza) + 1
                    Else
                        txtDialler(3).Text = ""
                    End If
                Catch ex As Exception
                    txtDialler(3).Text = ""
                End Try

                ' The security number row is hidden and disabled whatever text was just computed.
                lblDialler(3).Visible = False
                txtDialler(3).Visible = False
                txtDialler(3).Enabled = False

                ' pannello opzioni di comunicazione

                J = LclDialler.Config(1)
                ' check sulle opzioni disponibili
                If (J And &H2) = &H2 Then
                    ' Config(1) bit 1 set locks box 10, and bit 2 set unlocks box 9. These Enabled
                    ' states are applied before the loop below sets the check states from the same
                    ' bits.
                    chkOptDialler(10).Enabled = False
                Else
                    chkOptDialler(10).Enabled = True
                End If
                If (J And &H4) = &H4 Then
                    chkOptDialler(9).Enabled = True
                Else
                    chkOptDialler(9).Enabled = False
                End If
                ' Bits 0 to 2 of Config(1) map to boxes 8 to 10. Example: Config(1) = &H35 sets
                ' bits 0 and 2, so boxes 8 and 10 are checked and box 9 is not; box 9 stays
                ' enabled since bit 2 is set.
                For i = 0 To 2
                    If (J And 2 ^ i) = 2 ^ i Then
                        chkOptDialler(8 + i).CheckState = System.Windows.Forms.CheckState.Checked
                    Else
                        chkOptDialler(8 + i).CheckState = System.Windows.Forms.CheckState.Unchecked
                    End If
                Next i
                If Not LclCCtrlSt Is Nothing Then chkEscluso(18).CheckState = IIf(LclCCtrlSt.Escluso, System.Windows.Forms.CheckState.Checked, System.Windows.Forms.CheckState.Unchecked)
                'opzioni dialer (da 0 a 7)
                If Not LclCCtrlSt Is Nothing Then
                    ' The field is hidden for Tipo 4 but still filled and gated below.
                    If LclCCtrlSt.Tipo = 4 Then
                        txtOptDialler.Visible = False
                    Else
                        txtOptDialler.Visible = True
                    End If
                End If

                ' The high nibble of Config(1) gives a number from 0 to 15; with &H35 the text
                ' becomes 3.
                txtOptDialler.Text = CStr((J And &HF0) \ 16)

                ' Config(2) bits 2, 3, 5 and 7 drive the dialler boxes with the same index, and
                ' bit 4 drives the first phone option. Bit 6 only hides its box; bits 0 and 1 are
                ' not read here.
                J = LclDialler.Config(2)
                For i = 2 To 7
                    Select Case i
                        Case 2, 3, 5, 7
                            chkOptDialler(i).Visible = True
                            If (J And 2 ^ i) = 2 ^ i Then
                                chkOptDialler(i).CheckState = System.Windows.Forms.CheckState.Checked
                            Else
                                chkOptDialler(i).CheckState = System.Windows.Forms.CheckState.Unchecked
                            End If
                        Case 4
                            If (J And 2 ^ i) = 2 ^ i Then
                                chkOptTelefono(0).CheckState = System.Windows.Forms.CheckState.Checked
                            Else
                                chkOptTelefono(0).CheckState = System.Windows.Forms.CheckState.Unchecked
                            End If
                        Case Else
                            chkOptDialler(i).Visible = False
                    End Select
                Next i

                'comandi di attivazione ausilio al dialler dinamico

                chkOptDialler(2).Visible = False
                ' Boxes 2 and 3 were made visible in the loop and are hidden again here, but they
                ' keep the check states just set.
                chkOptDialler(3).Visible = False
                'Rientro nel suono di sistema
                chkOptDialler(4).Visible = False
                ' Box 5 gets its localized caption even though it is hidden next. Its check state
                ' still gates txtOptDialler and box 2 at the end.
                chkOptDialler(5).Text = GetLocaleString(IDLingua, "str" & 5633)
                'Rientro nel suono del cicalino
                chkOptDialler(5).Visible = False
                'Rientro nel suono del Dialler
                chkOptDialler(12).Visible = False

                'Non c'è selezione del prefisso
                If Not fraOptDialler(3).Visible Then fraOptDialler(3).Visible = True
                fraOptArea(3).Visible = False
                fraOptDialler(2).Visible = False

                'prefissi telefonici
                If (LclDialler.Config(3) And 128) = 0 Then
                    ' Config(3) bit 7 flags a stored country. When it is clear, the country combo
                    ' and its label are hidden and disabled.
                    cmbOptDialler(0).Enabled = False
                    cmbOptDialler(0).Visible = False
                    lblOptDialler(1).Enabled = False
                    lblOptDialler(1).Visible = False
                Else
                    ' The list is rebuilt before SelectedIndex is set, since the index assumes the
                    ' entries of InitComboDialler in their fixed order.
                    InitComboDialler()
                    lblOptDialler(1).Text = GetLocaleString(IDLingua, "str" & 5646)
                    If LclCCtrlSt.Tipo = 4 Then 'un DUE non permette il prefisso internazionale
                        cmbOptDialler(0).Enabled = False
                        lblOptDialler(1).Enabled = False
                        lblOptDialler(0).Visible = False
                    Else
                        cmbOptDialler(0).Enabled = True
                        lblOptDialler(1).Enabled = True
                        lblOptDialler(0).Visible = True
                    End If
                    cmbOptDialler(0).Visible = True
                    lblOptDialler(1).Visible = True
                    ' The low seven bits are the list position. Example: Config(3) = 159 is 128 +
                    ' 31, so index 31 is selected, which holds ITA.
                    J = CByte(LclDialler.Config(3) And Not 128)
                    cmbOptDialler(0).SelectedIndex = J
                End If

                'prima serie di check per telefoni (canali 2, 3, 4)
                For i = 0 To 2
                    chkOptTelefono(i).Visible = True
                Next i
                ' The phone boxes and SIM picker are always shown; whether they can be edited
                ' depends on the module type below.
                dtpScadenzaSIM.Visible = True
                'Selezione Orario per Gestione Remota
                cmbOptTelegest(0).SelectedIndex = (LclDialler.OpzioniArea And &H18) \ 8
                ' The time slot was just taken from OpzioniArea bits 3 and 4, giving 0 to 3, so
                ' &H10 selects index 2. The picker starts disabled and is re-enabled only in the
                ' SIM date branch further down.
                If LclCCtrlSt IsNot Nothing Then
                    dtpScadenzaSIM.Enabled = False
                    Select Case LclCCtrlSt.Tipo
                        Case 1 'Combinatore
                            For i = 0 To 2
                                chkOptTelefono(i).Enabled = True
                            Next i
                            lblOptTelegest(0).Enabled = True
                            cmbOptTelegest(0).Enabled = True
                            'Tipo di collegamento per la Gestione Remota 0-Telefono, 1-GSM, 2-APN, 3-SSL
                            cmbOptTelegest(1).Items.Clear()
                            ' Entries go in at fixed positions after clearing. The position
                            ' therefore equals the stored code, and repeated fills do not
                            ' duplicate items.
                            cmbOptTelegest(1).Items.Insert(0, GetLocaleString(IDLingua, "str" & 5626))
                            cmbOptTelegest(1).Items.Insert(1, GetLocaleString(IDLingua, "str" & 5629))
                            cmbOptTelegest(1).Items.Insert(2, GetLocaleString(IDLingua, "str" & 5628))
                            cmbOptTelegest(1).Items.Insert(3, GetLocaleString(IDLingua, "str" & 5627))
                            ' Bits 13 and 14 of OpzioniArea give a link code 0 to 3, used directly
                            ' as the index into the four entries; &H4000 gives code 2.
                            cmbOptTelegest(1).SelectedIndex = (LclDialler.OpzioniArea And &H6000) \ 8192
                        Case 4 'Due
                            For i = 0 To 2
                                chkOptTelefono(i).Enabled = True
                            Next i

                            lblOptTelegest(0).Enabled = False
                            cmbOptTelegest(0).Enabled = False
                            'Tipo di collegamento per la Gestione Remota
                            cmbOptTelegest(1).Items.Clear()
                            cmbOptTelegest(1).Items.Insert(0, GetLocaleString(IDLingua, "str" & 5626))
                            cmbOptTelegest(1).Items.Insert(1, GetLocaleString(IDLingua, "str" & 5627))
                            ' Tipo 4 lists only two entries and collapses the four codes by bit
                            ' 14. Codes 2 and 3, for example from &H4000, select the second entry.
                            Select Case (LclDialler.OpzioniArea And &H6000) \ 8192
                                Case 0, 1
                                    cmbOptTelegest(1).SelectedIndex = 0
                                Case 2, 3
                                    cmbOptTelegest(1).SelectedIndex = 1
                            End Select
                        Case 0 'Nessuno
                            For i = 0 To 2
                                chkOptTelefono(i).Enabled = False
                            Next i

                            lblOptTelegest(0).Enabled = False
                            cmbOptTelegest(0).Enabled = False
                            'Tipo di collegamento per la Gestione Remota
                            cmbOptTelegest(1).Items.Clear()
                            cmbOptTelegest(1).Items.Insert(0, GetLocaleString(IDLingua, "str" & 5626))
                            cmbOptTelegest(1).Items.Insert(1, GetLocaleString(IDLingua, "str" & 5627))
                            ' Tipo 0 instead collapses by bit 13, so codes 1 and 3 select the
                            ' second entry. Other module types leave these combos and phone boxes
                            ' as they were.
                            Select Case (LclDialler.OpzioniArea And &H6000) \ 8192
                                Case 0, 2
                                    cmbOptTelegest(1).SelectedIndex = 0
                                Case 1, 3
                                    cmbOptTelegest(1).SelectedIndex = 1
                            End Select
                    End Select
                End If

                ' Canale Data invio SIM
                If ((LclDialler.GiornoSIM = 0) Or (LclDialler.MeseSIM = 0)) Then
                    ' A zero day or month means no SIM expiry is stored. The box is cleared and
                    ' the picker shows 1 January of the year after the base year, 2009.
                    chkOptTelefono(1).CheckState = System.Windows.Forms.CheckState.Unchecked
                    dtpScadenzaSIM.Enabled = False
                    dtpScadenzaSIM.Value = New Date(CInt(Anno + 1), 1, 1)
                Else
                    If Not LclCCtrlSt Is Nothing Then
                        ' The box and picker are enabled only for module types other than 0.
                        If LclCCtrlSt.Tipo <> 0 Then
                            chkOptTelefono(1).CheckState = System.Windows.Forms.CheckState.Checked
                            dtpScadenzaSIM.Enabled = True
                        End If
                    End If
                    ' The year is the base plus the stored offset. Example: AnnoSIM 5, MeseSIM 3
                    ' and GiornoSIM 15 give 15 March 2013.
                    dtpScadenzaSIM.Value = New Date(CInt(Anno + LclDialler.AnnoSIM), LclDialler.MeseSIM, LclDialler.GiornoSIM)
                End If
                ' Canale Credito invio SIM
                If LclDialler.SogliaSIM = 0 Then
                    ' A zero credit threshold switches the credit option off and locks its fields;
                    ' the threshold text is still written below.
                    chkOptTelefono(2).CheckState = System.Windows.Forms.CheckState.Unchecked
                    lblCreditoSIM(0).Enabled = False
                    lblCreditoSIM(1).Enabled = False
                    txtCreditoSIM.Enabled = False
                Else
                    chkOptTelefono(2).CheckState = System.Windows.Forms.CheckState.Checked
                    lblCreditoSIM(0).Enabled = True
                    lblCreditoSIM(1).Enabled = True
                    txtCreditoSIM.Enabled = True
                End If
                txtCreditoSIM.Text = CStr(LclDialler.SogliaSIM)

                For i = 0 To 1
                    lblCreditoSIM(i).Visible = True
                Next i
                txtCreditoSIM.Visible = True

                ' pannello opzioni telegestione
                ' check sulle opzioni
                If LclDialler.OpzioniArea And &H1I Then
                    ' Each test here relies on a non-zero masked value converting to True.
                    ' OpzioniArea bits 0, 1, 2, 5, 6, 7 and 11 map to telegest boxes 3, 4, 0, 5,
                    ' 6, 1 and 2.
                    chkOptTelegest(3).CheckState = System.Windows.Forms.CheckState.Checked
                Else
                    chkOptTelegest(3).CheckState = System.Windows.Forms.CheckState.Unchecked
                End If

                If LclDialler.OpzioniArea And &H2I Then
                    chkOptTelegest(4).CheckState = System.Windows.Forms.CheckState.Checked
                Else
                    chkOptTelegest(4).CheckState = System.Windows.Forms.CheckState.Unchecked
                End If

                If LclDialler.OpzioniArea And &H4I Then
                    chkOptTelegest(0).CheckState = System.Windows.Forms.CheckState.Checked
                Else
                    chkOptTelegest(0).CheckState = System.Windows.Forms.CheckState.Unchecked
                End If

                If LclDialler.OpzioniArea And &H20I Then
                    chkOptTelegest(5).CheckState = System.Windows.Forms.CheckState.Checked
                Else
                    chkOptTelegest(5).CheckState = System.Windows.Forms.CheckState.Unchecked
                End If

                If LclDialler.OpzioniArea And &H40I Then
                    chkOptTelegest(6).CheckState = System.Windows.Forms.CheckState.Checked
                Else
                    chkOptTelegest(6).CheckState = System.Windows.Forms.CheckState.Unchecked
                End If

                If LclDialler.OpzioniArea And &H80I Then
                    chkOptTelegest(1).CheckState = System.Windows.Forms.CheckState.Checked
                Else
                    chkOptTelegest(1).CheckState = System.Windows.Forms.CheckState.Unchecked
                End If

                If LclDialler.OpzioniArea And &H800I Then
                    chkOptTelegest(2).CheckState = System.Windows.Forms.CheckState.Checked
                Else
                    chkOptTelegest(2).CheckState = System.Windows.Forms.CheckState.Unchecked
                End If

                ' These Enabled states read the check states just set, so they must come after
                ' them. Box 3 unlocks the DTMF code field, its label and box 4.
                txtOptTelegest(2).Enabled = CBool(IIf(chkOptTelegest(3).CheckState = System.Windows.Forms.CheckState.Checked, True, False))
                lblOptTelegest(4).Enabled = CBool(IIf(chkOptTelegest(3).CheckState = System.Windows.Forms.CheckState.Checked, True, False))
                chkOptTelegest(4).Enabled = CBool(IIf(chkOptTelegest(3).CheckState = System.Windows.Forms.CheckState.Checked, True, False))

                ' Box 1 unlocks box 2 and the field filled from bits 8 to 10, with its label.
                chkOptTelegest(2).Enabled = CBool(IIf(chkOptTelegest(1).CheckState = System.Windows.Forms.CheckState.Checked, True, False))
                txtOptTelegest(0).Enabled = CBool(IIf(chkOptTelegest(1).CheckState = System.Windows.Forms.CheckState.Checked, True, False))
                lblOptTelegest(1).Enabled = CBool(IIf(chkOptTelegest(1).CheckState = System.Windows.Forms.CheckState.Checked, True, False))

                ' The field holding the Config(1) high nibble is editable when dialler box 5 or
                ' box 7 is checked.
                txtOptDialler.Enabled = CBool(IIf(chkOptDialler(5).CheckState = System.Windows.Forms.CheckState.Checked Or chkOptDialler(7).CheckState = System.Windows.Forms.CheckState.Checked, True, False))
                lblOptDialler(0).Enabled = CBool(IIf(chkOptDialler(5).CheckState = System.Windows.Forms.CheckState.Checked Or chkOptDialler(7).CheckState = System.Windows.Forms.CheckState.Checked, True, False))

                ' Bits 8 to 10 of OpzioniArea give 0 to 7, so &H300 shows 3.
                txtOptTelegest(0).Text = CStr((LclDialler.OpzioniArea And &H700I) \ 256)
                txtOptTelegest(1).Text = CStr(LclDialler.TempoBlocco)
                ' The DTMF code is padded to three digits, so 7 shows as 007.
                txtOptTelegest(2).Text = VB6.Format(LclDialler.CodiceDTMF, "000")
                chkOptDialler(2).Enabled = CBool(IIf(chkOptDialler(5).CheckState = System.Windows.Forms.CheckState.Checked, True, False))

            End If
        End If
        Exit Sub
    End Sub

    ''' <summary>
    ''' Fills four combos, each with a placeholder at position 0 and 183 localized entries. Each
    ''' combo's selection comes from LclCanale.CanaliVocali, whose slots 1 to 4 map to combos 0 to
    ''' 3.
    ''' </summary>
    Private Sub InitComboCanaleVocabolario()
        Dim LclIndex As Byte

        For LclIndex = 0 To 3
            CmbCanaleVocabolario(LclIndex).Items.Clear()
            CmbCanaleVocabolario(LclIndex).Items.Add(" ---------------------")
            VB6.SetItemData(CmbCanaleVocabolario(LclIndex), 0, 0)
            ' Because + binds tighter than &, the key is str followed by 5324 + k, so k = 1 reads
            ' str5325. Each item's data is k + 24, covering codes 25 to 207.
            For k As Byte = 1 To 183
                CmbCanaleVocabolario(LclIndex).Items.Add(GetLocaleString(IDLingua, "str" & 5324 + k))
                VB6.SetItemData(CmbCanaleVocabolario(LclIndex), k, k + 24)
            Next k
            ' Codes outside 25 to 207 select the placeholder; otherwise the position is the code
            ' minus 24. Example: code 30 selects position 6, whose item data is 30.
            If LclCanale.CanaliVocali(LclIndex + 1) < 25 Or LclCanale.CanaliVocali(LclIndex + 1) > 207 Then
                'Niente casella
                CmbCanaleVocabolario(LclIndex).SelectedIndex = 0
            Else
                CmbCanaleVocabolario(LclIndex).SelectedIndex = LclCanale.CanaliVocali(LclIndex + 1) - 24
            End If
        Next LclIndex
    End Sub

    ''' <summary>
    ''' Rebuilds the country list from scratch so repeated calls do not duplicate entries. Each
    ''' item's data equals its position, 0 to 62, matching the value RiempiCampiDialler takes from
    ''' the low seven bits of Config(3).
    ''' </summary>
    Private Sub InitComboDialler()
        cmbOptDialler(0).Items.Clear()
        cmbOptDialler(0).Items.Add(New VB6.ListBoxItem("ARE", 0))
        cmbOptDialler(0).Items.Add(New VB6.ListBoxItem("ARG", 1))
        cmbOptDialler(0).Items.Add(New VB6.ListBoxItem("AUS", 2))
        cmbOptDialler(0).Items.Add(New VB6.ListBoxItem("AUT", 3))
        cmbOptDialler(0).Items.Add(New VB6.ListBoxItem("BEL", 4))
        cmbOptDialler(0).Items.Add(New VB6.ListBoxItem("BGR", 5))
        cmbOptDialler(0).Items.Add(New VB6.ListBoxItem("BRA", 6))
        cmbOptDialler(0).Items.Add(New VB6.ListBoxItem("CAN", 7))
        cmbOptDialler(0).Items.Add(New VB6.ListBoxItem("CHE", 8))
        cmbOptDialler(0).Items.Add(New VB6.ListBoxItem("CHL", 9))
        cmbOptDialler(0).Items.Add(New VB6.ListBoxItem("CHN", 10))
        cmbOptDialler(0).Items.Add(New VB6.ListBoxItem("COL", 11))
        cmbOptDialler(0).Items.Add(New VB6.ListBoxItem("CYP", 12))
        cmbOptDialler(0).Items.Add(New VB6.ListBoxItem("CZE", 13))
        cmbOptDialler(0).Items.Add(New VB6.ListBoxItem("DEU", 14))
        cmbOptDialler(0).Items.Add(New VB6.ListBoxItem("DNK", 15))
        cmbOptDialler(0).Items.Add(New VB6.ListBoxItem("EGY", 16))
        cmbOptDialler(0).Items.Add(New VB6.ListBoxItem("ESP", 17))
        cmbOptDialler(0).Items.Add(New VB6.ListBoxItem("EST", 18))
        cmbOptDialler(0).Items.Add(New VB6.ListBoxItem("FIN", 19))
        cmbOptDialler(0).Items.Add(New VB6.ListBoxItem("FRA", 20))
        cmbOptDialler(0).Items.Add(New VB6.ListBoxItem("GBR", 21))
        cmbOptDialler(0).Items.Add(New VB6.ListBoxItem("GRC", 22))
        cmbOptDialler(0).Items.Add(New VB6.ListBoxItem("HKG", 23))
        cmbOptDialler(0).Items.Add(New VB6.ListBoxItem("HRV", 24))
        cmbOptDialler(0).Items.Add(New VB6.ListBoxItem("HUN", 25))
        cmbOptDialler(0).Items.Add(New VB6.ListBoxItem("IDN", 26))
        cmbOptDialler(0).Items.Add(New VB6.ListBoxItem("IND", 27))
        cmbOptDialler(0).Items.Add(New VB6.ListBoxItem("ISL", 28))
        cmbOptDialler(0).Items.Add(New VB6.ListBoxItem("IRL", 29))
        cmbOptDialler(0).Items.Add(New VB6.ListBoxItem("ISR", 30))
        cmbOptDialler(0).Items.Add(New VB6.ListBoxItem("ITA", 31))
        cmbOptDialler(0).Items.Add(New VB6.ListBoxItem("JPN", 32))
        cmbOptDialler(0).Items.Add(New VB6.ListBoxItem("KOR", 33))
        cmbOptDialler(0).Items.Add(New VB6.ListBoxItem("KWT", 34))
        cmbOptDialler(0).Items.Add(New VB6.ListBoxItem("LBN", 35))
        cmbOptDialler(0).Items.Add(New VB6.ListBoxItem("LKA", 36))
        cmbOptDialler(0).Items.Add(New VB6.ListBoxItem("LUX", 37))
        cmbOptDialler(0).Items.Add(New VB6.ListBoxItem("MAR", 38))
        cmbOptDialler(0).Items.Add(New VB6.ListBoxItem("MEX", 39))
        cmbOptDialler(0).Items.Add(New VB6.ListBoxItem("MYS", 40))
        cmbOptDialler(0).Items.Add(New VB6.ListBoxItem("NLD", 41))
        cmbOptDialler(0).Items.Add(New VB6.ListBoxItem("NOR", 42))
        cmbOptDialler(0).Items.Add(New VB6.ListBoxItem("NZL", 43))
        cmbOptDialler(0).Items.Add(New VB6.ListBoxItem("PAK", 44))
        cmbOptDialler(0).Items.Add(New VB6.ListBoxItem("PHL", 45))
        cmbOptDialler(0).Items.Add(New VB6.ListBoxItem("POL", 46))
        cmbOptDialler(0).Items.Add(New VB6.ListBoxItem("PRT", 47))
        cmbOptDialler(0).Items.Add(New VB6.ListBoxItem("ROU", 48))
        cmbOptDialler(0).Items.Add(New VB6.ListBoxItem("RUS", 49))
        cmbOptDialler(0).Items.Add(New VB6.ListBoxItem("SAU", 50))
        cmbOptDialler(0).Items.Add(New VB6.ListBoxItem("SEN", 51))
        cmbOptDialler(0).Items.Add(New VB6.ListBoxItem("SGP", 52))
        cmbOptDialler(0).Items.Add(New VB6.ListBoxItem("SVK", 53))
        cmbOptDialler(0).Items.Add(New VB6.ListBoxItem("SVN", 54))
        cmbOptDialler(0).Items.Add(New VB6.ListBoxItem("SWE", 55))
        cmbOptDialler(0).Items.Add(New VB6.ListBoxItem("THA", 56))
        cmbOptDialler(0).Items.Add(New VB6.ListBoxItem("TUN", 57))
        cmbOptDialler(0).Items.Add(New VB6.ListBoxItem("TUR", 58))
        cmbOptDialler(0).Items.Add(New VB6.ListBoxItem("TWN", 59))
        cmbOptDialler(0).Items.Add(New VB6.ListBoxItem("URY", 60))
        cmbOptDialler(0).Items.Add(New VB6.ListBoxItem("USA", 61))
        cmbOptDialler(0).Items.Add(New VB6.ListBoxItem("ZAF", 62))
    End Sub

#End Region

End Class
