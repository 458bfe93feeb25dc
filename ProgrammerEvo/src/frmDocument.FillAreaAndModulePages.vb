' Fills the Area page and the output and input module pages of the document form from the current
' central's data model (CentraleCorrente), using the tree node selected in NodoCorrente. The area
' routine first finds the area from the node name. It then rearranges the page by converting twip
' positions to pixels, and finally copies area, central, time-programmer and keypad values into
' the controls. The module routines look up a module by the node name and lock their options when
' the module was already read or has the highest module number. They then show the module's output
' or line count as a radio selection. Some steps write back to the model: the area routine clears
' option bit 1, and the module routines force the output or line count of the highest-numbered
' module.
Option Strict Off
Option Explicit On

Imports CE64TDriver
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6

Partial Friend Class frmDocument
    Inherits System.Windows.Forms.Form

#Region "Dichiarazione variabili"
    ''' <summary>
    ''' Date pickers of the time programmer: index 0 shows DataOraCentrale with date and time, and
    ''' indexes 1 and 2 show DataOraLegale and DataOraSolare with the date only.
    ''' </summary>
    Public dtpProgOr() As DateTimePicker
#End Region

#Region "Controlli"
#End Region

#Region "Area"

    ''' <summary>
    ''' Finds the area for the selected node, lays out the merged central/area page, then loads
    ''' every control from LclArea, CentraleCorrente and its ProgrammatoreOrario; if no area is
    ''' found, nothing is changed.
    ''' </summary>
    Private Sub RiempiCampiArea()
        Dim I As Integer
        Dim LclTag As CTags
        Dim OpzionePrec As Byte
        Dim LclUtente As CUtente
        Dim VariabileDiSpostamento As Integer
        Dim s As String

        ' Nodes under a parent whose name starts with "LA" or "P" are keyed as "A" plus the node
        ' name's last two characters, e.g. a node ending in "05" reads area "A05"; any other node
        ' name is used as the key unchanged.
        If Strings.Left(NodoCorrente.Parent.Name, 2) = "LA" Then
            LclArea = CentraleCorrente.Aree("A" & Strings.Right(NodoCorrente.Name, 2))
        ElseIf Strings.Left(NodoCorrente.Parent.Name, 1) = "P" Then
            LclArea = CentraleCorrente.Aree("A" & Strings.Right(NodoCorrente.Name, 2))
        Else
            LclArea = CentraleCorrente.Aree(NodoCorrente.Name)
        End If
        If Not (LclArea Is Nothing) Then
            '*** Inizializzazione variabili per gestione "alle 8" **************************************
            txtArea(0).Text = LclArea.Numero
            txtArea(1).Text = LclArea.Nome
            txtArea(2).Text = LclArea.Descrizione

            '***Impostazione della lingua *************************************************************

            ' Spostamento opzioni relative alla modalita preuscita
            fraOptArea(2).Top = fraOptArea(1).Top
            ' Positions are given in twips and converted to pixels, so the layout scales with the
            ' screen's DPI.
            fraOptArea(2).Left = (VB6.TwipsToPixelsX(6000))
            fraOptArea(0).Left = (VB6.TwipsToPixelsX(7000))
            fraOptArea(0).Width = (VB6.TwipsToPixelsX(4000))
            ' The area group and the central group are shown together on TabPage26; TabPage25 is
            ' removed and the tabs are hidden, so the user sees one page.
            grpArea.Parent = TabPage26
            grpCen.Visible = False
            TabControlAreaCentrale.SelectedTab = TabPage26
            TabPage25.Parent = Nothing
            TabControlAreaCentrale.HideTabs = True
            fraOptArea(1).Height = (VB6.TwipsToPixelsY(3400))
            fraOptArea(2).Height = (fraOptArea(1).Height)

            chkOptArea(5).Top = (VB6.TwipsToPixelsY(2100))

            ' Spostamento labels sul form di sinistra
            grpCen.Parent = TabPage26
            grpArea.Visible = False
            grpCen.Visible = True
            TabPage25.Parent = Nothing

            For I = 0 To 2
                lblArea(I).Visible = False
                txtArea(I).Visible = False
            Next
            fraOptArea(1).Text = GetLocaleString(IDLingua, "str" & 1970)

            For I = 0 To 7
                chkArea(I).Visible = False
                chkArea(I).Enabled = False
                chkArea(I).CheckState = System.Windows.Forms.CheckState.Unchecked
            Next I
            chkRTC.Visible = True
            chkRTC.Enabled = False

            ' Bit 0 of SchedaRTC drives the read-only RTC box and also enables option 3, label 6,
            ' label 8 and UpDownArea(3); with the bit clear, all of these stay disabled.
            chkRTC.CheckState = (IIf((CentraleCorrente.SchedaRTC And &H1) = 0, System.Windows.Forms.CheckState.Unchecked, System.Windows.Forms.CheckState.Checked))

            chkOptArea(3).Enabled = IIf((CentraleCorrente.SchedaRTC And &H1) = 0, False, True)
            chkOptArea(5).Enabled = False
            lblArea(6).Enabled = IIf((CentraleCorrente.SchedaRTC And &H1) = 0, False, True)
            UpDownArea(3).Enabled = IIf((CentraleCorrente.SchedaRTC And &H1) = 0, False, True)

            lblArea(8).Enabled = IIf((CentraleCorrente.SchedaRTC And &H1) = 0, False, True)
            lblArea(14).Text = GetLocaleString(IDLingua, "str" & 1092)

            For I = 0 To 2
                chkoptcentrale(I).Visible = True
                ' Bits 0 to 2 of the central's Opzioni map to chkoptcentrale(0..2); e.g. Opzioni =
                ' 5 (binary 101) checks boxes 0 and 2 and leaves box 1 unchecked.
                chkoptcentrale(I).CheckState = (IIf((CentraleCorrente.Opzioni And 2 ^ I) = (2 ^ I), System.Windows.Forms.CheckState.Checked, System.Windows.Forms.CheckState.Unchecked))
            Next

            If Not ChkOptAreaTast.CheckState Then
                ChkOptAreaTast.Visible = True
            End If

            ' Bit 13 (value 8192) of the area options is shown on its own checkbox, separate from
            ' the chkOptArea loop further down.
            ChkOptAreaTast.CheckState = (IIf((LclArea.Opzioni And 8192) = 8192, System.Windows.Forms.CheckState.Checked, System.Windows.Forms.CheckState.Unchecked))

            cmbArea.Visible = False

            If Not lblArea(17).Visible Then
                lblArea(17).Visible = True
            End If

            ' These maximums are set before UpDownArea(1) to (3) receive the area values further
            ' down, so those values must fit within them.
            UpDownArea(1).Maximum = 253
            UpDownArea(2).Maximum = 253
            UpDownArea(3).Maximum = 180
            UpDownArea(0).Visible = False
            lblArea(3).Visible = False

            '*** Sistemazione finestra ******************************************************************


            VariabileDiSpostamento = VB6.TwipsToPixelsY(100)


            ' Top strip across the whole group; below it, the left column starts at its left edge
            ' and the right column starts at 5100 twips, 5000 twips wide.
            fraOptArea(5).Height = VB6.TwipsToPixelsY(550)
            fraOptArea(5).Top = (VB6.TwipsToPixelsY(100))
            fraOptArea(5).Left = (VB6.TwipsToPixelsY(50))
            fraOptArea(5).Width = (VB6.TwipsToPixelsX(10100))

            fraOptArea(1).Top = (fraOptArea(5).Top + fraOptArea(5).Height)
            fraOptArea(1).Width = (VB6.TwipsToPixelsX(5000))
            fraOptArea(1).Left = (fraOptArea(5).Left)
            fraOptArea(1).Height = (VB6.TwipsToPixelsY(5100))

            ' The right column stacks label, date picker, fraProgOr, fraOptArea(2) and fraSF in
            ' that order; each Top is the previous control's Top plus its Height, so resizing one
            ' shifts everything under it.
            lblProgOr(0).Top = (fraOptArea(5).Top + fraOptArea(5).Height + VariabileDiSpostamento)
            lblProgOr(0).Left = (VB6.TwipsToPixelsX(5100))


            dtpProgOr(0).Top = (lblProgOr(0).Top + lblProgOr(0).Height)
            dtpProgOr(0).Left = (VB6.TwipsToPixelsX(5100))
            dtpProgOr(0).Width = (VB6.TwipsToPixelsX(5000))

            fraProgOr.Top = (dtpProgOr(0).Top + dtpProgOr(0).Height)
            fraProgOr.Left = (VB6.TwipsToPixelsX(5100))
            fraProgOr.Width = (VB6.TwipsToPixelsX(5000))

            fraOptArea(4).Top = (fraOptArea(1).Top + fraOptArea(1).Height)
            fraOptArea(4).Top = (fraOptArea(1).Top + fraOptArea(1).Height)
            fraOptArea(4).Width = (VB6.TwipsToPixelsX(5000))
            fraOptArea(4).Left = (fraOptArea(5).Left)

            fraOptArea(2).Top = (fraProgOr.Top + fraProgOr.Height)
            fraOptArea(2).Left = (VB6.TwipsToPixelsX(5100))
            fraOptArea(2).Width = (VB6.TwipsToPixelsX(5000))
            fraOptArea(2).Height = (VB6.TwipsToPixelsY(1450))

            fraSF.Left = (VB6.TwipsToPixelsX(5100))
            fraSF.Width = (VB6.TwipsToPixelsX(5000))

            fraSF.Top = (fraOptArea(2).Top + fraOptArea(2).Height)


            ' Moving these controls into grpCen makes their Top and Left relative to grpCen,
            ' matching the offsets just computed.
            grpCen.Controls.Add(lblProgOr(0))
            grpCen.Controls.Add(dtpProgOr(0))
            grpCen.Controls.Add(fraProgOr)

            ' Group height is the top strip plus the taller of the two columns plus a 200-twip
            ' margin; the right column also counts the 100-twip gap above its label.
            grpCen.Height = (fraOptArea(5).Height + Math.Max(fraOptArea(1).Height + fraOptArea(4).Height, VariabileDiSpostamento + lblProgOr(0).Height + dtpProgOr(0).Height + fraProgOr.Height + fraOptArea(2).Height + fraSF.Height) + VB6.TwipsToPixelsY(200))
            grpCen.Width = (fraOptArea(5).Width + VB6.TwipsToPixelsY(100))


            ' From here, rows of labels and up-down controls are 350 twips apart.
            VariabileDiSpostamento = VB6.TwipsToPixelsY(350)

            ' fraCodiceImp gets the same Top as fraSF, directly under fraOptArea(2).
            fraCodiceImp.Top = (fraOptArea(2).Top + fraOptArea(2).Height)
            fraCodiceImp.Width = (VB6.TwipsToPixelsX(5000))
            fraCodiceImp.Left = (VB6.TwipsToPixelsX(5100))

            lblArea(4).Top = (lblArea(3).Top)
            lblArea(5).Top = (lblArea(4).Top + VariabileDiSpostamento)
            lblArea(6).Top = (lblArea(5).Top + VariabileDiSpostamento)
            lblArea(17).Top = (lblArea(3).Top)
            lblArea(7).Top = (lblArea(17).Top + VariabileDiSpostamento)
            lblArea(8).Top = (lblArea(7).Top + VariabileDiSpostamento)

            UpDownArea(1).Top = (UpDownArea(0).Top)
            UpDownArea(2).Top = (UpDownArea(1).Top + VariabileDiSpostamento)
            UpDownArea(3).Top = (UpDownArea(2).Top + VariabileDiSpostamento)

            ' The line time and output-end rows start near 4350 twips, and their up-down controls
            ' start 50 twips higher, near 4300, so each control lines up with its label.
            lblTempoAnd(0).Top = (VB6.TwipsToPixelsY(4350))
            lblTempoAnd(1).Top = (lblTempoAnd(0).Top)
            lblFineTempoUscita(0).Top = (lblTempoAnd(0).Top + VariabileDiSpostamento)
            lblFineTempoUscita(1).Top = (lblTempoAnd(0).Top + VariabileDiSpostamento)

            UpDownTempoAnd.Top = (VB6.TwipsToPixelsY(4300))
            UpDownFineTempoUscita.Top = (UpDownTempoAnd.Top + VariabileDiSpostamento)


            ' The option checkboxes form a single chain with 270-twip steps, each placed under the
            ' previous one; adding a box means putting it into the chain so the boxes after it
            ' move down.
            VariabileDiSpostamento = VB6.TwipsToPixelsY(270)
            'Primo blocco: ok
            chkOptArea(0).Top = (VB6.TwipsToPixelsY(1250))
            chkOptArea(1).Top = (chkOptArea(0).Top + VariabileDiSpostamento)
            ChkOptAreaTast.Top = (chkOptArea(1).Top + VariabileDiSpostamento)
            chkOptArea(2).Top = (ChkOptAreaTast.Top + VariabileDiSpostamento)
            chkOptArea(3).Top = (chkOptArea(2).Top + VariabileDiSpostamento)
            chkOptArea(4).Top = (chkOptArea(3).Top + VariabileDiSpostamento)
            chkRTC.Top = (chkOptArea(4).Top + VariabileDiSpostamento)
            chkOptArea(5).Top = (chkRTC.Top + VariabileDiSpostamento)

            chkoptcentrale(0).Top = (chkOptArea(5).Top + VariabileDiSpostamento)
            chkoptcentrale(1).Top = (chkoptcentrale(0).Top + VariabileDiSpostamento)
            chkoptcentrale(2).Top = (chkoptcentrale(1).Top + VariabileDiSpostamento)


            '********* Caption ChkArea: Modalita Tradizionale / Personalizzata ************************
            chkOptArea(4).Text = GetLocaleString(IDLingua, "str" & 5078)

            ' Option 1 is re-enabled on each fill, so it is disabled only when the loop below
            ' finds a matching key for this area.
            If Not chkOptArea(1).Enabled Then
                chkOptArea(1).Enabled = True
            End If

            ' Each key's user index is turned into a user key as "XU" plus the two-digit index +
            ' 1, e.g. Utente 4 gives "XU05". If that user belongs to this area and the index is
            ' below NMAX_UTENTI, option 1 is locked and bit 1 (value 2) is cleared in the area's
            ' own Opzioni. The loop runs before the checkbox loop, so the box then shows
            ' unchecked.
            For Each LclTag In CentraleCorrente.ChiaviInseritori
                If CentraleCorrente.Utenti.Contains("XU" & VB6.Format(LclTag.Utente + 1, "00")) Then
                    LclUtente = CentraleCorrente.Utenti("XU" & VB6.Format(LclTag.Utente + 1, "00"))
                    If LclUtente.Area = LclArea.Numero Then
                        If LclTag.Utente < Costanti.NMAX_UTENTI Then
                            chkOptArea(1).Enabled = False
                            LclArea.Opzioni = LclArea.Opzioni And Not (2 ^ 1)
                        End If
                    End If
                End If
            Next

            '*** Programmatore orario **********************************************************************************

            'Impostazione formato del DataTimePicker (standard per tutte le lingue)
            dtpProgOr(0).CustomFormat = ("dddd dd MMMM yyyy HH:mm")
            ' Fixed custom formats keep the same date layout whatever language is selected.
            dtpProgOr(1).CustomFormat = ("dddd dd MMMM yyyy")
            dtpProgOr(2).CustomFormat = ("dddd dd MMMM yyyy")

            '***************** Tempo di and di linea ***********************************************************************

            If Not lblTempoAnd(0).Visible Then
                lblTempoAnd(0).Visible = True
            End If

            If Not lblTempoAnd(1).Visible Then
                lblTempoAnd(1).Visible = True
            End If

            If Not UpDownTempoAnd.Visible Then
                UpDownTempoAnd.Visible = True
            End If
            UpDownTempoAnd.Value = LclArea.TempoAndLinea

            '***************** Fine tempo uscita allarme *******************************************************************

            If Not lblFineTempoUscita(0).Visible Then
                lblFineTempoUscita(0).Visible = True
            End If

            If Not lblFineTempoUscita(1).Visible Then
                lblFineTempoUscita(1).Visible = True
            End If

            If Not UpDownFineTempoUscita.Visible Then
                UpDownFineTempoUscita.Visible = True
            End If
            UpDownFineTempoUscita.Value = LclArea.FineTempoUscita

            '***************** Tempi Sirena Flash **************************************************************************

            If Not fraSF.Visible Then
                fraSF.Visible = True
            End If

            UpDownTSF(0).Value = LclArea.TempoISF
            UpDownTSF(1).Value = LclArea.TempoRSF

            ' Bits 0 to 9 of the central's Suoni are copied one by one to chkAreaSuoni(0..9).
            For I = 0 To 9
                chkAreaSuoni(I).CheckState = (IIf((CentraleCorrente.Suoni And 2 ^ I) = (2 ^ I), System.Windows.Forms.CheckState.Checked, System.Windows.Forms.CheckState.Unchecked))
            Next

            If lblArea(3).Visible Then
                lblArea(3).Visible = False
            End If

            If UpDownArea(0).Visible Then
                UpDownArea(0).Visible = False
            End If

            ' LclProgOr is a form-level field; when the central has no time programmer, the date
            ' pickers and dialler boxes keep whatever values they had before.
            LclProgOr = CentraleCorrente.ProgrammatoreOrario
            If Not LclProgOr Is Nothing Then
                dtpProgOr(0).Value = (LclProgOr.DataOraCentrale)
                dtpProgOr(1).Value = (LclProgOr.DataOraLegale)
                dtpProgOr(2).Value = (LclProgOr.DataOraSolare)

                mvwProgOr.SetDate(Now.Date)

                OpzionePrec = CentraleCorrente.ProgrammatoreOrario.Opzioni

                ' Only bit 0 of the programmer options is read here; with Option Strict Off, any
                ' nonzero result of the And counts as True.
                If OpzionePrec And 2 ^ 0 Then
                    chkOptDialler(0).CheckState = System.Windows.Forms.CheckState.Checked
                Else
                    chkOptDialler(0).CheckState = System.Windows.Forms.CheckState.Unchecked
                End If

                'Visualizzazione check sincronizzazione ora
                chkOptDialler(1).Visible = False

                chkOptDialler(13).Visible = True
                ' The checkbox shows the stored SincronizzaOra.
                chkOptDialler(13).CheckState = IIf(LclProgOr.SincronizzaOra, 1, 0)
            End If

            '*** Codice impianto ****************************************************************************

            txtCodiceImp.Text = LclArea.IndCentrale

            ' The confirmation code and the system code come straight from the area object as they
            ' are stored.
            txtArea(7).Text = LclArea.CodiceConferma

            ' UpDownArea(0) receives a value even though it was hidden earlier in this routine.
            UpDownArea(0).Value = LclArea.MaxAllarmiLinea
            UpDownArea(1).Value = LclArea.RitMancRete
            UpDownArea(2).Value = LclArea.TempoAttivazione
            UpDownArea(3).Value = LclArea.MassimoStraordinario

            ' Parametro Keypad
            UpDownArea(4).Value = LclArea.KeyNumTentativi
            ' This maximum is set after the value is assigned, so the assignment is checked
            ' against the maximum that was in place before.
            UpDownArea(4).Maximum = 10

            chkOptArea(11).Visible = False

            UpDownArea(5).Maximum = 253

            lblArea(11).Text = GetLocaleString(IDLingua, "str" & 5275)
            UpDownArea(5).Value = LclArea.KeyLockTime
            UpDownArea(6).Value = LclArea.RemNumTentativi
            UpDownArea(7).Value = LclArea.RemLockTime

            ' The unit index is stored as the combo's SelectedIndex even though the combo was
            ' hidden earlier.
            cmbArea.SelectedIndex = LclArea.UMRitMancRete

            ' Bits 0 to 13 of the area options map to chkOptArea(0..13), and bit 13 also drives
            ' ChkOptAreaTast above.
            For I = 0 To 13
                If (LclArea.Opzioni And 2 ^ I) = 2 ^ I Then
                    chkOptArea(I).CheckState = System.Windows.Forms.CheckState.Checked
                Else
                    chkOptArea(I).CheckState = System.Windows.Forms.CheckState.Unchecked
                End If
            Next I

            ' Overrides whatever bit 11 held; box 11 was hidden earlier in this routine.
            chkOptArea(11).CheckState = System.Windows.Forms.CheckState.Checked
            ' Both follow-up routines are called only after every checkbox has been set from the
            ' area data.
            ImpostaOpzioniArea()
            DisabilitaOpzioniAC()

        End If
    End Sub

#End Region
#Region "Modulo OUT"

    ''' <summary>
    ''' Sets the two output-count radio buttons (4 or 8 outputs) for a module. The buttons are
    ''' locked when the module was already read or is the module numbered NMAX_MODULI_OUTPUT. For
    ''' that module, NUscite is overwritten with N_USCITE_ONBOARD, and the change reaches the
    ''' caller's object.
    ''' </summary>
    Private Sub AggiornaCheckBoxUscite(ByRef LclModulo As CModuloInOut)

        If LclModulo.HasBeenRead Or LclModulo.Numero = Costanti.NMAX_MODULI_OUTPUT Then
            optNUscite(1).Enabled = False
            optNUscite(0).Enabled = False
            If LclModulo.Numero = Costanti.NMAX_MODULI_OUTPUT Then
                LclModulo.NUscite = Costanti.N_USCITE_ONBOARD
            End If
        Else
            optNUscite(1).Enabled = True
            optNUscite(0).Enabled = True
        End If
        ' 8 outputs selects button 1 and 4 outputs selects button 0; any other count clears both,
        ' so neither button is selected.
        If LclModulo.NUscite = 8 Then
            optNUscite(1).Checked = True
            optNUscite(0).Checked = False
        ElseIf LclModulo.NUscite = 4 Then
            optNUscite(1).Checked = False
            optNUscite(0).Checked = True
        Else
            optNUscite(1).Checked = False
            optNUscite(0).Checked = False
        End If
    End Sub

    ''' <summary>
    ''' Loads the output-module page for the selected node. CIndice selects which cmdAggiorna,
    ''' cmdModifica and DipSwitch entry belong to this page.
    ''' </summary>
    Private Sub RiempiCampiModuloOUT(ByVal CIndice As Integer)

        LclModulo = CentraleCorrente.ModuliOutput(NodoCorrente.Name)
        If Not LclModulo Is Nothing Then
            lblModuloOUT(0).Text = VB6.Format(LclModulo.Numero, "00")
            txtModuloOUT.Text = LclModulo.Nome

            _cmdAssociaModuloOUT_0.Text = GetLocaleString(IDLingua, "str" & 1260)
            _cmdAssociaModuloOUT_1.Text = GetLocaleString(IDLingua, "str" & 1261)

            ' Called before the lock-out branch, so the output count is already corrected for the
            ' highest-numbered module when the grid is filled.
            AggiornaCheckBoxUscite(LclModulo)

            ' The module numbered NMAX_MODULI_OUTPUT cannot be renamed, excluded or re-associated,
            ' so all editing controls are turned off and the exclusion box is hidden and
            ' unchecked.
            If LclModulo.Numero = Costanti.NMAX_MODULI_OUTPUT Then
                txtModuloOUT.Enabled = False
                chkEscluso(8).CheckState = System.Windows.Forms.CheckState.Unchecked
                chkEscluso(8).Enabled = False
                chkEscluso(8).Visible = False

                grdModuloOUT.Enabled = False
                lstUsciteAssociabili.Enabled = False

                _cmdAssociaModuloOUT_0.Enabled = False
                _cmdAssociaModuloOUT_1.Enabled = False
                _cmdAssociaModuloOUT_2.Enabled = False

                addOut.Enabled = False
                cmdAggiorna(CIndice).Enabled = False
                cmdModifica(CIndice).Enabled = False
            Else
                txtModuloOUT.Enabled = True
                chkEscluso(8).CheckState = (IIf(LclModulo.Escluso, System.Windows.Forms.CheckState.Checked, System.Windows.Forms.CheckState.Unchecked))
                chkEscluso(8).Enabled = True
                chkEscluso(8).Visible = True

                grdModuloOUT.Enabled = True
                lstUsciteAssociabili.Enabled = True

                _cmdAssociaModuloOUT_0.Enabled = True
                _cmdAssociaModuloOUT_1.Enabled = True
                _cmdAssociaModuloOUT_2.Enabled = True
                addOut.Enabled = True
                ' Reading and writing are allowed only while the central is connected.
                cmdAggiorna(CIndice).Enabled = (CentraleCorrente.Connessa)
                cmdModifica(CIndice).Enabled = (CentraleCorrente.Connessa)
            End If
            RiempigrdModulo(grdModuloOUT, CentraleCorrente.Uscite, NodoCorrente)

            ' The DIP-switch display follows the module number, e.g. module 3 shows address 3.
            DipSwitch(CIndice).Indirizzo = LclModulo.Numero
        End If
    End Sub

#End Region

#Region "Modulo IN"

    ''' <summary>
    ''' Sets the line-count radio buttons for an input module (0 = 2 lines, 1 = 4, 2 = 8). Although
    ''' the parameter is ByVal, it is a reference to the module object, so the line count forced on
    ''' the highest-numbered module still changes the caller's object.
    ''' </summary>
    Private Sub AggiornaCheckBoxLinee(ByVal LclModulo As CModuloInOut)

        Dim LclTastiera As CTastiera

        ' The line count is corrected first, so the Select below shows N_LINEE_ONBOARD for the
        ' module numbered NMAX_MODULI_INPUT.
        If LclModulo.Numero = Costanti.NMAX_MODULI_INPUT Then LclModulo.NLinee = Costanti.N_LINEE_ONBOARD
        If LclModulo.HasBeenRead Or LclModulo.Numero = Costanti.NMAX_MODULI_INPUT Then
            optNlinee(1).Enabled = False
            optNlinee(2).Enabled = False
        Else
            optNlinee(1).Enabled = True
            optNlinee(2).Enabled = True
        End If

        ' The 2-line option depends on a keypad with the same number, looked up as "T" plus the
        ' two-digit module number; e.g. module 3 reads "T03". Modules numbered NMAX_TASTIERE or
        ' higher never get this option.
        If LclModulo.Numero < Costanti.NMAX_TASTIERE Then
            LclTastiera = Nothing
            LclTastiera = CentraleCorrente.Tastiere("T" & VB6.Format(LclModulo.Numero, "00"))
            If Pelromex.Utils.Has_Keyboard_Onboard(fmainform.Modello) And LclTastiera.Numero = 0 Then LclTastiera = Nothing

            ' The 2-line option is enabled only when a keypad was found, the module was not read
            ' yet, and the keypad's Presente flag is set.
            If Not LclTastiera Is Nothing And Not LclModulo.HasBeenRead Then
                optNlinee(0).Enabled = LclTastiera.Presente
            Else
                optNlinee(0).Enabled = False
            End If
        Else
            optNlinee(0).Enabled = False
        End If

        ' Any count other than 2, 4 or 8 clears all three buttons, so no option is shown as
        ' selected.
        Select Case LclModulo.NLinee
            Case 2
                optNlinee(0).Checked = True
                optNlinee(1).Checked = False
                optNlinee(2).Checked = False
            Case 4
                optNlinee(0).Checked = False
                optNlinee(1).Checked = True
                optNlinee(2).Checked = False
            Case 8
                optNlinee(0).Checked = False
                optNlinee(1).Checked = False
                optNlinee(2).Checked = True
            Case Else
                optNlinee(0).Checked = False
                optNlinee(1).Checked = False
                optNlinee(2).Checked = False
        End Select

    End Sub

#End Region

End Class
