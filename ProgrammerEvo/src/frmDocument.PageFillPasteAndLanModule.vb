Option Strict Off
Option Explicit On

Partial Friend Class frmDocument
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer
    Public Visualizzata As Boolean
    Private EvSelezionati As Short

    ''' <summary>
    ''' Turns a flag into the two-state CheckState used by every fill routine below. IIf evaluates
    ''' both branches and returns Object, which Option Strict Off converts back to CheckState.
    ''' </summary>
    Private Function Spunta(ByVal Valore As Boolean) As CheckState
        Return IIf(Valore, CheckState.Checked, CheckState.Unchecked)
    End Function

    ' Porta il valore nei limiti del controllo prima di assegnarlo.
    Private Sub ImpostaValore(ByVal ud As NumericUpDown, ByVal Valore As Decimal)
        ' NumericUpDown.Value throws ArgumentOutOfRangeException outside Minimum..Maximum, so the
        ' value is clamped first. With Minimum 0 and Maximum 99, 150 becomes 99 and -5 becomes 0.
        ud.Value = Math.Max(ud.Minimum, Math.Min(ud.Maximum, Valore))
    End Sub

    ' Le immagini delle liste vengono da ImageStream nel .resx; se non ce ne sono, ogni chiave ha
    ' un'immagine segnaposto, così SetKeyName trova le sue voci.
    Private Sub ImmaginiSegnaposto(ByVal Lista As ImageList, ByVal Numero As Integer, ByVal Lato As Integer)
        ' A list that already has images, from resources or an earlier call, is left as it is, so
        ' repeated calls never add duplicates.
        If Lista.Images.Count > 0 Then Exit Sub
        ' The size is set while the list is still empty, so every placeholder added below has the
        ' same square size.
        Lista.ImageSize = New Size(Lato, Lato)
        ' One bitmap per key. A Numero of 0 or less adds nothing.
        For I As Integer = 0 To Numero - 1
            Dim Immagine As New Bitmap(Lato, Lato)
            ' Riquadro vuoto per la prima immagine (es. NoSpunta), pieno e di colore diverso per le altre (es. Spunta).
            Using G As Graphics = Graphics.FromImage(Immagine)
                ' The outline starts one pixel in and is Lato - 3 wide, so the drawn border stays
                ' inside the bitmap. With Lato 16 it covers pixels 1 to 14.
                G.DrawRectangle(Pens.DimGray, 1, 1, Lato - 3, Lato - 3)
                ' Each channel is reduced modulo 256 to stay in 0..255, and each index gets its
                ' own colour. I = 1 gives (97, 149, 189) and I = 2 gives (194, 202, 218). The fill
                ' is inset three pixels on every side.
                If I > 0 Then G.FillRectangle(New SolidBrush(Color.FromArgb((I * 97) Mod 256, (I * 53 + 96) Mod 256, (I * 29 + 160) Mod 256)), 3, 3, Lato - 6, Lato - 6)
            End Using
            Lista.Images.Add(Immagine)
        Next
    End Sub

