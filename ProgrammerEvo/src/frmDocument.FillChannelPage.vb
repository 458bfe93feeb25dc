Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic.Compatibility
Partial Friend Class frmDocument
	Inherits System.Windows.Forms.Form

    '********************************************
    '* routine richiamate per la gestione dei
    '* canali di allarme
    '********************************************
	Private Sub RiempiCampiCanale()
        Dim I As Short
        Dim myMpe As CModuloEsterno

        ' Cleared so that a missing central or a non-combinator module leaves the page unfilled.
        LclCanale = Nothing

        If CentraleCorrente IsNot Nothing Then
            ' The module index is the last character of the node name, so only indices 0 to 9 can
            ' be addressed. A non-digit there makes CInt throw.
            myMpe = CentraleCorrente.GetMPE(CInt(VB6.Format(Microsoft.VisualBasic.Right(NodoCorrente.Name, 1))))
            'visualizza le info sul canale
            'disabilita gli oggetti non utilizzabili
            If myMpe IsNot Nothing Then
                If myMpe.IsCombinatore Then
                    ' The channel is looked up by module index, then by the first three characters
                    ' of the node name. It is set only when the module exists and is a combinator,
                    ' so myMpe is always set inside the block below.
                    LclCanale = CentraleCorrente(CInt(VB6.Format(Microsoft.VisualBasic.Right(NodoCorrente.Name, 1))))(Microsoft.VisualBasic.Left(NodoCorrente.Name, 3))
                End If
            End If
        End If

        If LclCanale IsNot Nothing Then
            'canale attivo (non libero) gestisce cm cmo nel caso della zona

            'inizializza gli oggetti grafici
            cmdAzzeraEvCanale.Text = GetLocaleString(IDLingua, "str" & 1868) '"Sgancia tutti gli eventi"
            ' Two-digit channel number, for example 3 becomes "03".
            lblcanale(0).Text = VB6.Format(LclCanale.Numero, "00")
            'quessto parametro è una stringa
            txtCanale(1).Text = LclCanale.Nome
            'provvisorio viene disabilitato il comp. Area
            cmbAreaCanale.Visible = False
            lblcanale(2).Visible = False
            'stabilisce le opzioni visualizzabili in base ad abilitazione del modulo e tipo canale per cent/combi
            If (myMpe.Tipo = 1) Or (myMpe.Tipo = 4) Then
                'combinatore 'stabilire se tipo voce o sms
                If optTipoCanale(2).Enabled = False Then
                    optTipoCanale(2).Enabled = True
                End If
            Else
                'centrale: disabilita tipochcanale
                If optTipoCanale(2).Enabled = True Then
                    optTipoCanale(2).Enabled = False
                End If
            End If
            'attiva l'opzione in base al tipo canale
            optTipoCanale(LclCanale.Tipo).Checked = True

            'spostato qua 2/5: mette escluso rispetto a 00
            If (LclCanale.Opzioni And &H10) = &H10 Then
                'escluso
                chkEscluso(17).CheckState = CheckState.Unchecked
            Else
                ' Bit &H10 set means excluded, so the box is checked only when the channel is
                ' active.
                chkEscluso(17).CheckState = CheckState.Checked
            End If
            'riempie le info del canale
            Select Case LclCanale.Tipo
                Case 0 'telefonico
                    'nasconde le cose incoerenti per canale telefonico
                    chkOptcanale.Visible = False
                    'riempie le informazioni
                    txtCanale(7).Text = CStr(LclCanale.IntervalloTest)
                    ' Bit 0 of Opzioni selects the interval unit, index 0 or 1.
                    cmbUMInt.SelectedIndex = CShort(LclCanale.Opzioni And &H1S)

                    Try 'per problemi di passaggio a data non corretta
                        ' Only the time part is used. An hour or minute out of range throws, and
                        ' the picker then falls back to midnight.
                        dtpOraTest.Value = New DateTime(2000, 1, 1, LclCanale.Oratest, LclCanale.MinutiTest, 0)
                    Catch ex As Exception
                        'passa alla data di default
                        dtpOraTest.Value = New DateTime(2000, 1, 1, 0, 0, 0)
                    End Try

                    txtCanale(11).Text = LclCanale.CodiceImpianto
                    If myMpe.Tipo = 4 Then 'combinatore disabilita  's compatibile telefonico
                        cmbFormato.Enabled = False
                        lblcanale(12).Enabled = False
                        ' This writes bit 1 back into the channel object itself, so the format
                        ' below always reads 1 for this module type.
                        LclCanale.Opzioni = CByte(LclCanale.Opzioni Or &H2)
                    Else
                        'in ogni caso abilita il formato unica parte voce (unica parte via modem)
                        cmbFormato.Enabled = True
                        lblcanale(12).Enabled = True
                    End If
                    ' Bit 1 gives format index 0 or 1. For example, Opzioni = &H06 gives 2 \ 2 =
                    ' 1.
                    cmbFormato.SelectedIndex = CShort(LclCanale.Opzioni And &H2S) \ 2

                    ' Bits 5 to 7 hold the attempt count and 0 is shown as 2. For example, Opzioni
                    ' = &H64 gives &H60 \ 32 = 3.
                    txtCanale(13).Text = CStr(IIf((LclCanale.Opzioni And &HE0S) \ 32 = 0, 2, (LclCanale.Opzioni And &HE0S) \ 32))
                    'in base alla lunghezza impostata cambiano le proprietà di formato e lunghezza del codice di rapporto
                    'e del codice contatto
                    For I = 0 To 8
                        ' The modem format allows a single character, other formats allow three.
                        If cmbFormato.SelectedIndex = 0 Then 'modem telefonico
                            'dev'essere un numero carattere
                            txtCanale(9).MaxLength = 1
                        Else
                            txtCanale(9).MaxLength = 3
                        End If
                        ' Fills the nine report codes, indices 0 to 8.
                        txtCR(I).Text = CStr(LclCanale.CodiceRapporto(CByte(I)))
                        txtCanale(9).Text = ""
                    Next

                    'riempie le associazioni ad eventi default/azzeramento canale
                    'ATTENZIONE:
                    'gestione multidefault : riempie gli eventi associati
                    InitTreeEvCanAD()
                    ImpostaEvCanAD()
                    ImpostaNumeriAssociati(LclCanale.Tipo)

                Case 1 'voce

                    chkNoRitAttCanale.Visible = False
                    'provv: gestione inserimento ev vocale
                    trvwEvCanale.Parent = trvwEventiCentraleVocalContainer
                    If lblcanale(6).Visible Then
                        lblcanale(6).Visible = False
                    End If
                    'spostata la gestione msg vocale
                    If Not fraCanaleMsgVocale.Visible Then
                        fraCanaleMsgVocale.Visible = True
                    End If
                    cmbMsgCanale.Parent = fraCanaleMsgVocale

                    InitComboCanaleVocabolario()

                    'ritardo attivazione espresso in minuti
                    'a partire da release 1.0.46.22
                    txtCanale(3).Text = CStr(LclCanale.RitardoAttivazione)

                    'inizializza e visualizza l'unità di misura
                    cmbUMRitAtt.Items.Clear()
                    cmbUMRitAtt.Items.Insert(0, GetLocaleString(IDLingua, "str" & 8103)) '"minuti"
                    cmbUMRitAtt.Items.Insert(1, GetLocaleString(IDLingua, "str" & 8104)) '"secondi"
                    cmbUMRitAtt.Items.Insert(2, GetLocaleString(IDLingua, "str" & 8105)) '"decimi di secondo"
                    ' The items are rebuilt first, so UMT_Attivazione must be 0 to 2 or setting
                    ' SelectedIndex throws.
                    cmbUMRitAtt.SelectedIndex = LclCanale.UMT_Attivazione

                    'gestione numero telefonico:canale vocale 0-9
                    Me.UpDnCanale(4).Value = CDec(IIf((LclCanale.Opzioni And &HFS) < 2, 4, LclCanale.Opzioni And &HFS))
                    Me.UpDnCanale(4).Minimum = 2

                    Me.UpDnCanale(4).Maximum = 9
                    'canale vocale : gestione num. tentativi
                    Me.UpDnCanale(5).Value = CDec(IIf((LclCanale.Opzioni And &HE0S) \ 32 = 0, 2, (LclCanale.Opzioni And &HE0S) \ 32))
                    Me.UpDnCanale(5).Maximum = 4
                    Me.UpDnCanale(5).Minimum = 1

                    'visualizza le opzioni
                    If (LclCanale.Opzioni And &H10S) = &H10S Then
                        'esclude ril
                        chkNoRitAttCanale.CheckState = CheckState.Checked
                    Else
                        'non è esclusa la ritardata
                        chkNoRitAttCanale.CheckState = CheckState.Unchecked
                    End If
                    ' VoiceMSG must be a valid index into the list filled by
                    ' InitComboCanaleVocabolario.
                    cmbMsgCanale.SelectedIndex = LclCanale.VoiceMSG

                    If trvwEvCanale.Enabled = False Then
                        trvwEvCanale.Enabled = True
                    End If
                    ' Initialise the tree first, then mark the events linked to this channel.
                    InitTreeEventiCanale()
                    ImpostaEventiCanale()

                    'riempie le associazioni ad eventi supervisione/batteria/fusibile/default/rientro
                    ImpostaNumeriAssociati(LclCanale.Tipo)
                Case 2 'SMS
                    '9/2/15 sostituisce optescluso con optpropaga
                    chkoptSMS.Visible = False
                    trvwEvCanale.Parent = trvwEventiCentraleSMSContainer
                    ' For SMS channels bit &H10 means propagate state updates, yet the same bit
                    ' was already shown inverted in chkEscluso(17) above.
                    If (LclCanale.Opzioni And &H10) = &H10 Then
                        'propaga gli aggiornamenti stato
                        chkoptSMS.CheckState = CheckState.Checked
                    Else
                        'stato aggiornato solo sulla centrale
                        chkoptSMS.CheckState = CheckState.Unchecked
                    End If

                    txtSMS.Text = LclCanale.SMS
                    'gestisce il conteggio automatico dei caratteri
                    txtSMSCONT.Text = VB6.Format(160 - Len(txtSMS.Text), "000") & "/160"

                    'riempie l'info sul ritardo e sulla ritardata
                    'è dummy, serve solo per la gestione degli eventi
                    'inizializza e visualizza l'unità di misura in base ai valori presenti
                    cmbcanaleSMS.Items.Clear()
                    cmbcanaleSMS.Items.Insert(0, GetLocaleString(IDLingua, "str" & 8103)) '"minuti"
                    cmbcanaleSMS.Items.Insert(1, GetLocaleString(IDLingua, "str" & 8104)) '"secondi"
                    cmbcanaleSMS.Items.Insert(2, GetLocaleString(IDLingua, "str" & 8105)) '"decimi di secondo"
                    ' UMT_Attivazione must be 0 to 2, matching the three units just inserted.
                    cmbcanaleSMS.SelectedIndex = LclCanale.UMT_Attivazione
                    txtCanaleSMS.Text = CStr(LclCanale.RitardoAttivazione)

                    'rinomina un pulsante duplicando l'altro
                    cmdCanaleEv.Text = GetLocaleString(IDLingua, "str" & 1868) ' "Sgancia tutti gli eventi"

                    'riempie le associazioni ad eventi supervisione/batteria/fusibile/default/rientro
                    ImpostaNumeriAssociati(LclCanale.Tipo)

                    InitTreeEventiCanale()
                    ImpostaEventiCanale()

                Case 3 'uscita

                    cmbCanaleUscita.Items.Clear()
                    'inizializza il dropdown con l'elenco delle uscite manuali
                    'inizio lista con spazio vuoto
                    cmbCanaleUscita.Items.Add(New VB6.ListBoxItem("", 0))

                    For Each myu As CUscita In CentraleCorrente.Uscite
                        'mette solo le uscite logiche definite e manuali
                        If myu.Definita And myu.Manuale Then
                            'è definita, aggiunge la lista e imposta l'indice su quella definita
                            Dim myindex As Integer = cmbCanaleUscita.Items.Add(New VB6.ListBoxItem("U" & VB6.Format(myu.Numero, "00") & " : " & myu.Nome, myu.Numero))
                            If LclCanale.NumeroUscita = myu.Numero Then
                                'imposta l'indice
                                cmbCanaleUscita.SelectedIndex = myindex
                            End If
                        End If
                    Next

                    '* modifica le associazioni eventi external
                    ImpostaNumeriAssociati(LclCanale.Tipo)

                    If myMpe.Tipo = 4 Then
                        '* centrale combinatore:canale telefonico no: ok
                        '* se non è combinatore il canale uscita è compatibile telefonico (vds mpe)
                        'nasconde la checkbox
                        chkCanaleTele(0).Visible = False
                        chkCanaleTele(0).Enabled = False
                        chkCanaleTele(1).Enabled = False

                        ' Forces bits 0 and 1 on and stores them in the channel, so both
                        ' checkboxes below always show checked.
                        LclCanale.Opzioni = CByte(LclCanale.Opzioni Or &H3)
                    Else
                        chkCanaleTele(0).Visible = True
                        chkCanaleTele(0).Enabled = True
                        If myMpe.Tipo = 1 Then
                            'abilita gestione esclusione tentativi
                            chkCanaleTele(1).Enabled = True
                        Else
                            'disabilita gestione esclusione tentativi
                            chkCanaleTele(1).Enabled = False
                            ' For module types other than 1 and 4, bit 1 is cleared in the
                            ' channel, not only hidden.
                            LclCanale.Opzioni = CByte(LclCanale.Opzioni And Not &H2S)
                        End If

                    End If

                    ' Bit 0 maps directly to Unchecked (0) or Checked (1).
                    chkCanaleTele(0).CheckState = CType(LclCanale.Opzioni And &H1S, CheckState)
                    ' Bit 1 divided by 2 gives exactly 0 or 1, which maps to Unchecked or Checked.
                    chkCanaleTele(1).CheckState = CType(CInt(CShort(LclCanale.Opzioni And &H2S) / 2), CheckState)

            End Select
        End If
    End Sub

End Class
