' Handles the line-type combo and a group of buttons and lists on the document form, writing each
' choice straight into the in-memory line, channel, output and holiday objects (LclLinea,
' LclCanale, LclUscita and the CentraleCorrente collections). Picking a line type first stores
' LclLinea.Tipo. For DEFENDER panels it then reshapes the line page: it clears AND/CON links that
' the new type no longer allows, and builds a bitmask that decides which line option checkboxes
' stay enabled. Every combo handler does nothing until mInitialized is set. The event-clearing
' buttons empty an event list and then rebuild the matching tree, calling the Init routine before
' the Imposta routine. The association buttons pass their control-array index on to helper
' methods.
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6
Imports Pelromex.Utils

Partial Friend Class frmDocument
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds the line page for the newly chosen type. LclLinea.Tipo is written first, and all
    ''' layout work is done only for DEFENDER panels.
    ''' </summary>
    Private Sub cmbTipoLinea_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbTipoLinea.SelectedIndexChanged
        Dim i As Short
        Dim Giallo As Short
        Dim NewTipoLinea As Short
        Dim LL As CLinea
        ' Bitmask of allowed line options: bit n set means chkOpzioniLinea(n) stays enabled in the
        ' loop below, and a clear bit disables and unchecks that box.
        Dim [Default] As Byte
        Dim Inattivo As Byte
        Dim LLC As CModuloInOut = Nothing

        ' SelectedIndexChanged also fires when code fills or selects items in the combo, so until
        ' the form sets mInitialized the handler returns without touching LclLinea.
        If Not mInitialized Then
            Exit Sub
        End If

        ' Determino il tipo di linea
        NewTipoLinea = CShort(DirectCast(cmbTipoLinea.SelectedItem, keyItem).k)

        ' Aggiorno il tipo della linea in memoria
        LclLinea.Tipo = CByte(NewTipoLinea)

        With modCE64.fmainform
            Select Case .FamigliaCentrale
                Case PanelFamily.CE64

                Case PanelFamily.DEFENDER

                    ' Types 0, 1, 2 and 10 share one layout. Types 3, 5, 6 and 7 form the mono
                    ' group. Then come keypad (TIPO_TASTIERA), key (TIPO_CHIAVE) and type 9, each
                    ' with its own layout. Any other code changes no control in this Select, and
                    ' the shared steps after it still run.
                    Select Case NewTipoLinea
                        Case 0, 1, 2, 10
                            ' 63 sets bits 0 to 5, so all six options are allowed. For type 0 the
                            ' value 61 (binary 111101) clears bit 1, and further down type 2 gets
                            ' 62 (binary 111110), which clears bit 0.
                            [Default] = 63
                            If NewTipoLinea = 0 Then [Default] = 61
                            Inattivo = 0

                            ' When no sensitivity option is stored, the sensitivity labels and
                            ' both spinners are hidden. A nonzero OptSens leaves them as they
                            ' were.
                            If LclLinea.OptSens = 0 Then
                                lblLinea(5).Visible = False
                                UpDownLinea(0).Visible = False
                                lblLinea(6).Visible = False
                                UpDownLinea(1).Visible = False
                                lblLinea(7).Visible = False
                            End If
                            ' ATTIVAZIONE TEMPO ALLARME ATTIVO/PASSIVO DI DEFAULT
                            lblTempoAllarme(0).Enabled = True
                            lblTempoAllarme(1).Enabled = True
                            txtTempoAllarme(0).Enabled = True
                            txtTempoAllarme(1).Enabled = True

                            lblNumMax(0).Enabled = True
                            UpDownNumMax(0).Enabled = True

                            lblLinea(8).Visible = True
                            cmbInAndCon.Visible = True

                            ' An existing AND/CON link is checked against the partner line, which
                            ' is looked up by the LclLinea.InAndCon number in
                            ' CentraleCorrente.Linee.
                            If Not LclLinea Is Nothing Then
                                If LclLinea.InAndCon <> 0 And Not CentraleCorrente Is Nothing Then
                                    Try
                                        ' A failed lookup is caught and treated as no partner, and
                                        ' in that case LclLinea.InAndCon keeps its value.
                                        LL = CType(CentraleCorrente.Linee(LclLinea.InAndCon), CLinea)
                                    Catch ex As Exception
                                        LL = Nothing
                                    End Try
                                    If Not LL Is Nothing Then
                                        ' Se per caso la linea si è spostata in una posizione
                                        ' non più ammessa si annulla la AND/CON
                                        If LL.Tipo > 2 And LL.Tipo <> 10 Then
                                            LclLinea.InAndCon = 0
                                            LL.InAndCon = 0
                                        End If
                                    End If
                                End If
                            End If

                            ' Nasconde i pulsanti della tastiera multifunzione
                            lblLinea(13).Visible = False
                            cmbUtenteChiave.Visible = False

                            ' Visualizza la sensibilità e i tempi di stabilità
                            fraTempiLinea.Visible = True
                            fraSensibilità.Visible = True
                            fraTipoComando.Visible = False

                            ' Tempi linea attivi
                            lblLinea(10).Visible = True
                            UpDownLinea(2).Visible = True
                            lblTimeLinea(0).Visible = True
                            lblLinea(11).Visible = True
                            UpDownLinea(3).Visible = True
                            lblTimeLinea(1).Visible = True
                            lblLinea(12).Visible = False
                            UpDownLinea(4).Visible = False
                            lblTimeLinea(2).Visible = False

                            ' Type 0 hides the timing frame again right after it was shown, so of
                            ' this group only types 1, 2 and 10 show timing.
                            If NewTipoLinea = 0 Then fraTempiLinea.Visible = False

                            ' This override comes after the AND/CON check and before the bitmask
                            ' loop, which is the only place [Default] is read.
                            If NewTipoLinea = 2 Then [Default] = 62

                            ' imposta opzioni per moduli LAN-X
                            If Not CentraleCorrente Is Nothing Then
                                ' ModuliInput is read with ModuloIngressi + 1 and the Count test
                                ' guards that index. For example, ModuloIngressi 0 reads item 1
                                ' and needs Count >= 1. If the module is missing, LLC stays
                                ' Nothing and the balancing options are left as they were.
                                If CentraleCorrente.ModuliInput.Count >= (LclLinea.ModuloIngressi + 1) Then
                                    LLC = CType(CentraleCorrente.ModuliInput(LclLinea.ModuloIngressi + 1), CModuloInOut)
                                End If
                            End If
                            If Not LLC Is Nothing Then
                                ' Modules with NLinee = 2 skip this block, so sensitivity and
                                ' balancing controls keep their previous state for them.
                                If LLC.NLinee <> 2 Then
                                    ' abilito bil.sensibilita 1 e 2
                                    optSensibilità(0).Visible = True
                                    optSensibilità(1).Visible = True
                                    optSensibilità(2).Visible = True
                                    optBilanciamento(0).Enabled = True
                                    optBilanciamento(1).Enabled = True
                                    optBilanciamento(2).Enabled = True
                                    optBilanciamento(3).Enabled = True
                                    ' Only this group disables balancing option 4 explicitly. The
                                    ' other groups leave it as it was.
                                    optBilanciamento(4).Enabled = False

                                End If

                            End If

                            ' The frame caption is looked up in the language table under "str"
                            ' plus the number kept in the frame's Tag. Every type group repeats
                            ' this step.
                            fraSensibilità.Text = modMain.GetLocaleString(IDLingua, "str" & CDbl(fraSensibilità.Tag))

                        ' The mono group allows no line options ([Default] = 0), hides the AND/CON
                        ' selector and breaks any AND/CON link unconditionally.
                        Case 3, 5, 6, 7
                            ' Mono
                            [Default] = 0
                            Inattivo = 0

                            lblLinea(8).Visible = False
                            cmbInAndCon.Visible = False

                            ' Se la linea è una In And Con devo annullare In And Con
                            ' perché sono le Con ad attivare e le linee in And con non sono più operabili
                            If Not LclLinea Is Nothing Then
                                If LclLinea.InAndCon <> 0 And Not CentraleCorrente Is Nothing Then
                                    Try
                                        LL = CType(CentraleCorrente.Linee(LclLinea.InAndCon), CLinea)
                                    Catch ex As Exception
                                        LL = Nothing
                                    End Try
                                    If Not LL Is Nothing Then
                                        ' Unlike the first group, the partner's type is not
                                        ' checked here: any partner found loses the link on both
                                        ' sides.
                                        LclLinea.InAndCon = 0
                                        LL.InAndCon = 0
                                    End If
                                End If
                            End If

                            ' A type 5 line numbered one past NMAX_LINEE gets its alarm time
                            ' fields disabled. Every other line in this group keeps them enabled.
                            If LclLinea.Tipo = 5 And LclLinea.Numero = NMAX_LINEE + 1 Then
                                lblTempoAllarme(0).Enabled = False
                                lblTempoAllarme(1).Enabled = False
                                txtTempoAllarme(0).Enabled = False
                                txtTempoAllarme(1).Enabled = False
                            Else
                                lblTempoAllarme(0).Enabled = True
                                lblTempoAllarme(1).Enabled = True
                                txtTempoAllarme(0).Enabled = True
                                txtTempoAllarme(1).Enabled = True
                            End If

                            ' The counter spinner and its label are disabled for the mono group.
                            ' The first group is the only one that enables them.
                            lblNumMax(0).Enabled = False
                            UpDownNumMax(0).Enabled = False

                            ' Nasconde i pulsanti della tastiera multifunzione
                            fraTempiLinea.Visible = False
                            fraSensibilità.Visible = False
                            fraTipoComando.Visible = False
                            lblLinea(13).Visible = False
                            cmbUtenteChiave.Visible = False

                            fraSensibilità.Text = modMain.GetLocaleString(IDLingua, "str" & CDbl(fraSensibilità.Tag))

                            ' imposta opzioni per moduli LAN-X
                            If Not CentraleCorrente Is Nothing Then
                                If CentraleCorrente.ModuliInput.Count >= (LclLinea.ModuloIngressi + 1) Then
                                    LLC = CType(CentraleCorrente.ModuliInput(LclLinea.ModuloIngressi + 1), CModuloInOut)
                                End If
                            End If
                            If Not LLC Is Nothing Then
                                If LLC.NLinee <> 2 Then
                                    optBilanciamento(0).Enabled = True
                                    optBilanciamento(1).Enabled = True
                                    ' The same type 5 line at NMAX_LINEE + 1 also loses balancing
                                    ' options 2 and 3, while 0 and 1 stay enabled.
                                    If NewTipoLinea = 5 And LclLinea.Numero = NMAX_LINEE + 1 Then
                                        optBilanciamento(2).Enabled = False
                                        optBilanciamento(3).Enabled = False
                                    Else
                                        optBilanciamento(2).Enabled = True
                                        optBilanciamento(3).Enabled = True
                                    End If
                                End If

                            End If

                            '*********************************************
                            ' Linea impulsiva
                            '*********************************************
                            If NewTipoLinea = 3 Then
                                ' Type 3 brings back the timing frame, but shows only the third
                                ' row (label 12, spinner 4, time label 2) and hides the first two
                                ' rows.
                                fraTempiLinea.Visible = True

                                lblLinea(10).Visible = False
                                UpDownLinea(2).Visible = False
                                lblTimeLinea(0).Visible = False
                                lblLinea(11).Visible = False
                                UpDownLinea(3).Visible = False
                                lblTimeLinea(1).Visible = False
                                lblLinea(12).Visible = True
                                UpDownLinea(4).Visible = True
                                lblTimeLinea(2).Visible = True

                            End If
                            '*********************************************

                        Case TIPO_TASTIERA

                            ' Keypad lines allow no line options, but they keep the AND/CON
                            ' selector, because they may link to another keypad line.
                            [Default] = 0

                            Inattivo = 0

                            lblLinea(8).Visible = True

                            cmbInAndCon.Visible = True

                            ' Se la linea è una In And Con devo annullare In And Con
                            ' se la linea associata non è più di tastiera
                            If Not LclLinea Is Nothing Then
                                If LclLinea.InAndCon <> 0 And Not CentraleCorrente Is Nothing Then
                                    Try
                                        LL = CType(CentraleCorrente.Linee(LclLinea.InAndCon), CLinea)
                                    Catch ex As Exception
                                        LL = Nothing
                                    End Try
                                    If Not LL Is Nothing Then
                                        ' Se per caso la linea si è spostata in una posizione
                                        ' non più ammessa si annulla la AND/CON
                                        If LL.Tipo <> TIPO_TASTIERA Then
                                            ' The link is kept only when the partner is also a
                                            ' keypad line. Otherwise both ends are zeroed.
                                            LclLinea.InAndCon = 0
                                            LL.InAndCon = 0
                                        End If
                                    End If
                                End If
                            End If

                            fraTempiLinea.Visible = False
                            fraSensibilità.Visible = False
                            fraTipoComando.Visible = False
                            lblTempoAllarme(0).Enabled = True
                            lblTempoAllarme(1).Enabled = True
                            txtTempoAllarme(0).Enabled = True
                            txtTempoAllarme(1).Enabled = True

                            ' The counter spinner is disabled for keypad lines, while the alarm
                            ' time fields stay enabled.
                            lblNumMax(0).Enabled = False
                            UpDownNumMax(0).Enabled = False

                            ' nascondo pulsante x selezione utente d chiave
                            ' quando si imposta il tipo di linea
                            lblLinea(13).Visible = False
                            cmbUtenteChiave.Visible = False

                            fraSensibilità.Text = modMain.GetLocaleString(IDLingua, "str" & CDbl(fraSensibilità.Tag))

                            ' imposta opzioni per moduli LAN-X
                            If Not CentraleCorrente Is Nothing Then
                                If CentraleCorrente.ModuliInput.Count >= (LclLinea.ModuloIngressi + 1) Then
                                    LLC = CType(CentraleCorrente.ModuliInput(LclLinea.ModuloIngressi + 1), CModuloInOut)
                                End If
                            End If
                            If Not LLC Is Nothing Then
                                If LLC.NLinee <> 2 Then
                                    'abilito bil. resistivo standard
                                    optBilanciamento(0).Enabled = True
                                    optBilanciamento(1).Enabled = True
                                    optBilanciamento(2).Enabled = True
                                    optBilanciamento(3).Enabled = True
                                End If

                            End If

                        ' Key lines drop any AND/CON link and show the user selector and the
                        ' command type frame in place of timing and sensitivity.
                        Case TIPO_CHIAVE
                            [Default] = 0
                            Inattivo = &HFF
                            lblLinea(8).Visible = False
                            cmbInAndCon.Visible = False

                            ' Se la linea è una In And Con devo annullare In And Con
                            ' perché sono le Con ad attivare e le linee in And con non sono più operabili
                            If Not LclLinea Is Nothing Then
                                If LclLinea.InAndCon <> 0 And Not CentraleCorrente Is Nothing Then
                                    Try
                                        LL = CType(CentraleCorrente.Linee(LclLinea.InAndCon), CLinea)
                                    Catch ex As Exception
                                        LL = Nothing
                                    End Try
                                    If Not LL Is Nothing Then
                                        ' As in the mono group, any partner found loses the link,
                                        ' whatever its type.
                                        LclLinea.InAndCon = 0
                                        LL.InAndCon = 0
                                    End If
                                End If
                            End If
                            ' Ogni tasto della tastiera multifunzione dispone della scelta
                            ' dell'utente associato
                            lblLinea(13).Visible = True
                            cmbUtenteChiave.Visible = True

                            fraTempiLinea.Visible = False

                            fraSensibilità.Visible = False
                            ' A key line has no sensitivity, so the stored option is reset to 0
                            ' and the first sensitivity radio button is checked to match.
                            LclLinea.OptSens = 0
                            optSensibilità(0).Checked = True
                            optSensibilità(1).Checked = False
                            optSensibilità(2).Checked = False
                            ' UtenteCMD is used directly as the index into the optTipoComando
                            ' radio array, so it must be within that array's range.
                            optTipoComando(LclLinea.UtenteCMD).Checked = True

                            fraTipoComando.Visible = True

                            fraSensibilità.Text = modMain.GetLocaleString(IDLingua, "str" & CDbl(fraSensibilità.Tag))

                            ' imposta opzioni per moduli LAN-X
                            If Not CentraleCorrente Is Nothing Then
                                If CentraleCorrente.ModuliInput.Count >= (LclLinea.ModuloIngressi + 1) Then
                                    LLC = CType(CentraleCorrente.ModuliInput(LclLinea.ModuloIngressi + 1), CModuloInOut)
                                End If
                            End If
                            If Not LLC Is Nothing Then
                                If LLC.NLinee <> 2 Then
                                    'abilito bil. resistivo standard
                                    optBilanciamento(0).Enabled = True
                                    optBilanciamento(1).Enabled = True
                                    optBilanciamento(2).Enabled = True
                                    optBilanciamento(3).Enabled = True
                                End If

                            End If

                        ' Type 9 allows no line options and drops any AND/CON link, like the mono
                        ' group.
                        Case 9
                            [Default] = 0
                            Inattivo = 0

                            lblLinea(8).Visible = False
                            cmbInAndCon.Visible = False

                            ' Se la linea è una In And Con devo annullare In And Con
                            ' perché sono le Con ad attivare e le linee in And con non sono più operabili
                            If Not LclLinea Is Nothing Then
                                If LclLinea.InAndCon <> 0 And Not CentraleCorrente Is Nothing Then
                                    Try
                                        LL = CType(CentraleCorrente.Linee(LclLinea.InAndCon), CLinea)
                                    Catch ex As Exception
                                        LL = Nothing
                                    End Try
                                    If Not LL Is Nothing Then
                                        LclLinea.InAndCon = 0
                                        LL.InAndCon = 0
                                    End If
                                End If
                            End If

                            lblTempoAllarme(0).Enabled = True
                            lblTempoAllarme(1).Enabled = True
                            txtTempoAllarme(0).Enabled = True
                            txtTempoAllarme(1).Enabled = True

                            lblNumMax(0).Enabled = False
                            UpDownNumMax(0).Enabled = False

                            ' Nasconde i pulsanti della tastiera multifunzione
                            fraTempiLinea.Visible = True
                            fraSensibilità.Visible = False
                            fraTipoComando.Visible = False
                            lblLinea(13).Visible = False
                            cmbUtenteChiave.Visible = False

                            fraSensibilità.Text = modMain.GetLocaleString(IDLingua, "str" & CDbl(fraSensibilità.Tag))

                            ' imposta opzioni per moduli LAN-X
                            If Not CentraleCorrente Is Nothing Then
                                If CentraleCorrente.ModuliInput.Count >= (LclLinea.ModuloIngressi + 1) Then
                                    LLC = CType(CentraleCorrente.ModuliInput(LclLinea.ModuloIngressi + 1), CModuloInOut)
                                End If
                            End If
                            If Not LLC Is Nothing Then
                                If LLC.NLinee <> 2 Then
                                    optBilanciamento(0).Enabled = True
                                    optBilanciamento(1).Enabled = True
                                    optBilanciamento(2).Enabled = True
                                    optBilanciamento(3).Enabled = True
                                End If
                            End If

                            ' Like type 3, type 9 shows only the third timing row in the timing
                            ' frame.
                            lblLinea(10).Visible = False
                            UpDownLinea(2).Visible = False
                            lblTimeLinea(0).Visible = False
                            lblLinea(11).Visible = False
                            UpDownLinea(3).Visible = False
                            lblTimeLinea(1).Visible = False
                            lblLinea(12).Visible = True
                            UpDownLinea(4).Visible = True
                            lblTimeLinea(2).Visible = True

                    End Select

                    ' Walks the N_OPT_LINEA option checkboxes and tests bit Giallo of [Default]
                    ' for each one.
                    Giallo = 0
                    While Giallo <= N_OPT_LINEA - 1
                        If Giallo < 5 Then
                            ' Only the first five checkboxes are moved to a fixed left edge and
                            ' width, given in twips and converted to pixels.
                            chkOpzioniLinea(Giallo).Left = VB6.TwipsToPixelsX(100)
                            chkOpzioniLinea(Giallo).Width = VB6.TwipsToPixelsX(3000)
                        End If

                        ' Bit test with a worked value: for [Default] = 61 and Giallo = 1, 61 And
                        ' 2 = 0, which differs from 2, so option 1 is disabled and unchecked. For
                        ' Giallo = 2, 61 And 4 = 4, so option 2 stays enabled. Any set bit also
                        ' makes the alarm time and counter controls visible.
                        If ([Default] And 2 ^ Giallo) = 2 ^ Giallo Then
                            chkOpzioniLinea(Giallo).Enabled = True
                            chkOpzioniLinea(Giallo).Visible = True
                            txtTempoAllarme(0).Visible = True
                            txtTempoAllarme(1).Visible = True
                            UpDownNumMax(0).Visible = True
                            lblTempoAllarme(0).Visible = True
                            lblTempoAllarme(1).Visible = True
                            lblNumMax(0).Visible = True
                        Else
                            ' opzione disattivata
                            chkOpzioniLinea(Giallo).Enabled = False

                            ' Non visibile solo per le linee di tastiera
                            chkOpzioniLinea(Giallo).CheckState = System.Windows.Forms.CheckState.Unchecked
                            ' Options that are not allowed stay visible but disabled for every
                            ' type except key lines. For key lines ([Default] = 0) every option
                            ' and the alarm time and counter controls are hidden.
                            If NewTipoLinea <> TIPO_CHIAVE Then
                                chkOpzioniLinea(Giallo).Visible = True
                            Else
                                chkOpzioniLinea(Giallo).Visible = False

                                txtTempoAllarme(0).Visible = False
                                txtTempoAllarme(1).Visible = False
                                UpDownNumMax(0).Visible = False
                                lblTempoAllarme(0).Visible = False
                                lblTempoAllarme(1).Visible = False
                                lblNumMax(0).Visible = False

                            End If

                        End If
                        Giallo = CShort(Giallo + 1)
                    End While

                    ' Nascondo le opzioni relative ai comandi
                    i = 0
                    While i <= N_OPT_CHIAVE - 1
                        ' The command option radio buttons are hidden for every type.
                        optOpzioniLinea(i).Visible = False
                        i = CShort(i + 1)
                    End While

                    ' Options 0 and 4 end up hidden whatever the bitmask said, because this runs
                    ' after the loop.
                    chkOpzioniLinea(0).Visible = False
                    chkOpzioniLinea(4).Visible = False

                    ' Se sono su un tasto di un pannello di confort
                    If NewTipoLinea = TIPO_CHIAVE Then
                        ' Non può avere il tempo di allarme
                        lblNumMax(0).Visible = False
                        ' These are hidden again here because a key line must never show alarm
                        ' time or counter controls, even though the loop may already have hidden
                        ' them.
                        UpDownNumMax(0).Visible = False
                        lblTempoAllarme(0).Visible = False
                        lblTempoAllarme(1).Visible = False
                        txtTempoAllarme(0).Visible = False
                        txtTempoAllarme(1).Visible = False

                        ' Sposto la scelta delle opzioni in alto
                        fralinea(1).Visible = False
                        ' For key lines, the command type frame, label 13 and the user combo are
                        ' moved into fralinea(2) and placed at fixed heights, and fralinea(1) is
                        ' hidden.
                        fraTipoComando.Parent = fralinea(2)
                        lblLinea(13).Parent = fralinea(2)
                        lblLinea(13).Top = VB6.TwipsToPixelsY(1300)
                        cmbUtenteChiave.Parent = fralinea(2)
                        lblLinea(14).Text = modMain.GetLocaleString(IDLingua, "str" & 1160) & " :"

                        cmbUtenteChiave.Top = VB6.TwipsToPixelsY(1250)
                        fralinea(2).Visible = True

                        i = 0
                        Do While i <= 6
                            ' Boxes 0 to 6 mirror bits 0 to 6 of OptChiave. For example, OptChiave
                            ' = 5 (binary 101) checks boxes 0 and 2 and unchecks the rest.
                            chkoptlineachiave(i).CheckState = CType(IIf((LclLinea.OptChiave And 2 ^ i) = 2 ^ i, CheckState.Checked, CheckState.Unchecked), CheckState)
                            i = CShort(i + 1)
                        Loop

                        ' Attivo l'utente di default
                        If chkoptlineachiave(0).CheckState = CheckState.Checked Or chkoptlineachiave(1).CheckState = CheckState.Checked Then
                            ' The user combo is active only when box 0 or 1 is checked, and then
                            ' ImpostaUtenteChiave fills it. Otherwise it is disabled and emptied.
                            ' With OptChiave = 5 the combo is enabled.
                            cmbUtenteChiave.Enabled = True
                            ImpostaUtenteChiave() 'qui lo carica come diverso da quello selezionato
                        Else
                            cmbUtenteChiave.Enabled = False
                            cmbUtenteChiave.Items.Clear()
                        End If

                        ' In the same way, box 2 or 3 enables the output combo and
                        ' ImpostaUscitaCMD fills it. Otherwise the combo is disabled and emptied.
                        If chkoptlineachiave(2).CheckState = CheckState.Checked Or chkoptlineachiave(3).CheckState = CheckState.Checked Then
                            cmbUscitaChiave.Enabled = True
                            ImpostaUscitaCMD()
                        Else
                            cmbUscitaChiave.Enabled = False
                            cmbUscitaChiave.Items.Clear()
                        End If
                    Else
                        ' Every other type shows fralinea(1) and hides fralinea(2), and shows the
                        ' counter and alarm time controls again.
                        fralinea(1).Visible = True
                        fralinea(2).Visible = False

                        lblNumMax(0).Visible = True
                        UpDownNumMax(0).Visible = True
                        lblTempoAllarme(0).Visible = True
                        lblTempoAllarme(1).Visible = True
                        txtTempoAllarme(0).Visible = True
                        txtTempoAllarme(1).Visible = True
                    End If
                    'gestione RFL
                    '--------------------------------------------------------------------------------------------------------
                    If LclLinea.TipoRFL = 4 Then
                        ' When TipoRFL is 4, the balancing and sensitivity frames are hidden
                        ' whatever the type case set above.
                        fraBilanciamento.Visible = False
                        fraSensibilità.Visible = False
                    Else
                        fraBilanciamento.Visible = True
                    End If

                    ' Runs last, after any AND/CON links above have been zeroed on both lines.
                    ImpostaListaInAndCon()

            End Select
        End With

    End Sub

    Private Sub cmbUMInt_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbUMInt.SelectedIndexChanged
        Dim NewUMU As Short
        If Not mInitialized Then
            Exit Sub
        End If

        ' The combo index goes into bit 0 of the channel options. For example, Opzioni = &H06 with
        ' index 1 becomes &H07, and index 0 clears bit 0 and gives &H06. The other bits keep their
        ' values.
        NewUMU = CShort(cmbUMInt.SelectedIndex)

        ' Annullo il bit di riferimento
        LclCanale.Opzioni = CByte(LclCanale.Opzioni And (Not 1))
        ' Lo risetto se l'utente lo richiede
        LclCanale.Opzioni = CByte(LclCanale.Opzioni Or NewUMU)

    End Sub

    Private Sub cmbUMRitAtt_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbUMRitAtt.SelectedIndexChanged

        If Not mInitialized Then
            Exit Sub
        End If

        ' The activation delay unit is only stored for DEFENDER panels, and it is stored as the combo
        ' index.
        With modCE64.fmainform
            Select Case .FamigliaCentrale
                Case PanelFamily.CE64

                Case PanelFamily.DEFENDER

                    ' The unit is stored as the combo's position, so the order of the combo items
                    ' has to match the unit codes.
                    LclCanale.UMT_Attivazione = CByte(cmbUMRitAtt.SelectedIndex)

            End Select
        End With

    End Sub

    ''' <summary>
    ''' The output number comes from the item data of the selected entry, not from its position, and
    ''' is stored in LclLinea.UscitaChiave as a byte.
    ''' </summary>
    Private Sub cmbUscitaChiave_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbUscitaChiave.SelectedIndexChanged
        Dim NewUscita As Short

        If Not mInitialized Then
            Exit Sub
        End If

        ' Leggo il numero della uscita con il lancio della chiave
        NewUscita = CShort(VB6.GetItemData(cmbUscitaChiave, cmbUscitaChiave.SelectedIndex))

        ' Aggiorno la struttura in memoria
        LclLinea.UscitaChiave = CByte(NewUscita)

    End Sub

    Private Sub cmbUtenteChiave_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbUtenteChiave.SelectedIndexChanged
        Dim NewUtente As Byte

        If Not mInitialized Then
            Exit Sub
        End If

        ' Ricavo l'utente associato alla chiave
        NewUtente = CByte(VB6.GetItemData(cmbUtenteChiave, cmbUtenteChiave.SelectedIndex))
        ' As with the output combo, the user number is the item data of the selected entry.
        LclLinea.UtenteChiave = NewUtente

    End Sub

    ''' <summary>
    ''' Button 0 writes the date selected in the calendar into the holiday for the current grid row.
    ''' Any other button index clears that row and its holiday entry.
    ''' </summary>
    Private Sub cmdAddFesta_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdAddFesta.Click
        Dim Index As Short = cmdAddFesta.GetIndex(DirectCast(eventSender, System.Windows.Forms.Button))
        Dim F As CFeste = Nothing

        Dim ColCounter As Short
        ' The grid row index is 0-based, while the holiday keys are numbered from 1.
        Dim RowNum As Integer = Me.grdFeste.CurrentRow.Index + 1

        If Index = 0 Then
            If Not CentraleCorrente Is Nothing Then
                ' Holidays are looked up by "F" plus the two-digit row number. For example, grid
                ' row 2 gives RowNum 3 and the key "F03".
                F = CType(CentraleCorrente.Feste("F" & VB6.Format(RowNum, "00")), CFeste)
            End If

            If Not F Is Nothing Then
                F.Presente = 1
                ' Day and month are taken from the start of the calendar's selected range.
                F.Giorno = CByte(mvwProgOr.SelectionRange.Start.Day)
                F.Mese = CByte(mvwProgOr.SelectionRange.Start.Month)
                If Me.chkAnnoInCorso.CheckState <> 0 Then
                    F.Anno = CShort(mvwProgOr.SelectionRange.Start.Year)

                    If modCE64.fmainform.FamigliaCentrale = PanelFamily.DEFENDER Then
                        ' DEFENDER panels only accept a specific year from 2008 to 2062. Outside that
                        ' range the entry is reset to the empty marker and the method exits before
                        ' the grid row is refreshed.
                        If F.Anno < 2008 Or F.Anno > 2062 Then
                            MsgBox(GetLocaleString(IDLingua, "str" & 8098))
                            F.Presente = 0
                            F.Anno = 9999
                            F.Mese = 12
                            F.Giorno = 31
                            Exit Sub
                        End If
                    End If
                Else
                    ' With the current-year box unchecked, the year is stored as 9999 and no
                    ' specific year is kept.
                    F.Anno = 9999
                End If

            End If

            ' The grid row is redrawn from the updated holiday object.
            Call AggiornaRigaTabellaFesta(F)
        Else
            ' Cancella le feste dalla tabella
            For ColCounter = 1 To 3
                ' Columns 0 to 2 of the current row are blanked.
                grdFeste.Rows(RowNum - 1).Cells(ColCounter - 1).Value = ""
            Next ColCounter

            ' E cancella il contenuto della festa dal database
            If Not CentraleCorrente Is Nothing Then
                F = CType(CentraleCorrente.Feste("F" & VB6.Format(RowNum, "00")), CFeste)
            End If

            If Not F Is Nothing Then
                ' A cleared holiday is marked not present and gets the same 9999/12/31 values that
                ' the DEFENDER year check uses.
                F.Presente = 0
                F.Anno = 9999
                F.Mese = 12
                F.Giorno = 31
            End If
        End If

    End Sub

    Private Sub cmdAggEvento_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdAggEvento.Click
        ' A Nothing sender is treated as button 0, so other code can run the single-event update
        ' by calling this handler with Nothing.
        Dim Index As Short = If(eventSender Is Nothing, CShort(0), cmdAggEvento.GetIndex(DirectCast(eventSender, System.Windows.Forms.Button)))

        Dim N As System.Windows.Forms.TreeNode

        ' Both branches return early when the event code box is empty.
        If txtCanale(9).Text = "" Then
            Exit Sub
        End If

        '******************************************************
        '* Nodi aggiornati                           *
        '******************************************************

        Select Case Index

            Case 0 '*** Tasto Agg. Evento del Canale  ***
                'aggiorno il valore nell'istanza canale'
                LclCanale.Evento(CByte(EvCanaleCorr - 1)) = CShort(txtCanale(9).Text)

                ' The tree node key is "Ev" plus the three-digit slot, so for EvCanaleCorr = 5 the
                ' key is "Ev004".
                N = modCE64.FindNode(Me.trvwEvCanaleAD.Nodes, "Ev" & CStr(VB6.Format(EvCanaleCorr - 1, "000")), True)
                If Not N Is Nothing Then
                    Dim str As String = N.Text
                    Dim startPos As Short
                    ' The node text is cut just after its first "-" and the new code is appended
                    ' in brackets with three digits. For example, typing 7 gives "... - (007)". If
                    ' the text has no "-", InStr returns 0 and only " (007)" remains.
                    startPos = CShort(InStr(1, str, "-", CompareMethod.Binary))
                    str = Mid(str, 1, startPos)

                    str = str & " (" & CStr(VB6.Format(CShort(txtCanale(9).Text), "000")) & ")"
                    N.Text = str
                End If

            Case 1 '*** Default ***
                ' Default restores the channel events for the format chosen in cmbFormato, then
                ' rebuilds the tree and fills it again.
                LclCanale.ImpostaEventi(CByte(Me.cmbFormato.SelectedIndex))
                Call InitTreeEvCanAD()

                Call ImpostaEvCanAD()

                ' Index is reused as the loop counter to reload the nine report codes into
                ' txtCR(0) to txtCR(8).
                For Index = 0 To 8
                    txtCR(Index).Text = CStr(LclCanale.CodiceRapporto(CByte(Index)))
                Next Index

                ' The event code box is reset to "0".
                txtCanale(9).Text = CStr(0)

        End Select

    End Sub

    Private Sub cmdAzzeraEv_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdAzzeraEv.Click

        Dim EvNum As Byte
        Dim i As Short
        Dim U As CUscita

        If CentraleCorrente Is Nothing Then
            Exit Sub
        End If

        ' The output that holds a keypad LED's events is found by key: NMAX_USCITE + 4 times the
        ' keypad number + NumeroLed, as two digits. For example, keypad 2 and LED 1 give
        ' NMAX_USCITE + 9.
        U = CType(CentraleCorrente.Uscite("U" & VB6.Format(NMAX_USCITE + LclTastiera.Numero * 4 + NumeroLed, "00")), CUscita)
        ' U(0) is the current event count. It is read once to set the loop bound, and each pass
        ' hands entry 0 to LetEventiUscita with False.
        If U(0) > 0 Then
            i = CShort(U(0) - 1)
            For EvNum = CByte(0) To CByte(i)
                Call U.LetEventiUscita(U.GetEventiUscita(0), False, 0)
            Next EvNum
        End If

        '******************************************************
        '* Nodi aggiornati                           *
        '******************************************************
        InitTreeEventiLed()
        ' The LED event tree is rebuilt and then filled from the output.
        ImpostaEventiLed()

    End Sub

    Private Sub cmdAzzeraEvCanale_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdAzzeraEvCanale.Click

        Dim i As Short

        ' Only DEFENDER lists are emptied, but the tree is rebuilt for every family.
        Select Case modCE64.fmainform.FamigliaCentrale
            Case PanelFamily.CE64

            Case PanelFamily.DEFENDER

                With LclCanale
                    ' The channel's event count LclCanale(0) is read once as the loop bound, and
                    ' each pass hands entry 0 to LetEventiCanale with False.
                    If LclCanale(0) > 0 Then

                        For i = CShort(0) To CShort(LclCanale(0) - 1)
                            Call .LetEventiCanale(.GetEventiCanale(0), False, 0)
                        Next i

                    End If
                End With

        End Select

        '******************************************************
        '* Nodi aggiornati                           *
        '******************************************************
        Call InitTreeEventiCanale()
        Call ImpostaEventiCanale()

    End Sub

    Private Sub cmdAzzeraEventi_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdAzzeraEventi.Click
        Dim i As Short

        With modCE64.fmainform
            Select Case .FamigliaCentrale
                Case PanelFamily.CE64

                ' For non-DEFENDER families nothing is cleared and the tree is left as it is.
                Case PanelFamily.DEFENDER
                    With LclUscita
                        ' The same clearing pattern as above, applied to the current output's
                        ' event list.
                        If LclUscita(0) > 0 Then
                            For i = CShort(0) To CShort(LclUscita(0) - 1)
                                Call .LetEventiUscita(.GetEventiUscita(0), False, 0)
                            Next i
                        End If
                    End With

                    '******************************************************
                    '* Nodi aggiornati                           *
                    '******************************************************
                    Call InitTreeEventiUscita()

            End Select
        End With

    End Sub

    Private Sub cmdCanaleEv_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCanaleEv.Click
        Dim j As Integer
        Dim EvNum As Short

        ' Unlike the button above, this one is not limited to DEFENDER: it clears the channel
        ' event list for every family.
        If LclCanale(0) <> 0 Then
            For EvNum = CShort(0) To CShort(LclCanale(0) - 1)
                Call LclCanale.LetEventiCanale(LclCanale.GetEventiCanale(0), False, 0)
            Next EvNum
        End If

        ' All 255 event code slots, 0 to 254, are also set to 0.
        For j = 0 To 254
            LclCanale.Evento(CByte(j)) = 0
        Next j

        ' The tree is rebuilt first and then filled from the emptied channel.
        Call InitTreeEventiCanale()
        Call ImpostaEventiCanale()

    End Sub

    Private Sub cmdCanaliConn_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCanaliConn.Click
        ' The button's position in the control array is passed on unchanged, so the helper decides
        ' what each index does.
        Dim Index As Short = cmdCanaliConn.GetIndex(DirectCast(eventSender, System.Windows.Forms.Button))

        Call AssociaCanaliConn(Index)

    End Sub

    Private Sub cmdLineeAssociate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdLineeAssociate.Click
        Dim Index As Short = cmdLineeAssociate.GetIndex(DirectCast(eventSender, System.Windows.Forms.Button))

        ' Se il nodo è nella giusta partizione
        If Not NodoCorrente Is Nothing Then
            ' Index 0 associates the line with the partition and index 1 removes it. Other indices
            ' do nothing, and nothing runs at all without a current node.
            Select Case Index
                Case 0 'Associa

                    Call AssociaLineaPartizione(True)
                Case 1 'Disassocia

                    Call AssociaLineaPartizione(False)
            End Select

        End If

    End Sub

    Private Sub cmdUtentePartizioni_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdUtentePartizioni.Click
        Dim Index As Short = cmdUtentePartizioni.GetIndex(DirectCast(eventSender, System.Windows.Forms.Button))

        Call AssociaUtentePartizioni(Index)

    End Sub

    Private Sub cmdUtenteUscita_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdUtenteUscita.Click
        Dim Index As Short = cmdUtenteUscita.GetIndex(DirectCast(eventSender, System.Windows.Forms.Button))

        Call AssociaUtenteUscite(Index)

    End Sub

    ''' <summary>
    ''' Despite its name, this handler runs on DoubleClick, so double-clicking list 0 does the same
    ''' as pressing button 0. The handler below does the same for index 1.
    ''' </summary>
    Private Sub _lstUtenteUscita_0_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _lstUtenteUscita_0.DoubleClick
        AssociaUtenteUscite(0)
    End Sub

    Private Sub _lstUtenteUscita_1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _lstUtenteUscita_1.DoubleClick
        AssociaUtenteUscite(1)
    End Sub
End Class