#Region "Riempimento pagine"

    ''' <summary>
    ''' Loads the line chosen in the tree into LclLinea and copies its fields into the line page.
    ''' The dependent lists and options are set at the end from the same LclLinea.
    ''' </summary>
    Private Sub RiempiCampiLinea()
        Dim I As Short
        Dim Prec As Integer

        ' Il testo di ogni nodo linea termina con la chiave della linea, es. "... - L07".
        LclLinea = CentraleCorrente.Linee(Strings.Right(NodoCorrente.Text, 3))
        ' With no matching line, the page keeps the values of the element shown before.
        If LclLinea Is Nothing Then Exit Sub

        txtLinea(0).Text = LclLinea.Nome
        txtLinea(1).Text = LclLinea.Descrizione
        ' The number is always shown with two digits, so 7 becomes "07".
        txtLinea(2).Text = LclLinea.Numero.ToString("00")
        chkEscluso(3).CheckState = Spunta(LclLinea.Esclusa)
        chkLineaInTest.CheckState = Spunta(LclLinea.InTest)
        ' Area is used directly as a combo index. A value beyond the list leaves the previous
        ' selection.
        If LclLinea.Area < cmbLineaArea.Items.Count Then cmbLineaArea.SelectedIndex = LclLinea.Area

        ' Il cambio tipo ridisegna la pagina; se il tipo non cambia il gestore si chiama qui.
        Prec = cmbTipoLinea.SelectedIndex
        ' The line type is matched against the key k of each keyItem, compared as text. Entries
        ' that are not keyItem are skipped, and the last match wins.
        For Each ky As Object In cmbTipoLinea.Items
            If TypeOf ky Is keyItem AndAlso CType(ky, keyItem).k = CStr(LclLinea.Tipo) Then cmbTipoLinea.SelectedItem = ky
        Next
        ' When no item matched, the index also stays at Prec. In that case the handler runs again
        ' for whatever keyItem was already selected.
        If cmbTipoLinea.SelectedIndex = Prec And TypeOf cmbTipoLinea.SelectedItem Is keyItem Then cmbTipoLinea_SelectedIndexChanged(cmbTipoLinea, EventArgs.Empty)

        ' Each stored choice is used as an index into its option-button array only when it is
        ' within that array's upper bound. Larger values leave the previously checked option.
        If LclLinea.TipoRFL <= 4 Then optBilanciamento(LclLinea.TipoRFL).Checked = True
        If LclLinea.OptSens <= 2 Then optSensibilità(LclLinea.OptSens).Checked = True
        If LclLinea.OptChiave <= 7 Then optOpzioniLinea(LclLinea.OptChiave).Checked = True
        If LclLinea.UtenteCMD <= 1 Then optTipoComando(LclLinea.UtenteCMD).Checked = True
        For I = 0 To 5
            chkOpzioniLinea(I).CheckState = Spunta((LclLinea.Opzioni And (2 ^ I)) <> 0)
        Next

        ' Each stored value is clamped to its control's range by ImpostaValore, so an out-of-range
        ' value shows as the nearest limit instead of raising an error.
        ImpostaValore(UpDownLinea(0), LclLinea.Impulsi)
        ImpostaValore(UpDownLinea(1), LclLinea.TempoIntegrazione)
        ImpostaValore(UpDownLinea(2), LclLinea.TIngresso)
        ImpostaValore(UpDownLinea(3), LclLinea.TUscita)
        ImpostaValore(UpDownLinea(4), LclLinea.TRitardo)
        ImpostaValore(UpDownLinea(5), LclLinea.Sensibilità)
        ImpostaValore(UpDownNumMax(0), LclLinea.MaxAllLinea)
        ImpostaValore(UpDownNumMax(1), LclLinea.ImpulsiConferma)
        ImpostaValore(UpDownNumMax(2), LclLinea.TempoConferma)
        ' TAllarme is split by 60 into quotient and remainder. 135 shows as 2 and 15.
        txtTempoAllarme(0).Text = CStr(LclLinea.TAllarme \ 60)
        txtTempoAllarme(1).Text = CStr(LclLinea.TAllarme Mod 60)

        ' These helpers run after the fields above, so they see the new line's values in LclLinea
        ' and in the controls.
        ImpostaListaInAndCon()
        ImpostaUtenteChiave()
        ImpostaUscitaCMD()
    End Sub

    ''' <summary>
    ''' Come RiempiCampiModuloOUT: CIndice sceglie DipSwitch, cmdAggiorna e cmdModifica della pagina.
    ''' </summary>
    Private Sub RiempiCampiModuloIN(ByVal CIndice As Integer)

        ' Unlike lines, input modules are looked up by the node's Name, not by its Text.
        LclModulo = CentraleCorrente.ModuliInput(NodoCorrente.Name)
        ' If there is no matching module, the whole page is left unchanged.
        If Not LclModulo Is Nothing Then
            lblModuloIN(0).Text = LclModulo.Numero.ToString("00")
            txtModuloIN.Text = LclModulo.Nome

            ' The captions are read again from the language table on every fill.
            _cmdAssociaModuloIN_0.Text = GetLocaleString(IDLingua, "str" & 1260)
            _cmdAssociaModuloIN_1.Text = GetLocaleString(IDLingua, "str" & 1261)

            AggiornaCheckBoxLinee(LclModulo)
            chkModuloIN.CheckState = Spunta(LclModulo.Wireless)

            ' Il modulo di centrale (NMAX_MODULI_INPUT) non si modifica.
            If LclModulo.Numero = Costanti.NMAX_MODULI_INPUT Then
                ' The panel's own module is read-only. Its exclusion box is forced unchecked and
                ' hidden, so it cannot show a value left from another module.
                txtModuloIN.Enabled = False
                chkEscluso(4).CheckState = CheckState.Unchecked
                chkEscluso(4).Enabled = False
                chkEscluso(4).Visible = False
                grdModuloIN.Enabled = False
                lstLineeAssociabili.Enabled = False
                _cmdAssociaModuloIN_0.Enabled = False
                _cmdAssociaModuloIN_1.Enabled = False
                _cmdAssociaModuloIN_2.Enabled = False
                addIN.Enabled = False
                cmdAggiorna(CIndice).Enabled = False
                cmdModifica(CIndice).Enabled = False
            Else
                ' Every ordinary module enables all the controls the panel module disabled. The
                ' exclusion box shows the module's own flag.
                txtModuloIN.Enabled = True
                chkEscluso(4).CheckState = Spunta(LclModulo.Escluso)
                chkEscluso(4).Enabled = True
                chkEscluso(4).Visible = True
                grdModuloIN.Enabled = True
                lstLineeAssociabili.Enabled = True
                _cmdAssociaModuloIN_0.Enabled = True
                _cmdAssociaModuloIN_1.Enabled = True
                _cmdAssociaModuloIN_2.Enabled = True
                addIN.Enabled = True
                ' Refresh and modify act on the panel, so they are available only while it is
                ' connected.
                cmdAggiorna(CIndice).Enabled = (CentraleCorrente.Connessa)
                cmdModifica(CIndice).Enabled = (CentraleCorrente.Connessa)
            End If
            ' The grid is filled in both branches; for the panel module it is only disabled, not
            ' emptied.
            RiempigrdModulo(grdModuloIN, CentraleCorrente.Linee, NodoCorrente)

            ' The DIP switch picture chosen by CIndice shows the module number as its address.
            DipSwitch(CIndice).Indirizzo = LclModulo.Numero
        End If
    End Sub

    ''' <summary>
    ''' Loads the user chosen in the tree into LclUtente and copies its data into the user page. The
    ''' partition lists, outputs and options are set at the end.
    ''' </summary>
    Private Sub RiempiCampiUtenti()
        Dim I As Short
        Dim LclAreaUt As CArea

        LclUtente = CentraleCorrente.Utenti(NodoCorrente.Name)
        ' An unknown user leaves the page with the previous user's values.
        If LclUtente Is Nothing Then Exit Sub

        lblUtenti(0).Text = LclUtente.Numero.ToString("00")
        txtUtenti(1).Text = LclUtente.Nome
        txtUtenti(2).Text = LclUtente.Descrizione
        txtUtenti(3).Text = BytesArrayToString(LclUtente.Codice)
        txtUtenti(6).Text = CStr(LclUtente.NAttParziali)
        txtUtenti(7).Text = CStr(LclUtente.NAttParzialiDTMF)
        txtUtenti(8).Text = CStr(LclUtente.NUsciteRem)

        ' Elenco aree come cmbAreaCanale: voce 0 senza area, poi le aree con il numero come ItemData.
        mInitialized = False
        ' Clear and Add can raise selection events. With mInitialized False, handlers that check
        ' it ignore the rebuild.
        cmbAreaUtente.Items.Clear()
        cmbAreaUtente.Items.Add(GetLocaleString(IDLingua, "str" & 1248))
        For Each LclAreaUt In CentraleCorrente.Aree
            ' Only defined areas with Dipendenza 0 are offered.
            If LclAreaUt.Definita And LclAreaUt.Dipendenza = 0 Then
                cmbAreaUtente.Items.Add("A" & LclAreaUt.Numero.ToString("00") & ": " & LclAreaUt.Nome)
                ' ItemData holds the area number because list positions do not match area numbers
                ' once areas are skipped.
                Microsoft.VisualBasic.Compatibility.VB6.SetItemData(cmbAreaUtente, cmbAreaUtente.Items.Count - 1, CInt(LclAreaUt.Numero))
            End If
        Next
        ' The flag is restored before SelectedIndex is set, so handlers guarded by mInitialized do
        ' run for that selection.
        mInitialized = True
        Dim Voce As Short = 0
        ' The search starts at 1, so entry 0 (no area) stays selected when the user's area is not
        ' listed. If areas 2 and 5 sit at entries 1 and 2, a user in area 5 gets entry 2.
        For I = 1 To cmbAreaUtente.Items.Count - 1
            If Microsoft.VisualBasic.Compatibility.VB6.GetItemData(cmbAreaUtente, I) = LclUtente.Area Then Voce = I
        Next
        cmbAreaUtente.SelectedIndex = Voce

        ' Abilitato is numeric; any non-zero value counts as enabled.
        chkUtenteAbilitato.CheckState = Spunta(LclUtente.Abilitato <> 0)
        ' Out-of-range codes leave the previously checked option in place.
        If LclUtente.Tipo <= 3 Then optTipoUtente(LclUtente.Tipo).Checked = True
        If LclUtente.MaskAttivazioni <= 2 Then optAttUser(LclUtente.MaskAttivazioni).Checked = True
        If LclUtente.MaskDisattivazioni <= 2 Then optDisattUser(LclUtente.MaskDisattivazioni).Checked = True

        chkoptUtente(0).CheckState = Spunta(LclUtente.Festivi <> 0)
        chkoptUtente(1).CheckState = Spunta(LclUtente.Validità <> 0)
        chkoptUtente(2).CheckState = Spunta(LclUtente.Scadenza <> 0)
        chkoptUtente(3).CheckState = Spunta(LclUtente.Ritardare)
        chkoptUtente(4).CheckState = Spunta(LclUtente.UsciteManuali)
        chkoptUtente(5).CheckState = Spunta(LclUtente.AscoltoRemoto)
        ' ResettaEventi bit 0 drives box 6, and bits 1 to 3 drive boxes 11 to 13. ResettaEventi =
        ' 5 checks boxes 6 and 12.
        chkoptUtente(6).CheckState = Spunta((LclUtente.ResettaEventi And 1) <> 0)
        ' MaskAttivazioni and MaskDisattivazioni are read both as an option index (above) and as
        ' bit masks here. A value of 2 selects option 2 and checks only box 8 (or 10). A value of
        ' 3 selects no option but checks both boxes.
        chkoptUtente(7).CheckState = Spunta((LclUtente.MaskAttivazioni And 1) <> 0)
        chkoptUtente(8).CheckState = Spunta((LclUtente.MaskAttivazioni And 2) <> 0)
        chkoptUtente(9).CheckState = Spunta((LclUtente.MaskDisattivazioni And 1) <> 0)
        chkoptUtente(10).CheckState = Spunta((LclUtente.MaskDisattivazioni And 2) <> 0)
        chkoptUtente(11).CheckState = Spunta((LclUtente.ResettaEventi And 2) <> 0)
        chkoptUtente(12).CheckState = Spunta((LclUtente.ResettaEventi And 4) <> 0)
        chkoptUtente(13).CheckState = Spunta((LclUtente.ResettaEventi And 8) <> 0)
        For I = 0 To 7
            ' The eight low bits of AbiSet map one-to-one onto the eight checkboxes.
            chkUtentiAbiSet(I).CheckState = Spunta((LclUtente.AbiSet And (2 ^ I)) <> 0)
        Next

        ' Orari (ora e minuti) e date di validità; le date si mostrano solo entro 2008-2062,
        ' i limiti che dtpValidita_Change impone.
        If LclUtente.OraInizio < 24 And LclUtente.MinutiInizio < 60 Then dtpValidita(0).Value = Today.AddHours(LclUtente.OraInizio).AddMinutes(LclUtente.MinutiInizio)
        ' Times are placed on today's date. Hours of 24 or more, or minutes of 60 or more, leave
        ' the control's previous value.
        If LclUtente.OraFine < 24 And LclUtente.MinutiFine < 60 Then dtpValidita(1).Value = Today.AddHours(LclUtente.OraFine).AddMinutes(LclUtente.MinutiFine)
        ' Checking the date first keeps New Date from throwing on fields that were never set or
        ' are out of range.
        If DataValida(LclUtente.AnnoScadenza, LclUtente.MeseScadenza, LclUtente.GiornoScadenza) Then
            dtpValidita(2).Value = New Date(LclUtente.AnnoScadenza, LclUtente.MeseScadenza, LclUtente.GiornoScadenza)
        End If
        If DataValida(LclUtente.AnnoScadenzaInizio, LclUtente.MeseScadenzaInizio, LclUtente.GiornoScadenzaInizio) Then
            dtpValidita(3).Value = New Date(LclUtente.AnnoScadenzaInizio, LclUtente.MeseScadenzaInizio, LclUtente.GiornoScadenzaInizio)
        End If

        ' Both arrow controls go back to 1 for every new user, so either arrow raises its event on
        ' the first click.
        _UpDownUtentePartizioni_0.Value = 1
        _UpDownUtentePartizioni_1.Value = 1
        InitUtentePartizioni()
        InitUtenteUscite()
        ImpostaOpzioniUtente()
    End Sub

    Private Function DataValida(ByVal Anno As Integer, ByVal Mese As Integer, ByVal Giorno As Integer) As Boolean
        ' AndAlso stops at the first failed test, so DaysInMonth is only called with a month in
        ' 1..12. For 2024, 2, 30 the result is False, because that February has 29 days.
        Return Anno >= 2008 AndAlso Anno <= 2062 AndAlso Mese >= 1 AndAlso Mese <= 12 AndAlso Giorno >= 1 AndAlso Giorno <= Date.DaysInMonth(Anno, Mese)
    End Function

    ''' <summary>
    ''' Filtro del sensore magnetico: 0 standard, 1 NC, 2 filo (con impulsi); non vale per gli IR.
    ''' </summary>
    Private Sub RiempiCampiIFR_Sen_filtro(ByVal S As CWLDevice)
        ' The filter applies only to magnetic sensors, so the whole group is disabled for infrared
        ' devices.
        IFR_Sen_grp_Filtro.Enabled = Not S.IsIR
        ' Standard and any other value both fall to the last case, so exactly one filter option is
        ' always checked.
        Select Case S.Filtro
            Case CWLDevice.MCFiltro.NC
                IFR_Sen_filtro_NC.Checked = True
            Case CWLDevice.MCFiltro.Filo
                IFR_Sen_Filtro_filo.Checked = True
            Case Else
                IFR_Sen_Filtro_standard.Checked = True
        End Select
        ' The pulse count is only editable with the wire filter; its label follows the same state.
        IFR_Sen_Filtro_impulsi.Enabled = (S.Filtro = CWLDevice.MCFiltro.Filo)
        IFR_Sen_Filtro_label.Enabled = IFR_Sen_Filtro_impulsi.Enabled
        IFR_Sen_Filtro_impulsi.Text = S.Impulsi.ToString
    End Sub

    ''' <summary>
    ''' I nodi dei dispositivi radio hanno chiave LKey, es. "s05w2": tre caratteri del dispositivo e
    ''' in fondo il numero del modulo.
    ''' </summary>
    Private Function GetWLDeviceFromNodoCorrente(ByVal NomeNodo As String) As CWLDevice
        ' Only the last character of the key gives the module, so modules 0 to 9 can be reached.
        ' Val returns 0 when that character is not a digit.
        Dim M As CModuloEsterno = CentraleCorrente.GetMPE(Val(Strings.Right(NomeNodo, 1)))
        ' A module that is not radio yields Nothing. Callers treat that as "no device" and do
        ' nothing.
        If TypeOf M Is CModuloWL Then Return CType(M, CModuloWL).GetDevice(Strings.Left(NomeNodo, 3))
        Return Nothing
    End Function

