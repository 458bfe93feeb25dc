' These handlers copy edits from the document form's text boxes into the currently selected model
' objects: the panel, a line, the dialler, a connection, an inserter, an audio module, an input or
' output module, or an external module. They then rebuild the caption of the matching tree node so
' that it shows the new name. Numeric boxes are parsed and then stored, clamped to a range, or
' reset to the stored value. Writing a corrected value back into a box raises TextChanged again,
' and the second pass finds the value acceptable. Every TextChanged handler returns at once while
' mInitialized is False, and the Lcl objects and NodoCorrente must already point at the selected
' item when edits arrive.
Imports Pelromex

Partial Friend Class frmDocument
    Inherits System.Windows.Forms.Form

    'Classi per gestire i riferimenti per oggetti di tipo array

    'Riferimento alla classe inseritori di centrale
    'Riferimento alla classe moduli audio

#Region "Text changed events"
    Private Sub txtCliente_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtcliente.TextChanged
        If Not mInitialized Then Exit Sub
        ' The control array's index tells which panel field the box edits: 0 to 7 map to name,
        ' address, city, customer phone, description, panel phone, firmware and modification date.
        Dim Index As Short = txtcliente.GetIndex(eventSender)
        ' When no panel is current, the edit is ignored and no caption changes.
        If CentraleCorrente Is Nothing Then
        Else
            Select Case Index
                Case 0
                    CentraleCorrente.Nome = txtcliente(Index).Text
                Case 1
                    CentraleCorrente.Indirizzo = txtcliente(Index).Text
                Case 2
                    CentraleCorrente.Città = txtcliente(Index).Text
                Case 3
                    CentraleCorrente.TelCliente = txtcliente(Index).Text
                Case 4
                    CentraleCorrente.Descrizione = txtcliente(Index).Text
                Case 5
                    CentraleCorrente.TelCentrale = txtcliente(Index).Text
                Case 6
                    CentraleCorrente.FirmWare = txtcliente(Index).Text
                Case 7
                    ' A date that doesn't parse is replaced in the model by the current date and
                    ' time, while the box keeps the typed text, so the model and the box can
                    ' differ until the box holds a valid date.
                    If IsDate(txtcliente(Index).Text) Then
                        CentraleCorrente.DataModifica = txtcliente(Index).Text
                    Else
                        CentraleCorrente.DataModifica = Now()
                    End If
            End Select
            ' The caption is model string, name, description and serial, for example "<model> :
            ' Shop : Main floor - SN: 1234". It is copied to the form title and to the same-named
            ' node in the tree of the selected tab.
            NodoCorrente.Text = Utils.GetModelloCentraleString(CentraleCorrente.ModelloCentrale) & " : " & CentraleCorrente.Nome & " : " & CentraleCorrente.Descrizione & " - SN: " & CentraleCorrente.SerialeCentrale
            Me.Text = NodoCorrente.Text
            Dim nodoOmologo As TreeNode = Nothing
            If IsTabCentraleTreeSelected() Then
                ' FindNode searches by node Name, so the copy in the other tree is found by the
                ' key it shares with NodoCorrente.
                nodoOmologo = FindNode(trvwCentrale.Nodes, NodoCorrente.Name, True)
            ElseIf IsTabHardwareTreeSelected() Then
                nodoOmologo = FindNode(trvwHardWare.Nodes, NodoCorrente.Name, True)
            End If
            If nodoOmologo Is Nothing Then
            Else
                nodoOmologo.Text = Me.Text
            End If
        End If
    End Sub

    Private Sub txtCodiceImp_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtCodiceImp.TextChanged
        If Not mInitialized Then Exit Sub
        ' IsNumeric("") is False, so clearing the box restores the stored value instead of storing
        ' zero.
        If IsNumeric(txtCodiceImp.Text) Then
            ' The value is clamped to 1..7. For example, "9" stores 7 and rewrites the box to "7",
            ' and the event that this raises then takes the in-range branch.
            If CShort(txtCodiceImp.Text) >= 1 And CShort(txtCodiceImp.Text) <= 7 Then
                LclArea.IndCentrale = CShort(txtCodiceImp.Text)
            ElseIf CShort(txtCodiceImp.Text) > 7 Then
                LclArea.IndCentrale = 7
                txtCodiceImp.Text = LclArea.IndCentrale
            ElseIf CShort(txtCodiceImp.Text) < 1 Then
                LclArea.IndCentrale = 1
                txtCodiceImp.Text = LclArea.IndCentrale
            End If
        Else
            txtCodiceImp.Text = LclArea.IndCentrale
            ' Focus is put back on the box so the user corrects the value before moving on.
            txtCodiceImp.Focus()
        End If
    End Sub

    Private Sub txtCR_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtCR.TextChanged
        If Not mInitialized Then Exit Sub
        Dim Index As Short = txtCR.GetIndex(eventSender)
        ' Text that isn't numeric is ignored here without being restored, unlike the other numeric
        ' boxes. Each index of the array writes its own CodiceRapporto slot.
        If IsNumeric(txtCR(Index).Text) Then
            ' The accepted range is 0..9, and a value outside it is replaced by the slot's stored
            ' code.
            If CShort(txtCR(Index).Text) >= 0 And CDbl(txtCR(Index).Text) <= 9 Then
                LclCanale.CodiceRapporto(Index) = CShort(txtCR(Index).Text)
            Else
                txtCR(Index).Text = LclCanale.CodiceRapporto(Index)
                txtCR(Index).Focus()
            End If
        End If
    End Sub

    Private Sub txtCreditoSIM_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtCreditoSIM.TextChanged
        If Not mInitialized Then Exit Sub
        If IsNumeric(txtCreditoSIM.Text) Then
            ' The SIM credit threshold is clamped to 0..250. For example, "300" stores 250 and
            ' rewrites the box.
            If CShort(txtCreditoSIM.Text) >= 0 And CShort(txtCreditoSIM.Text) <= 250 Then
                LclDialler.SogliaSIM = CShort(txtCreditoSIM.Text)
            ElseIf CShort(txtCreditoSIM.Text) > 250 Then
                LclDialler.SogliaSIM = 250
                txtCreditoSIM.Text = LclDialler.SogliaSIM
            ElseIf CShort(txtCreditoSIM.Text) < 0 Then
                LclDialler.SogliaSIM = 0
                txtCreditoSIM.Text = LclDialler.SogliaSIM
            End If
        Else
            txtCreditoSIM.Text = LclDialler.SogliaSIM
            txtCreditoSIM.Focus()
        End If
    End Sub

    Private Sub txtConnessione_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtConnessione.TextChanged
        If Not mInitialized Then Exit Sub
        Dim Index As Short = txtConnessione.GetIndex(eventSender)
        ' Only the DEFENDER family writes connection edits; for other families the text is shown but
        ' not stored.
        Select Case fmainform.FamigliaCentrale
            Case Utils.PanelFamily.DEFENDER
                Select Case Index
                    Case 1
                        ' Index 1 holds the connection name. The caption is built from number,
                        ' external module and name, for example number 3, module 1 and name "Home"
                        ' give "R03-1: Home".
                        LclConnessione.Nome = Trim(txtConnessione(Index).Text)
                        NodoCorrente.Text = "R" & Format(LclConnessione.Numero, "00") & "-" & Format(LclConnessione.ModuloEsterno, "0") & ": " & Trim(LclConnessione.Nome)
                    Case 3 ' Numero Telefono connessione LAN
                        ' A lone "+" is accepted explicitly alongside numeric text and stored as
                        ' typed.
                        If IsNumeric(txtConnessione(Index).Text) Or StrComp(txtConnessione(Index).Text, "+") = 0 Then
                            LclConnessione.NumeroTelefonico = txtConnessione(Index).Text
                        Else
                            If txtConnessione(Index).Text = "" Then
                                LclConnessione.NumeroTelefonico = ""
                            Else
                                ' Any other text clears the box. The event raised by clearing then
                                ' stores an empty number through the branch above.
                                txtConnessione(Index).Text = ""
                                txtConnessione(Index).Focus()
                            End If
                        End If
                End Select

        End Select
    End Sub

    Private Sub txtDialler_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtDialler.TextChanged
        If Not mInitialized Then Exit Sub
        Dim Index As Short = txtDialler.GetIndex(eventSender)
        Dim typeDtext As String
        Dim Carattere As Byte
        typeDtext = txtDialler(Index).Text

        ' Index 1 is the prefix digit, index 2 the panel index, and index 3 has no effect. Any
        ' other index resets its box to 0.
        Select Case Index
            Case 1
                If IsNumeric(typeDtext) Then
                    Carattere = CType(typeDtext, Byte)
                    If (Carattere >= 0) And (Carattere <= 9) Then
                        ' The character code of the digit is stored, not its value, so "5" stores
                        ' 53.
                        LclDialler.Prefisso = Asc(typeDtext)
                    Else
                        ' An out-of-range number becomes "0", and the event raised by that rewrite
                        ' stores Asc("0") = 48.
                        txtDialler(Index).Text = 0
                        txtDialler(Index).Focus()
                    End If
                Else
                    txtDialler(Index).Text = ""
                    ' Text that isn't numeric, including an empty box, stores 32, the code of a
                    ' space, and empties the box.
                    LclDialler.Prefisso = 32
                End If

            Case 2
                If IsNumeric(typeDtext) Then
                    Carattere = CType(typeDtext, Byte)
                    ' The panel index accepts 0..16. Outside that range, or on non-numeric text,
                    ' the box is set to 0, and the event raised by that rewrite stores 0.
                    If (Carattere >= 0) And (Carattere <= 16) Then
                        LclDialler.IndCentrale = CType(typeDtext, Byte)
                    Else
                        txtDialler(Index).Text = 0
                        txtDialler(Index).Focus()
                    End If
                Else
                    txtDialler(Index).Text = 0
                    txtDialler(Index).Focus()
                End If

            Case 3

                Select Case fmainform.FamigliaCentrale
                    Case Utils.PanelFamily.DEFENDER
                End Select
            Case Else
                txtDialler(Index).Text = 0
                txtDialler(Index).Focus()
        End Select
    End Sub

    Private Sub txtInseritore_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtInseritore.TextChanged
        Dim txtInserText As String

        If Not mInitialized Then Exit Sub
        Dim Index As Short = txtInseritore.GetIndex(eventSender)
        ' The text is trimmed before storing, so leading and trailing spaces never reach the
        ' inserter's name or description.
        txtInserText = Trim(txtInseritore(Index).Text)

        Select Case Index
            Case 1
                LclInseritore.Nome = txtInserText
                ' The caption joins IDChar, the two-digit number and the name, for example number
                ' 5 gives IDChar & "05: " & name.
                NodoCorrente.Text = LclInseritore.IDChar & Format(LclInseritore.Numero, "00") & ": " & Trim(LclInseritore.Nome)
            Case 2
                LclInseritore.Descrizione = txtInserText
        End Select
    End Sub

    Private Sub txtLinea_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles _txtLinea_0.KeyDown
        ' Only the first line box raises this event, and it sets the flag on any key. Nothing in
        ' this handler clears the flag again.
        InNameEditing = True
    End Sub

    Private Sub txtLinea_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtLinea.TextChanged
        Dim typeLinea As String
        Dim nodoCentrale As TreeNode
        Dim nodoHardware As TreeNode
        Dim partizione As Integer

        If Not mInitialized Then Exit Sub
        Dim Index As Short = txtLinea.GetIndex(eventSender)

        ' Each index uses its own spinner for bounds: 3 uses UpDownLinea(5), 4 uses (0), 5 uses
        ' (1), 6 uses (2), 7 uses (3), 8 uses (4). Indices 3 to 5 are written only for the DEFENDER
        ' family; 6 to 8 are written for every family.
        Select Case Index
            ' Indices 0 and 1 store the name and description trimmed. Index 2 is not handled and
            ' changes nothing in the model.
            Case 0

                    'modifica 05/05/08 eliminazione spazi dal nome della zona
                    LclLinea.Nome = Trim(txtLinea(Index).Text)
            Case 1
                    LclLinea.Descrizione = Trim(txtLinea(Index).Text)
            Case 3
                Select Case fmainform.FamigliaCentrale
                    Case Utils.PanelFamily.DEFENDER
                        If IsNumeric(txtLinea(Index).Text) Then
                            ' The sensitivity uses the bounds of spinner 5. A value inside those
                            ' bounds but above 25 is refused and the previous value is restored.
                            If (CShort(txtLinea(Index).Text) >= UpDownLinea(5).Minimum) And (CShort(txtLinea(Index).Text) <= UpDownLinea(5).Maximum) Then
                                If Not (CShort(txtLinea(Index).Text) > 25) Then
                                    LclLinea.Sensibilità = CShort(txtLinea(Index).Text)
                                    ' Writing the parsed number back normalises the text, for
                                    ' example "07" becomes "7", which raises the event once more
                                    ' with text that is already in range.
                                    txtLinea(Index).Text = CStr(LclLinea.Sensibilità)
                                    ' On a successful store the handler exits before the captions
                                    ' are refreshed. The captions show only name and number, so
                                    ' they need refreshing only for index 0 or after a rejection.
                                    Exit Sub
                                Else
                                    txtLinea(Index).Text = CStr(LclLinea.Sensibilità)
                                    txtLinea(Index).Focus()
                                End If
                            ElseIf CShort(txtLinea(Index).Text) > UpDownLinea(5).Maximum Then
                                LclLinea.Sensibilità = UpDownLinea(5).Maximum
                                txtLinea(Index).Text = CStr(LclLinea.Sensibilità)
                                Exit Sub
                            Else
                                ' A value below the minimum restores the previous value here. The
                                ' Leave handler later clamps it to the minimum instead.
                                txtLinea(Index).Text = CStr(LclLinea.Sensibilità)
                                txtLinea(Index).Focus()
                            End If
                        Else
                            txtLinea(Index).Text = CStr(LclLinea.Sensibilità)
                            txtLinea(Index).Focus()
                        End If
                End Select
            Case 4
                Select Case fmainform.FamigliaCentrale
                    Case Utils.PanelFamily.DEFENDER
                        If IsNumeric(txtLinea(Index).Text) Then
                            ' Pulses use the bounds of spinner 0 and are clamped to its maximum
                            ' when too high.
                            If (CShort(txtLinea(Index).Text) >= UpDownLinea(0).Minimum) And (CShort(txtLinea(Index).Text) <= UpDownLinea(0).Maximum) Then
                                LclLinea.Impulsi = CShort(txtLinea(Index).Text)
                                txtLinea(Index).Text = CStr(LclLinea.Impulsi)
                                Exit Sub
                            ElseIf CShort(txtLinea(Index).Text) > UpDownLinea(0).Maximum Then
                                LclLinea.Impulsi = UpDownLinea(0).Maximum
                                txtLinea(Index).Text = CStr(LclLinea.Impulsi)
                                Exit Sub
                            Else
                                txtLinea(Index).Text = CStr(LclLinea.Impulsi)
                                txtLinea(Index).Focus()
                            End If
                        Else
                            txtLinea(Index).Text = CStr(LclLinea.Impulsi)
                            txtLinea(Index).Focus()
                        End If
                End Select
            Case 5
                Select Case fmainform.FamigliaCentrale
                    Case Utils.PanelFamily.DEFENDER
                        If IsNumeric(txtLinea(Index).Text) Then
                            ' The integration time uses the bounds of spinner 1, with the same
                            ' clamp-high and restore-low pattern.
                            If (CShort(txtLinea(Index).Text) >= UpDownLinea(1).Minimum) And (CShort(txtLinea(Index).Text) <= UpDownLinea(1).Maximum) Then
                                LclLinea.TempoIntegrazione = CShort(txtLinea(Index).Text)
                                txtLinea(Index).Text = CStr(LclLinea.TempoIntegrazione)
                                Exit Sub
                            ElseIf CShort(txtLinea(Index).Text) > UpDownLinea(1).Maximum Then
                                LclLinea.TempoIntegrazione = UpDownLinea(1).Maximum
                                txtLinea(Index).Text = CStr(LclLinea.TempoIntegrazione)
                                Exit Sub
                            Else
                                txtLinea(Index).Text = CStr(LclLinea.TempoIntegrazione)
                                txtLinea(Index).Focus()
                            End If
                        Else
                            txtLinea(Index).Text = CStr(LclLinea.TempoIntegrazione)
                            txtLinea(Index).Focus()
                        End If
                End Select
            Case 6
                ' Entry time, index 6, uses spinner 2 and is stored for every panel family.
                If IsNumeric(txtLinea(Index).Text) Then
                    If (CShort(txtLinea(Index).Text) >= UpDownLinea(2).Minimum) And (CShort(txtLinea(Index).Text) <= UpDownLinea(2).Maximum) Then
                        LclLinea.TIngresso = CShort(txtLinea(Index).Text)
                        txtLinea(Index).Text = CStr(LclLinea.TIngresso)
                        Exit Sub
                    ElseIf CShort(txtLinea(Index).Text) > UpDownLinea(2).Maximum Then
                        LclLinea.TIngresso = UpDownLinea(2).Maximum
                        txtLinea(Index).Text = CStr(LclLinea.TIngresso)
                        Exit Sub
                    Else
                        txtLinea(Index).Text = CStr(LclLinea.TIngresso)
                        txtLinea(Index).Focus()
                    End If
                Else
                    txtLinea(Index).Text = CStr(LclLinea.TIngresso)
                    txtLinea(Index).Focus()
                End If
            Case 7
                If IsNumeric(txtLinea(Index).Text) Then
                    ' Exit time uses spinner 3.
                    If (CShort(txtLinea(Index).Text) >= UpDownLinea(3).Minimum) And (CShort(txtLinea(Index).Text) <= UpDownLinea(3).Maximum) Then
                        LclLinea.TUscita = CShort(txtLinea(Index).Text)
                        txtLinea(Index).Text = CStr(LclLinea.TUscita)
                        Exit Sub
                    ElseIf CShort(txtLinea(Index).Text) > UpDownLinea(3).Maximum Then
                        LclLinea.TUscita = UpDownLinea(3).Maximum
                        txtLinea(Index).Text = CStr(LclLinea.TUscita)
                        Exit Sub
                    Else
                        txtLinea(Index).Text = CStr(LclLinea.TUscita)
                        txtLinea(Index).Focus()
                    End If
                Else
                    txtLinea(Index).Text = CStr(LclLinea.TUscita)
                    txtLinea(Index).Focus()
                End If
            Case 8
                If IsNumeric(txtLinea(Index).Text) Then
                    ' Delay time uses spinner 4.
                    If (CShort(txtLinea(Index).Text) >= UpDownLinea(4).Minimum) And (CShort(txtLinea(Index).Text) <= UpDownLinea(4).Maximum) Then
                        LclLinea.TRitardo = CShort(txtLinea(Index).Text)
                        txtLinea(Index).Text = CStr(LclLinea.TRitardo)
                        Exit Sub
                    ElseIf CShort(txtLinea(Index).Text) > UpDownLinea(4).Maximum Then
                        LclLinea.TRitardo = UpDownLinea(4).Maximum
                        txtLinea(Index).Text = CStr(LclLinea.TRitardo)
                        Exit Sub
                    Else
                        txtLinea(Index).Text = CStr(LclLinea.TRitardo)
                        txtLinea(Index).Focus()
                    End If
                Else
                    txtLinea(Index).Text = CStr(LclLinea.TRitardo)
                    txtLinea(Index).Focus()
                End If
        End Select
        ' For example, number 12 and name "Door" give IDChar & "12: Door - " & IDChar & "12". The
        ' node keyed "L12" in the panel tree gets this caption.
        typeLinea = LclLinea.IDChar & Format(LclLinea.Numero, "00") & ": " & Trim(LclLinea.Nome) & " - " & LclLinea.IDChar & Format(LclLinea.Numero, "00")
        nodoCentrale = FindNode(trvwCentrale.Nodes, "L" + Format(LclLinea.Numero, "00"), True)
        If nodoCentrale Is Nothing Then
        Else
            nodoCentrale.Text = typeLinea
        End If
        'aggiungeva la partizione a tutte le zone!!!!!!!!!!!!
        If LclLinea.Partizione <> 0 Then
            ' A line with a nonzero partition may also appear under partition nodes, keyed "L"
            ' plus a two-digit partition plus the line number, for example "L0312". Every key from
            ' partition 1 to 32 is tried, and missing nodes are skipped.
            For partizione = 1 To 32
                nodoCentrale = FindNode(trvwCentrale.Nodes, "L" & Format(partizione, "00") + Format(LclLinea.Numero, "00"), True)
                If nodoCentrale Is Nothing Then
                Else
                    nodoCentrale.Text = typeLinea
                End If
            Next partizione
        End If

        ' The hardware caption starts with localised string 1159 and the two-digit input. The node
        ' key joins module and input, for example module 2 and input 5 give "L0205".
        typeLinea = modMain.GetLocaleString(modMain.IDLingua, "str" & CStr(1159)) & " " & Format(LclLinea.Ingresso, "00") & ": " & Trim(LclLinea.Nome) & " - " & LclLinea.IDChar & Format(LclLinea.Numero, "00")
        nodoHardware = FindNode(trvwHardWare.Nodes, "L" + Format(LclLinea.ModuloIngressi, "00") + Format(LclLinea.Ingresso, "00"), True)
        If nodoHardware Is Nothing Then
        Else
            nodoHardware.Text = typeLinea
        End If
    End Sub

    Private Sub txtLinea_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtLinea.Leave
        ' This handler has no mInitialized guard and acts only on the DEFENDER sensitivity box.
        Dim Index As Short = txtLinea.GetIndex(eventSender)
        Select Case fmainform.FamigliaCentrale
            Case Utils.PanelFamily.DEFENDER
                Select Case Index
                    Case 3 'Attenzione: modificato la sensibilità del Living va da 1 a 25
                        ' Leaving the box clamps the sensitivity to the spinner's bounds, covering
                        ' low values that TextChanged only restored.
                        If CShort(txtLinea(Index).Text) < UpDownLinea(5).Minimum Then
                            LclLinea.Sensibilità = UpDownLinea(5).Minimum
                            txtLinea(Index).Text = CStr(LclLinea.Sensibilità)
                        ElseIf CShort(txtLinea(Index).Text) > UpDownLinea(5).Maximum Then
                            LclLinea.Sensibilità = UpDownLinea(5).Maximum
                            txtLinea(Index).Text = CStr(LclLinea.Sensibilità)
                        Else
                        End If
                End Select
        End Select
    End Sub

    Private Sub txtModAscolto_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtModAscolto.TextChanged
        If Not mInitialized Then Exit Sub
        Dim Index As Short = txtModAscolto.GetIndex(eventSender)
        Select Case Index
            Case 1
                ' The name is stored untrimmed here, and the caption uses the "H" prefix with the
                ' two-digit module number.
                LclModuloAudio.Nome = txtModAscolto(Index).Text
                NodoCorrente.Text = "H" & Format(LclModuloAudio.Numero, "00") & ": " & LclModuloAudio.Nome
        End Select
    End Sub

    Private Sub txtModuloIN_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtModuloIN.TextChanged
        If Not mInitialized Then Exit Sub
        LclModulo.Nome = Trim(txtModuloIN.Text)
        ' Modules numbered below NMAX_MODULI_INPUT get an "I" prefix and a two-digit number in the
        ' caption, for example "I04: Hall". Higher numbers show only the name.
        If LclModulo.Numero < Costanti.NMAX_MODULI_INPUT Then
            NodoCorrente.Text = "I" & Format(LclModulo.Numero, "00") & ": " & LclModulo.Nome
        Else
            NodoCorrente.Text = LclModulo.Nome
        End If
    End Sub

    Private Sub txtModuloOUT_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtModuloOUT.TextChanged
        If Not mInitialized Then Exit Sub
        LclModulo.Nome = Trim(txtModuloOUT.Text)
        ' Output modules follow the same rule with the "O" prefix and the limit
        ' NMAX_MODULI_OUTPUT.
        If LclModulo.Numero < Costanti.NMAX_MODULI_OUTPUT Then
            NodoCorrente.Text = "O" & Format(LclModulo.Numero, "00") & ": " & LclModulo.Nome
        Else
            NodoCorrente.Text = LclModulo.Nome
        End If
    End Sub

    Private Sub txtMPE_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtMPE.TextChanged
        If Not mInitialized Then Exit Sub
        Dim MPE As CModuloEsterno
        ' The external module is chosen by the last character of the current node's Name parsed as
        ' an integer, so a name ending in "3" selects GetMPE(3). Only a single digit is read.
        MPE = modCE64.CentraleCorrente.GetMPE(CInt(Microsoft.VisualBasic.Right(NodoCorrente.Name, 1)))
        Dim Index As Short = txtMPE.GetIndex(eventSender)
        Select Case Index
            Case 0
                MPE.Nome = Trim(txtMPE(Index).Text)
                ' Modules numbered below NMAX_MPE get IDChar and a two-digit number in the
                ' caption. Others show only the name.
                If MPE.Numero < Costanti.NMAX_MPE Then
                    NodoCorrente.Text = MPE.IDChar & Format(MPE.Numero, "00") & ": " & MPE.Nome
                Else
                    NodoCorrente.Text = MPE.Nome
                End If
            Case 1
                ' Index 1 stores the description, which doesn't appear in the caption, so the node
                ' is left unchanged.
                MPE.Descrizione = Trim(txtMPE(Index).Text)
        End Select
    End Sub

#End Region


End Class