#End Region

#Region "Albero eventi canale"

    ''' <summary>
    ''' Albero degli eventi del canale (trvwEvCanale). Le chiavi delle foglie sono i codici evento a due
    ''' caratteri che LetEventiCanale memorizza e CreaDBReport descrive; i gruppi _ALL sono il primo
    ''' figlio del loro gruppo.
    ''' </summary>
    Public Sub InitTreeEventiCanale()
        ' Rebuilds the whole channel event tree from the current lines, partitions and fixed
        ' lists.
        Dim Gruppo As TreeNode
        Dim xL As CLinea
        Dim xP As CPartizione
        Dim I As Integer

        ' The tree is emptied even with no panel or channel, so it never shows events of a
        ' previous channel.
        trvwEvCanale.BeginUpdate()
        trvwEvCanale.Nodes.Clear()
        If CentraleCorrente IsNot Nothing And LclCanale IsNot Nothing Then
            For Each Codice As Integer In New Integer() {2, 3}
                Gruppo = trvwEvCanale.Nodes.Add(IIf(Codice = 2, "EV_ALLARME_LINEE_OFF", "EV_ALLARME_LINEE_ON"), GetLocaleString(IDLingua, "str1607") & IIf(Codice = 2, " (OFF)", " (ON)"))
                ' The _ALL entry is added before the per-line leaves, so it is always the group's
                ' first child.
                Gruppo.Nodes.Add(IIf(Codice = 2, "EV_ALLARME_LINEE_ALL_OFF", "EV_ALLARME_LINEE_ALL_ON"), GetLocaleString(IDLingua, "str1974"))
                For Each xL In CentraleCorrente.Linee
                    ' Only assigned lines in the channel's own area are offered.
                    If xL.Assegnata And xL.Area = LclCanale.Area Then Gruppo.Nodes.Add(Chr(Codice) & Chr(xL.Numero - 1), xL.IDChar & xL.Numero.ToString("00") & " - " & Trim(xL.Nome))
                Next
            Next
            ' Partition groups use the same two-byte keys, with codes 252 and 251 as the first
            ' byte.
            For Each Codice As Integer In New Integer() {252, 251}
                Gruppo = trvwEvCanale.Nodes.Add(IIf(Codice = 252, "EV_INSERIMENTO_PARTIZIONI", "EV_DISINSERIMENTO_PARTIZIONI"), GetLocaleString(IDLingua, IIf(Codice = 252, "str1455", "str1399")))
                Gruppo.Nodes.Add(IIf(Codice = 252, "EV_INSERIMENTO_PARTIZIONI_ALL", "EV_DISINSERIMENTO_PARTIZIONI_ALL"), GetLocaleString(IDLingua, "str1974"))
                For Each xP In CentraleCorrente.Partizioni
                    If xP.Assegnata And xP.Area = LclCanale.Area Then Gruppo.Nodes.Add(Chr(Codice) & Chr(xP.Numero - 1), xP.IDChar & xP.Numero.ToString("00") & " - " & Trim(xP.Nome))
                Next
            Next
            ' Gruppi fissi: codice, chiave, testo del gruppo, testi delle voci (indice = secondo byte).
            Dim Gruppi()() As String = {
                New String() {"4", "EV_TAMPER_SISTEMA_OFF", "str1527|(OFF)", "str3601", "str3606", "str1564", "str3604", "str3602", "str3605", "str3603", "str1527|str1477"},
                New String() {"5", "EV_TAMPER_SISTEMA_ON", "str1527|(ON)", "str3601", "str3606", "str1564", "str3604", "str3602", "str3605", "str3603", "str1527|str1477"},
                New String() {"6", "EV_TIPO_ALLARME_ON", "str3492", "str1463", "str1456", "str1053|24h", "str3474", "str5266", "str1083"},
                New String() {"7", "EV_TIPO_ALLARME_OFF", "str3484", "str1463", "str1456", "str1053|24h", "str3474", "str5266", "str1083"},
                New String() {"8", "EV_GUASTO_SISTEMA_ON", "str3491", "str5258", "str5259", "str5260", "str5261", "str5262", "str5263", "str5264", "str5265"},
                New String() {"9", "EV_GUASTO_SISTEMA_OFF", "str3482", "str5258", "str5259", "str5260", "str5261", "str5262", "str5263", "str5264", "str5265"},
                New String() {"19", "EV_WIRELESS_OFF", "str1135|(OFF)", "str1580", "str9155", "str9156", "str5268"},
                New String() {"20", "EV_WIRELESS_ON", "str1135|(ON)", "str1580", "str9155", "str9156", "str5268"},
                New String() {"253", "EV_ANOMALIE_COMBINATORE", "str5105", "str5104|(ON)", "str5104|(OFF)", "str5105|(ON)", "str5105|(OFF)", "str5106", "str5107", "str1580"}}
            ' Each row is read as code, group key, group text, then leaf texts from index 3. The
            ' EV_WIRELESS_OFF row has four leaf texts, giving keys Chr(19) & Chr(0) up to Chr(19)
            ' & Chr(3).
            For Each G As String() In Gruppi
                Gruppo = trvwEvCanale.Nodes.Add(G(1), TestoEvento(G(2)))
                For I = 3 To UBound(G)
                    ' The code is stored as text in the row and converted here to the first key
                    ' character.
                    Gruppo.Nodes.Add(Chr(CInt(G(0))) & Chr(I - 3), TestoEvento(G(I)))
                Next
            Next
        End If
        ' EndUpdate is paired with the BeginUpdate above, so the tree redraws once, whether it was
        ' filled or left empty.
        trvwEvCanale.EndUpdate()
    End Sub

    ' "strNNNN|suffisso": testo della lingua seguito da un secondo testo o da un suffisso fisso.
    Private Function TestoEvento(ByVal Voce As String) As String
        ' "str1527|(OFF)" becomes the language text followed by " (OFF)". "str1527|str1477" joins
        ' two language texts. Anything after a second "|" is ignored.
        Dim Parti() As String = Voce.Split("|"c)
        TestoEvento = GetLocaleString(IDLingua, Parti(0))
        If Parti.Length > 1 Then
            ' Only a second part that starts with "str" is looked up; any other text is appended
            ' as it is.
            TestoEvento &= " " & IIf(Strings.Left(Parti(1), 3) = "str", GetLocaleString(IDLingua, Parti(1)), Parti(1))
        End If
    End Function

#End Region

#Region "Albero, menu e domande"

    ''' <summary>
    ''' Ordina per testo i figli del nodo (il TreeViewNodeSorter confronta solo il primo livello).
    ''' </summary>
    Private Sub SortTreeNodeCollection(ByVal Nodo As TreeNode)
        If Nodo Is Nothing Then Exit Sub
        ' With fewer than two children there is nothing to reorder.
        If Nodo.Nodes.Count < 2 Then Exit Sub
        ' The expanded state is read before Clear and applied again after the children are put
        ' back.
        Dim Aperto As Boolean = Nodo.IsExpanded
        Dim Figli(Nodo.Nodes.Count - 1) As TreeNode
        Nodo.Nodes.CopyTo(Figli, 0)
        ' Array.Sort is not stable, so children with identical text may swap places.
        Array.Sort(Figli, Function(x As TreeNode, y As TreeNode) String.Compare(x.Text, y.Text))
        ' Nodo must belong to a TreeView. Clear and AddRange happen inside one update, so the tree
        ' redraws once.
        Nodo.TreeView.BeginUpdate()
        Nodo.Nodes.Clear()
        Nodo.Nodes.AddRange(Figli)
        If Aperto Then Nodo.Expand()
        Nodo.TreeView.EndUpdate()
    End Sub

    ''' <summary>
    ''' Mostra il sottomenu come menu contestuale nella posizione del mouse (il PopupMenu di VB6).
    ''' </summary>
    Private Sub PopupMenu(ByVal Menu As ToolStripMenuItem)
        ' Detaching the drop-down from its owner item lets it open on its own at the cursor rather
        ' than beside the parent menu.
        Menu.DropDown.OwnerItem = Nothing
        ' An empty menu shows nothing.
        If Menu.DropDownItems.Count > 0 Then Menu.DropDown.Show(Cursor.Position)
    End Sub

    ''' <summary>
    ''' Risposta Sì alla domanda str9042 dopo il cambio di tipo o di formato del canale: sgancia tutti
    ''' gli eventi del canale, come il pulsante cmdCanaleEv.
    ''' </summary>
    Public Sub changeStateMethod()
        ' Events are unhooked first, so the tree rebuild and the settings that follow start from a
        ' channel with no events.
        cmdCanaleEv_Click(cmdCanaleEv, EventArgs.Empty)
        InitTreeEvCanAD()
        ImpostaEvCanAD()
    End Sub

#End Region

#Region "Copia e incolla"

    ''' <summary>
    ''' Incolla sull'elemento selezionato quello tenuto da CopiaElemento, se dello stesso tipo. Il
    ''' destinatario tiene numero, nome e posizione (area, partizioni, modulo, morsetto, codice).
    ''' </summary>
    Public Sub IncollaElemento()
        ' Chooses source and target by the first letter of the selected key. It copies the whole
        ' record, then puts back the target's kept properties.
        Dim Sorgente As Object = Nothing
        Dim Destinazione As Object = Nothing
        ' These defaults never get used. Every listed prefix replaces them, and any other prefix
        ' leaves Sorgente as Nothing and exits.
        Dim Tieni() As String = {"Numero", "Nome"}
        Dim Chiave As String

        If CentraleCorrente Is Nothing Or NodoCorrente Is Nothing Then Exit Sub
        Chiave = NodoCorrente.Name
        Select Case Strings.Left(Chiave, 1)
            Case "A"
                Sorgente = CopiaDiArea
                ' An area is pasted only when its parent node's key starts with "Y".
                If Sorgente IsNot Nothing And Strings.Left(NodoCorrente.Parent.Name, 1) = "Y" Then Destinazione = CentraleCorrente.Aree.Item(Chiave)
                Tieni = New String() {"Numero", "Nome", "Definita"}
            Case "L"
                Sorgente = CopiaDiLinea
                ' Lines are found through the last three characters of the node text, as in
                ' RiempiCampiLinea.
                If Sorgente IsNot Nothing Then Destinazione = CentraleCorrente.Linee.Item(Strings.Right(NodoCorrente.Text, 3))
                Tieni = New String() {"Numero", "Nome", "Area", "Partizione", "Assegnata", "Definita", "ModuloIngressi", "Ingresso", "InAndCon"}
            Case "T"
                Sorgente = CopiaDiTastiera
                If Sorgente IsNot Nothing Then Destinazione = CentraleCorrente.Tastiere.Item(Chiave)
                Tieni = New String() {"Numero", "Nome", "Presente"}
            Case "U"
                Sorgente = CopiaDiUscita
                ' The output key is rebuilt as "U" plus the last two characters of the node text.
                If Sorgente IsNot Nothing Then Destinazione = CentraleCorrente.Uscite.Item("U" & Strings.Right(NodoCorrente.Text, 2))
                Tieni = New String() {"Numero", "Nome", "Area", "Assegnata", "Definita", "ModuloUscite", "Morsetto"}
            Case "X"
                Sorgente = CopiaDiUtente
                If Sorgente IsNot Nothing Then Destinazione = CentraleCorrente.Utenti.Item(Chiave)
                Tieni = New String() {"Numero", "Nome", "Codice", "Area", "Attivo"}
            Case "Z"
                Sorgente = CopiaDiAzione
                If Sorgente IsNot Nothing Then Destinazione = CentraleCorrente.Azioni.Item(Chiave)
                Tieni = New String() {"Numero", "Nome", "Area"}
            Case "N"
                Sorgente = CopiaDiCanale
                ' The panel is indexed by the last character of the key, and the result is indexed
                ' again by the first three characters.
                If Sorgente IsNot Nothing Then Destinazione = CentraleCorrente(Strings.Right(Chiave, 1))(Strings.Left(Chiave, 3))
                Tieni = New String() {"Numero", "Nome", "Area", "ModuloEsterno"}
            Case "R"
                Sorgente = CopiaDiConnessione
                If Sorgente IsNot Nothing Then Destinazione = CentraleCorrente.Connessioni(Strings.Right(Chiave, 1))(Strings.Left(Chiave, 3))
                Tieni = New String() {"Numero", "Nome", "Area", "ModuloEsterno"}
            Case "t", "k"
                ' Telecomandi e tastiere radio: si copiano tipo e azioni dei tasti.
                Dim Dev As CWLDevice = GetWLDeviceFromNodoCorrente(Chiave)
                ' The target must exist and differ from the copied device. Pasting a device onto
                ' itself does nothing.
                If CopiaDiWLDevice IsNot Nothing And Dev IsNot Nothing And Dev IsNot CopiaDiWLDevice Then
                    Dev.Tipo = CopiaDiWLDevice.Tipo
                    ' Each key's action is copied through the device's default indexer, from key 0
                    ' up to the source's key count.
                    For I As Byte = 0 To CopiaDiWLDevice.NumeroTasti - 1
                        Dev(I) = CopiaDiWLDevice(I)
                    Next
                    ' The page is filled again so it shows the pasted values.
                    SetCurrentTreeNode(NodoCorrente)
                End If
                ' Radio devices are handled entirely above, so they never reach the record copy
                ' below.
                Exit Sub
        End Select
        If Sorgente Is Nothing Or Destinazione Is Nothing Then Exit Sub
        ' Pasting an element onto itself would only rewrite it with its own data, so it is
        ' skipped.
        If Destinazione Is Sorgente Then Exit Sub

        Dim Valori(UBound(Tieni)) As Object
        For I As Integer = 0 To UBound(Tieni)
            ' The kept properties are read by name, through late binding, before CopiaRecord
            ' overwrites them. Reading them afterwards would return the source's values.
            Valori(I) = CallByName(Destinazione, Tieni(I), CallType.Get)
        Next
        ' For example, pasting line L03 onto L07 gives L07 all of L03's settings. L07 keeps its
        ' own number, name, area, partition, input and the other names in Tieni.
        CopiaRecord(Sorgente, Destinazione)
        For I As Integer = 0 To UBound(Tieni)
            ' The saved values are written back by name with CallByName, which needs each property
            ' to be writable.
            CallByName(Destinazione, Tieni(I), CallType.Let, Valori(I))
        Next
        SetCurrentTreeNode(NodoCorrente)
    End Sub

    ''' <summary>
    ''' Copia il record come lo scrive Salva e lo rilegge Carica, con i blocchi che lo seguono
    ''' ("e" eventi, "m" testo SMS), tramite un file temporaneo.
    ''' </summary>
    Private Sub CopiaRecord(ByVal Sorgente As Object, ByVal Destinazione As Object)
        ' FreeFile supplies an unused file number. GetTempFileName creates an empty file that is
        ' reused here and deleted at the end.
        Dim NrFile As Short = FreeFile()
        Dim NomeFile As String = System.IO.Path.GetTempFileName()
        Dim Lunghezza, Posizione As Integer
        Dim Etichetta As Byte

        FileOpen(NrFile, NomeFile, OpenMode.Binary)
        ' Salva writes the source from position 1. Its result is used as the byte length of
        ' everything written.
        Lunghezza = Sorgente.Salva(NrFile, 1, Nothing)
        ' Carica returns the bytes it consumed, so adding 1 gives the next 1-based position to
        ' read.
        Posizione = 1 + Destinazione.Carica(NrFile, 1)
        ' Each following block starts with a tag byte, and each loader returns its own length. If
        ' Salva writes 120 bytes and Carica uses 100, the tag is read at 101. An "e" block of 20
        ' bytes brings the position to 121, and the loop ends.
        Do While Posizione < 1 + Lunghezza
            FileGet(NrFile, Etichetta, Posizione)
            Select Case Chr(Etichetta)
                Case "e"
                    Posizione += Destinazione.CaricaEvento(NrFile, Posizione)
                Case "m"
                    Posizione += Destinazione.caricaTestoSMS(NrFile, Posizione)
                Case Else
                    ' An unknown tag ends the copy, because the size of an unknown block cannot be
                    ' known.
                    Exit Do
            End Select
        Loop
        FileClose(NrFile)
        ' The temporary file is closed before Kill deletes it.
        Kill(NomeFile)
    End Sub

#End Region

#Region "Modulo LAN e aggiornamento firmware"

    Private Function ModuloLANCorrente() As CModuloLAN
        ' Both panel and node are checked before the module number is taken from the last
        ' character of the node key.
        If CentraleCorrente Is Nothing Or NodoCorrente Is Nothing Then Return Nothing
        Dim M As CModuloEsterno = CentraleCorrente.GetMPE(Val(Strings.Right(NodoCorrente.Name, 1)))
        ' Any module that is not a LAN module gives Nothing, so every LAN handler below skips its
        ' work.
        If TypeOf M Is CModuloLAN Then Return M
        Return Nothing
    End Function

    Private Sub loadStateString(ByVal st As Byte)
        ' st indexes strStatesCodes, which supplies the number of the language string to show.
        ScriviStato(GetLocaleString(IDLingua, "str" & strStatesCodes(st)))
    End Sub

    ' L'aggiornamento gira in un thread: testi e abilitazioni passano dal thread del form.
    Private Sub ScriviStato(ByVal [text] As String)
        ' When called from the upload thread, the call is repeated on the form's thread through
        ' Invoke. There InvokeRequired is False and the label is written.
        If lblInfo(5).InvokeRequired Then
            Me.Invoke(New SetTextCallback(AddressOf ScriviStato), [text])
        Else
            lblInfo(5).Text = [text]
        End If
    End Sub

    Private Sub enableFormState(ByVal [bool] As Boolean)
        ' infoLan belongs to the same form thread as the buttons, so it is enough to decide
        ' whether marshalling is needed.
        If infoLan.InvokeRequired Then
            Me.Invoke(New EnableCallback(AddressOf enableFormState), [bool])
        Else
            ' Browse, send and the file box are toggled together, so no new file or second upload
            ' can start while one is running.
            cmdUp.Enabled = [bool]
            cmdConnect.Enabled = [bool]
            txtUpFile.Enabled = [bool]
        End If
    End Sub

    ' "Dir": scelta del file firmware.
    Private Sub cmdUp_MouseClick(ByVal sender As Object, ByVal e As MouseEventArgs) Handles cmdUp.MouseClick
        Dim Dlg As New OpenFileDialog
        ' Cancelling the dialog leaves the chosen file unchanged.
        If Dlg.ShowDialog(Me) = DialogResult.OK Then txtUpFile.Text = Dlg.FileName
    End Sub

    ' "Send": invio del file al modulo LAN connesso (ftp.strServer è il suo indirizzo).
    Private Sub cmdConnect_MouseClick(ByVal sender As Object, ByVal e As MouseEventArgs) Handles cmdConnect.MouseClick
        ' Nothing is sent without both a server address and a file name.
        If ftp.strServer = "" Or txtUpFile.Text = "" Then Exit Sub
        ftp.fileClient = txtUpFile.Text
        ' The controls are disabled before the thread starts, so a second click cannot start
        ' another upload.
        enableFormState(False)
        ' The upload runs on its own thread, so the form keeps responding. Progress comes back
        ' through ScriviStato and enableFormState.
        tr = New System.Threading.Thread(AddressOf ftp.UploadProcedure)
        tr.Start()
    End Sub

    Private Sub txtUpFile_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtUpFile.TextChanged
        ' fileClient follows every edit of the box, not only the send button.
        ftp.fileClient = txtUpFile.Text
    End Sub

    Private Sub chkDMCD_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkDMCD.CheckedChanged
        ' Changes made while the page is being filled are ignored.
        If Not mInitialized Then Exit Sub
        ' With DHCP on, the four address fields are disabled. Off enables them again.
        txtIP.Enabled = Not chkDMCD.Checked
        txtNet.Enabled = Not chkDMCD.Checked
        txtgate.Enabled = Not chkDMCD.Checked
        txtdns.Enabled = Not chkDMCD.Checked
        ' While First is set, only the fields' state is updated; the module is not changed.
        If First Then Exit Sub
        Dim M As CModuloLAN = ModuloLANCorrente()
        If M IsNot Nothing Then M.DHCPEnabled = chkDMCD.Checked
    End Sub

    ' Indirizzi nella forma a.b.c.d: si scrivono nel modulo solo quando i quattro numeri sono validi.
    Private Sub txtIP_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtIP.TextChanged, txtNet.TextChanged, txtgate.TextChanged, txtdns.TextChanged
        ' One handler serves the four address boxes. sender tells which of the module's arrays
        ' gets the value.
        If Not mInitialized Or First Then Exit Sub
        Dim M As CModuloLAN = ModuloLANCorrente()
        If M Is Nothing Then Exit Sub
        Dim Parti() As String = CType(sender, TextBox).Text.Split("."c)
        Dim Ottetti(3) As Byte
        ' "192.168.1" has three parts and is ignored until the fourth is typed.
        If Parti.Length <> 4 Then Exit Sub
        For I As Integer = 0 To 3
            If Not Byte.TryParse(Parti(I), Ottetti(I)) Then Exit Sub
        Next
        If sender Is txtIP Then
            ' The four bytes are copied into the module's existing array, which must hold at least
            ' four elements.
            Ottetti.CopyTo(M.IPaddress, 0)
        ElseIf sender Is txtNet Then
            Ottetti.CopyTo(M.netMask, 0)
        ElseIf sender Is txtgate Then
            Ottetti.CopyTo(M.gateWay, 0)
        Else
            Ottetti.CopyTo(M.dns, 0)
        End If
        ' After the array changes, the module updates through updateIP and is marked with
        ' ToBeSent.
        M.updateIP()
        M.ToBeSent = True
    End Sub

    Private Sub txtIP_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles txtIP.KeyPress, txtNet.KeyPress, txtgate.KeyPress, txtdns.KeyPress
        ' Only digits, dots and Backspace (ChrW(8)) are accepted. Pasted text skips this filter,
        ' so TextChanged still checks the format.
        e.Handled = Not (Char.IsDigit(e.KeyChar) Or e.KeyChar = "."c Or e.KeyChar = ChrW(8))
    End Sub

    Private Sub txtApp_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles txtApp.KeyPress
        ' The port box accepts only digits and Backspace.
        e.Handled = Not (Char.IsDigit(e.KeyChar) Or e.KeyChar = ChrW(8))
    End Sub

    Private Sub txtApp_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtApp.TextChanged
        If Not mInitialized Or First Then Exit Sub
        Dim M As CModuloLAN = ModuloLANCorrente()
        Dim Porta As UInt16
        ' UInt16.TryParse accepts 0..65535. "70000" fails and the stored port stays.
        If M IsNot Nothing And UInt16.TryParse(txtApp.Text, Porta) Then M.appPort = Porta
    End Sub

    Private Sub txtApp_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles txtApp.LostFocus
        Dim M As CModuloLAN = ModuloLANCorrente()
        ' On leaving the box, the text is replaced with the stored port, so an entry that was not
        ' accepted goes back to the last valid value.
        If M IsNot Nothing Then txtApp.Text = CStr(M.appPort)
    End Sub

#End Region

#Region "Gestori eventi delle pagine"

    ''' <summary>
    ''' One handler serves both Checked and Click of the three filter options.
    ''' </summary>
    Private Sub IFR_Sen_Filtro_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles IFR_Sen_Filtro_standard.CheckedChanged, IFR_Sen_filtro_NC.CheckedChanged, IFR_Sen_Filtro_filo.CheckedChanged, IFR_Sen_Filtro_standard.Click, IFR_Sen_filtro_NC.Click, IFR_Sen_Filtro_filo.Click
        If Not mInitialized Or First Then Exit Sub
        ' When one option turns on, another turns off. Only the event of the option being checked
        ' acts.
        If Not CType(sender, RadioButton).Checked Then Exit Sub
        Dim S As CWLDevice = GetWLDeviceFromNodoCorrente(NodoCorrente.Name)
        If S Is Nothing Then Exit Sub
        If sender Is IFR_Sen_filtro_NC Then
            S.Filtro = CWLDevice.MCFiltro.NC
        ElseIf sender Is IFR_Sen_Filtro_filo Then
            S.Filtro = CWLDevice.MCFiltro.Filo
        Else
            S.Filtro = CWLDevice.MCFiltro.Standard
        End If
        ' Gli impulsi seguono il filtro (vedi IFR_Sen_Filtro_impulsi_TextChanged).
        IFR_Sen_Filtro_impulsi_TextChanged(IFR_Sen_Filtro_impulsi, EventArgs.Empty)
        ' Refilling the group enables the pulse count only for the wire filter.
        RiempiCampiIFR_Sen_filtro(S)
    End Sub

    Private Sub IFR_Sen_Tipo_SelectionChangeCommitted(ByVal sender As Object, ByVal e As EventArgs) Handles IFR_Sen_Tipo.SelectionChangeCommitted
        ' SelectionChangeCommitted is raised only by a user choice, so filling the combo in code
        ' does not change the device.
        If IsNothing(IFR_Sen_Tipo.SelectedValue) Then Exit Sub
        Dim S As CWLDevice = GetWLDeviceFromNodoCorrente(NodoCorrente.Name)
        If S Is Nothing Then Exit Sub
        S.Tipo = IFR_Sen_Tipo.SelectedValue.ToString
        ' The page is filled again because the new type can turn the filter group on or off.
        RiempiCampiIFR_Sen_filtro(S)
    End Sub

    Private Sub IFR_Supervisione_SelectionChangeCommitted(ByVal sender As Object, ByVal e As EventArgs) Handles IFR_Supervisione.SelectionChangeCommitted
        If IsNothing(IFR_Supervisione.SelectedValue) Then Exit Sub
        Dim M As CModuloEsterno = CentraleCorrente.GetMPE(Val(Strings.Right(NodoCorrente.Name, 1)))
        ' Supervision is stored only when the node's module is a radio module.
        If TypeOf M Is CModuloWL Then CType(M, CModuloWL).Supervisione = IFR_Supervisione.SelectedValue.ToString
    End Sub

    Private Sub UpDownTastiera_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles UpDownTastiera.ValueChanged
        If Not mInitialized Or First Then Exit Sub
        ' The keyboard contrast takes the up-down value once the page is filled.
        LclTastiera.Contrasto = UpDownTastiera.Value
    End Sub

    ' Abilitazione degli utenti al supertasto scelto: un bit per utente (ListBoxItem.Data).
    Private Sub ListUte_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ListUte.SelectedIndexChanged
        ' Nothing is saved until a supertasto is selected.
        If Not mInitialized Or lstSupertasto.SelectedIndex < 0 Then Exit Sub
        Dim Tasto As Byte = lstSupertasto.SelectedIndex
        For I As Integer = 0 To ListUte.Items.Count - 1
            ' Each item's Data is the user's bit position, so Data 3 gives bit 8.
            Dim Bit As Integer = 2 ^ CType(ListUte.Items(I), ListBoxItem).Data
            If ListUte.GetItemChecked(I) Then
                ' All items are rewritten on every change, so the key's mask always matches the
                ' whole check list.
                LclTastiera.AbilitazioneSuperTasti(Tasto) = LclTastiera.AbilitazioneSuperTasti(Tasto) Or Bit
            Else
                LclTastiera.AbilitazioneSuperTasti(Tasto) = LclTastiera.AbilitazioneSuperTasti(Tasto) And Not Bit
            End If
        Next
    End Sub

    ' Combo 0 prima azione del supertasto, l'altra la seconda (come lstSupertasto_SelectedIndexChanged le mostra).
    ' L'azione decide la destinazione, come CTastiera.CreaDBReport la legge: 1-3 le partizioni (ListPart),
    ' 4-6 un'uscita, 7 il tipo di reset (cmbCmdSuperTasto).
    Private Sub cmbAzioneSuperTasto_SelectedIndexChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles cmbAzioneSuperTasto.SelectedIndexChanged
        If Not mInitialized Then Exit Sub
        ' GetIndex tells which of the two combos raised the event.
        Dim Index As Short = cmbAzioneSuperTasto.GetIndex(eventSender)
        If lstSupertasto.SelectedIndex < 0 Or cmbAzioneSuperTasto(Index).SelectedIndex < 0 Then Exit Sub
        Dim Tasto As Byte = CByte(lstSupertasto.SelectedIndex)
        Dim Azione As Short = cmbAzioneSuperTasto(Index).SelectedIndex
        Dim Valore As Integer
        Dim I As Short
        ' The action goes into the second or first action array, and the stored destination for
        ' that action is read into Valore.
        If Index <> 0 Then
            LclTastiera.SecondaAzioneTasto(Tasto) = Azione
            Valore = LclTastiera.SecondaUscitaTasto(Tasto)
        Else
            LclTastiera.AzioneTasto(Tasto) = Azione
            Valore = LclTastiera.UscitaTasto(Tasto)
        End If
        ' The flag stays False while the destination lists are rebuilt, so their own events are
        ' ignored.
        mInitialized = False
        ListPart(Index).Visible = (Azione >= 1 And Azione <= 3)
        cmbCmdSuperTasto(Index).Visible = Not ListPart(Index).Visible
        ListPart(Index).Items.Clear()
        ListPart(Index).DisplayMember = "Key"
        cmbCmdSuperTasto(Index).Items.Clear()
        Select Case Azione
            Case 1 To 3
                For Each P As CPartizione In CentraleCorrente.Partizioni
                    ' The stored value is a partition bit mask. Valore = 5 checks partitions 1 and
                    ' 3, and each item keeps the zero-based partition number.
                    If P.Assegnata Then ListPart(Index).Items.Add(New KeyValuePair(Of String, Integer)(P.IDChar & P.Numero.ToString("00") & ": " & P.Nome, P.Numero - 1), (Valore And 2 ^ (P.Numero - 1)) <> 0)
                Next
                ' The "all" entry uses NMAX_PARTIZIONI as its value. It reads bit Tasto + 12 *
                ' Index of PartTotSuper, so key 2's second action uses bit 14.
                ListPart(Index).Items.Add(New KeyValuePair(Of String, Integer)(GetLocaleString(IDLingua, "str1974"), Costanti.NMAX_PARTIZIONI), (LclTastiera.PartTotSuper And 2 ^ (Tasto + 12 * Index)) <> 0)
            Case 4 To 6
                ImpostaSTastoUscita(Index)
            Case 7
                ImpostaSTastoAllarme(Index)
        End Select
        ' The combo entry whose ItemData equals the stored value is selected. For partition
        ' actions the combo is empty and nothing is selected.
        For I = 0 To cmbCmdSuperTasto(Index).Items.Count - 1
            If Microsoft.VisualBasic.Compatibility.VB6.GetItemData(cmbCmdSuperTasto(Index), I) = Valore Then cmbCmdSuperTasto(Index).SelectedIndex = I
        Next
        mInitialized = True
    End Sub

    Private Sub UpDownUscita_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles _UpDownUscita_0.ValueChanged, _UpDownUscita_1.ValueChanged
        If Not mInitialized Or First Then Exit Sub
        If sender Is _UpDownUscita_0 Then
            ' The first up-down sets the activation delay of the current output, and the second
            ' its duration.
            LclUscita.RitardoAttivazione = _UpDownUscita_0.Value
        Else
            LclUscita.Durata = _UpDownUscita_1.Value
        End If
    End Sub

    ' Canale vocale: bit 0-3 di Opzioni le cifre del numero (2-9), bit 5-7 i tentativi (1-4).
    Private Sub UpDnCanale_ValueChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles UpDnCanale.ValueChanged
        If Not mInitialized Or First Then Exit Sub
        Select Case UpDnCanale.GetIndex(eventSender)
            Case 4
                ' &HF0 keeps the high nibble while the value goes into the low one. Opzioni &H45
                ' with value 7 gives &H47.
                LclCanale.Opzioni = (LclCanale.Opzioni And &HF0) Or CByte(UpDnCanale(4).Value)
            Case 5
                ' &H1F keeps bits 0 to 4, and multiplying by 32 moves the value to bit 5. Opzioni
                ' &H47 with value 3 gives &H07 Or &H60 = &H67.
                LclCanale.Opzioni = (LclCanale.Opzioni And &H1F) Or (CByte(UpDnCanale(5).Value) * 32)
        End Select
    End Sub

    ' Voci 1-183 valgono 25-207 (ItemData), la voce 0 nessun messaggio: come InitComboCanaleVocabolario le legge.
    Private Sub CmbCanaleVocabolario_SelectedIndexChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles CmbCanaleVocabolario.SelectedIndexChanged
        If Not mInitialized Or First Then Exit Sub
        Dim Index As Short = CmbCanaleVocabolario.GetIndex(eventSender)
        If CmbCanaleVocabolario(Index).SelectedIndex < 0 Then Exit Sub
        ' Combo Index stores event Index + 1. The stored value is the selected entry's ItemData,
        ' not its position.
        LclCanale.Evento(CByte(Index + 1)) = Microsoft.VisualBasic.Compatibility.VB6.GetItemData(CmbCanaleVocabolario(Index), CmbCanaleVocabolario(Index).SelectedIndex)
    End Sub

    ' Solo un clic dell'utente sul tipo canale porta la domanda di sgancio eventi.
    Private Sub optTipoCanale_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles _optTipoCanale_0.MouseDown, _optTipoCanale_1.MouseDown, _optTipoCanale_2.MouseDown, _optTipoCanale_3.MouseDown
        ' MouseDown comes before the option's change event, so the flag is already set when that
        ' change is handled.
        isClicked = True
    End Sub

    ' Frecce su/giù delle partizioni dell'utente: 0 ordine di inserimento (lista 1), 1 disinseribili (lista 2).
    ' Il valore torna a 1, dentro 0..100, così entrambe le frecce sollevano sempre il loro evento.
    Private Sub UpDownUtentePartizioni_UpClick(ByVal sender As Object, ByVal e As EventArgs) Handles _UpDownUtentePartizioni_0.UpClick, _UpDownUtentePartizioni_1.UpClick
        ' The up arrow moves the selected partition one place up (-1). The late-bound sender.Value
        ' resets the control to 1.
        SpostaPartizioneUtente(sender Is _UpDownUtentePartizioni_1, -1)
        sender.Value = 1
    End Sub

    Private Sub UpDownUtentePartizioni_DownClick(ByVal sender As Object, ByVal e As EventArgs) Handles _UpDownUtentePartizioni_0.DownClick, _UpDownUtentePartizioni_1.DownClick
        ' The down arrow moves it one place down (+1).
        SpostaPartizioneUtente(sender Is _UpDownUtentePartizioni_1, 1)
        sender.Value = 1
    End Sub

    Private Sub SpostaPartizioneUtente(ByVal Disinseribili As Boolean, ByVal Verso As Integer)
        ' List 2 holds the partitions that can be disarmed, and list 1 the arming order.
        Dim Lista As ListBox = lstUtentePartizioni(IIf(Disinseribili, 2, 1))
        Dim Da As Integer = Lista.SelectedIndex
        Dim A As Integer = Da + Verso
        ' Without a selection, or at the top or bottom edge, nothing moves.
        If Da < 0 Or A < 0 Or A >= Lista.Items.Count Then Exit Sub
        Dim Tmp As Byte
        If Disinseribili Then
            ' The arrays are 1-based, so list position Da is array slot Da + 1. Moving item 0 down
            ' swaps slots 1 and 2.
            Tmp = LclUtente.PartizioniDisinseribili(Da + 1)
            LclUtente.PartizioniDisinseribili(Da + 1) = LclUtente.PartizioniDisinseribili(A + 1)
            LclUtente.PartizioniDisinseribili(A + 1) = Tmp
        Else
            Tmp = LclUtente.OrdinePartizioni(Da + 1)
            LclUtente.OrdinePartizioni(Da + 1) = LclUtente.OrdinePartizioni(A + 1)
            LclUtente.OrdinePartizioni(A + 1) = Tmp
        End If
        ' The list items are swapped in the same way as the array entries, so list and data stay
        ' in the same order.
        Dim Testo As Object = Lista.Items(Da)
        Lista.Items(Da) = Lista.Items(A)
        Lista.Items(A) = Testo
        ' The selection follows the moved item, so repeated clicks keep moving the same partition.
        Lista.SelectedIndex = A
    End Sub

#End Region

End Class
