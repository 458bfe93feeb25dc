#Region "Imports"

Imports System.Math
Imports Microsoft.VisualBasic.Compatibility.VB6
Imports Presentation
Imports Pelromex.Utils
Imports Pelromex.CE64Repository

#End Region

Partial Friend Class frmMonitor
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Repaints the monitor from the panel's key, fault, overload and area status. Every property
    ''' is written only when its value differs from the wanted one, so repeated refreshes leave
    ''' unchanged controls alone.
    ''' </summary>
    Public Sub AggiornaStatiGenerali()
        Dim ii As Short
        Dim Bit As Byte
        Dim Stato As String
        Dim aCt As Short
        Dim Area As CArea

        'AGGIORNO LO STATO DELLE PAGINE
        If PaginaAttiva <> OldPaginaAttiva Then
            'AZZERO TUTTI I PALLINI CHE SERVONO PER SELEZIONARE LA PAGINA
            For ii = 0 To NMAX_AREE_PROTOCOLLO - 1
                ' All protocol area indicators are hidden once per page change. OldPaginaAttiva is
                ' updated straight after, so this runs only when PaginaAttiva moves.
                shpStatoA(ii).Visible = False
            Next ii
            OldPaginaAttiva = PaginaAttiva
        End If

        '===================================================================================================================
        'PER TUTTE LE TIPOLOGIE DI CENTRALE
        '===================================================================================================================
        'VISUALIZZA/AGGIORNA LO STATO DEI LED DELLE CHIAVI
        Dim StatoChiavi As Short = fmainform.MonitorCentraleAllarmeChiavi()

        'SE IL NUMERO DI AREE SU CUI FUNZIONANO GLI INGRESSI VELOCI E' MINORE
        '(CE20, CE23: 26 invece che 32) DI QUELLO DI PROTOCOLLO,
        'AGGIORNA LE ASTE DI CHIAVE SOLO PER LE AREE ESISTENTI
        If NMAX_AREE <> NMAX_AREE_PROTOCOLLO Then
            ' This hides key indicators from index NMAX_AREE through NMAX_AREE_PROTOCOLLO - 1.
            ' With 26 and 32 that is indices 26 to 31.
            For aCt = NMAX_AREE To NMAX_AREE_PROTOCOLLO - 1
                shpAllChiave(aCt).Visible = False
                lblAllChiavi(aCt).Visible = False
            Next aCt
        End If

        ' Only bits 0 to 7 of the key status are read, so only key indicators 0 to 7 get a colour.
        For ii = 0 To 7
            If ii = 7 Then
                Bit = 128
            Else
                ' This is the mask for bit ii, e.g. ii = 3 gives 8.
                Bit = CByte(Pow(2, ii))
            End If
            ' A set bit paints the LED red (OLE &HFF, stored as BGR). A clear bit restores the
            ' control colour.
            If StatoChiavi And Bit Then
                'SE IL LED E' VISIBILE, E' LO STATO GIUSTO?
                If ColorTranslator.ToOle(shpAllChiave(ii).FillColor) <> &HFF& Then shpAllChiave(ii).FillColor = ColorTranslator.FromOle(&HFF&)
            Else
                'SE IL LED E' VISIBILE, E' LO STATO GIUSTO?
                If shpAllChiave(ii).FillColor.Equals(SystemColors.Control) = False Then shpAllChiave(ii).FillColor = SystemColors.Control
            End If
        Next ii

        'VISUALIZZA/AGGIORNA LO STATO DEI GUASTI
        Select Case fmainform.FamigliaCentrale
            ' On DEFENDER, fault indicators 2 and 3 are hidden. Indicators 4 and 5 are shown at
            ' fixed twip positions, and 6 and 7 are only repositioned. Other families keep their
            ' layout.
            Case PanelFamily.DEFENDER
                'GUASTI PER ALIM, BATT, 12V, LINEA, ALL REMOTI
                For ii = 2 To 7
                    'STA A ZERO I LED DEI GUASTI 2, 3 CHE ORA NON SERVONO
                    If ii < 4 Then
                        If shpGuasti(ii).Visible Then
                            shpGuasti(ii).Visible = False
                            lblGuasti(ii).Visible = False
                        End If
                        'IMPOSTA IL GUASTO TERMINALI
                    ElseIf ii = 4 Then
                        If Not shpGuasti(ii).Visible Then
                            shpGuasti(ii).Visible = True
                            lblGuasti(ii).Visible = True
                        End If
                        ' Positions are compared in twips and converted back to pixels only when
                        ' they differ.
                        If PixelsToTwipsY(shpGuasti(ii).Top) <> 100 Then shpGuasti(ii).Top = CInt(TwipsToPixelsY(100))
                        If PixelsToTwipsY(lblGuasti(ii).Top) <> 300 Then lblGuasti(ii).Top = CInt(TwipsToPixelsY(300))
                        'IMPOSTA IL GUASTO SCHEDE
                    ElseIf ii = 5 Then
                        If Not shpGuasti(ii).Visible Then
                            shpGuasti(ii).Visible = True
                            lblGuasti(ii).Visible = True
                        End If
                        If PixelsToTwipsY(shpGuasti(ii).Top) <> 400 Then shpGuasti(ii).Top = CInt(TwipsToPixelsY(400))
                        If PixelsToTwipsY(lblGuasti(ii).Top) <> 600 Then lblGuasti(ii).Top = CInt(TwipsToPixelsY(600))
                        'IMPOSTA IL GUASTO EXPANSION
                    ElseIf ii = 6 Then
                        If shpGuasti(ii).Visible Then
                            shpGuasti(ii).Visible = True
                            lblGuasti(ii).Visible = True
                        End If
                        If PixelsToTwipsY(lblGuasti(ii).Top) <> 900 Then lblGuasti(ii).Top = CInt(TwipsToPixelsY(900))
                        If PixelsToTwipsY(shpGuasti(ii).Top) <> 700 Then shpGuasti(ii).Top = CInt(TwipsToPixelsY(700))
                        'IMPOSTA IL GUASTO 16 USCITE
                    ElseIf ii = 7 Then
                        If shpGuasti(ii).Visible Then
                            shpGuasti(ii).Visible = True
                            lblGuasti(ii).Visible = True
                        End If
                        If PixelsToTwipsY(shpGuasti(ii).Top) <> 1000 Then shpGuasti(ii).Top = CInt(TwipsToPixelsY(1000))
                        If PixelsToTwipsY(lblGuasti(ii).Top) <> 1200 Then lblGuasti(ii).Top = CInt(TwipsToPixelsY(1200))
                    End If
                Next ii
        End Select
        ' StatoChiavi is reused for the fault byte. Bits 0 and 1 are never read, because the loop
        ' starts at 2.
        StatoChiavi = fmainform.MonitorCentraleGuasti()
        For ii = 2 To 7
            If ii = 7 Then
                Bit = 128
            Else
                Bit = CByte(Pow(2, ii))
            End If
            If StatoChiavi And Bit Then
                Select Case ii
                    ' Faults 2, 4, 5 and 6 light red.
                    Case 2, 4, 5, 6
                        If ColorTranslator.ToOle(shpGuasti(ii).FillColor) <> &HFF& Then shpGuasti(ii).FillColor = ColorTranslator.FromOle(&HFF&)
                    ' Faults 3 and 7 light green (OLE &HFF00).
                    Case 3, 7
                        If ColorTranslator.ToOle(shpGuasti(ii).FillColor) <> &HFF00& Then shpGuasti(ii).FillColor = ColorTranslator.FromOle(&HFF00&)
                    Case Else
                        If shpGuasti(ii).FillColor.Equals(SystemColors.Control) = False Then shpGuasti(ii).FillColor = SystemColors.Control
                End Select
            Else
                If shpGuasti(ii).FillColor.Equals(SystemColors.Control) = False Then shpGuasti(ii).FillColor = SystemColors.Control
            End If
        Next ii

        'VISUALIZZA/AGGIORNA LO STATO DEI SOVRACCARICHI
        Select Case fmainform.FamigliaCentrale
            ' On DEFENDER only overload indicators 0 to 2 are shown; 3 to 7 are hidden.
            Case PanelFamily.DEFENDER
                'SOVRACCARICHI PER AUX1, AUX2, SIRENA ED USCITE
                For ii = 0 To 7
                    If ii < 2 Then
                        If shpOverloads(ii).Visible = False Then
                            shpOverloads(ii).Visible = True
                            lblOverloads(ii).Visible = True
                        End If
                    ElseIf ii = 2 Then
                        If shpOverloads(ii).Visible = False Then
                            shpOverloads(ii).Visible = True
                            lblOverloads(ii).Visible = True
                        End If
                        ' Label 2 is reloaded from the locale strings on every refresh.
                        lblOverloads(ii).Text = GetLocaleString(IDLingua, "str" & 1458)
                    Else
                        If shpOverloads(ii).Visible Then
                            shpOverloads(ii).Visible = False
                            lblOverloads(ii).Visible = False
                        End If
                    End If
                Next ii
        End Select
        ' All eight overload bits are applied, including those of hidden indicators.
        StatoChiavi = fmainform.MonitorCentraleSovraccarico()
        For ii = 0 To 7
            If ii = 7 Then
                Bit = 128
            Else
                Bit = CByte(Pow(2, ii))
            End If
            If StatoChiavi And Bit Then
                If ColorTranslator.ToOle(shpOverloads(ii).FillColor) <> &HFF& Then shpOverloads(ii).FillColor = ColorTranslator.FromOle(&HFF&)
            Else
                If shpOverloads(ii).FillColor.Equals(SystemColors.Control) = False Then shpOverloads(ii).FillColor = SystemColors.Control
            End If
        Next ii

        'VISUALIZZA/AGGIORNA ALTRI STATI (AREE INSERITE, AREE IN ALLARME, AREE ESCLUSE)
        Stato = fmainform.MonitorCentraleStatoAree()

        If Stato.Length > 0 Then
            For aCt = 0 To 7
                ' The first character of the session user code selects the panel type; "9" means
                ' Sfera 07. CByte raises an error if that character is not a digit.
                Dim xTipoCentrale As Byte = CByte(Strings.Left(fmainform.CodiceUtenteSessione, 1))
                'ABBIAMO UNA SFERA 07
                If xTipoCentrale = 9 Then
                    ' Area keys are "A01" to "A08"; aCt = 0 gives "A01". An area is enabled only
                    ' if it exists, is defined and has Dipendenza = 0.
                    Area = If(CentraleXMonitor.Aree.Contains("A" & Support.Format(aCt + 1, "00")), CentraleXMonitor.Aree("A" & Support.Format(aCt + 1, "00")), Nothing)
                    If Not Area Is Nothing Then

                        If Area.Definita Then
                            If Area.Dipendenza = 0 Then
                                ObjFrameA(aCt).Enabled = True

                            Else
                                ObjFrameA(aCt).Enabled = False
                            End If
                        Else
                            ObjFrameA(aCt).Enabled = False
                        End If
                    Else
                        ObjFrameA(aCt).Enabled = False
                    End If
                Else
                    ' For any other panel type, the digit picks the one enabled area index, digit
                    ' - 1. DEFENDER forces it to 1, i.e. area 0. A digit of 3 would enable index
                    ' 2, which the override below then disables.
                    If Pelromex.Utils.GetFamigliaCentrale(CType(fmainform.ModelloDaCentrale, PanelModel)) = Pelromex.Utils.PanelFamily.DEFENDER Then
                        xTipoCentrale = 1
                    End If

                    ' PER LA SFERA 50 BUS SOLO LA PRIMA AREA è UTILIZZABILE'
                    If aCt = xTipoCentrale - 1 Then
                        ObjFrameA(aCt).Enabled = True
                    Else
                        ObjFrameA(aCt).Enabled = False
                    End If
                End If

                ' Area 0 is resized and relabelled in twips on every pass. It gets a frame 3005
                ' wide, a 2755 x 200 indicator and a border of 2.
                If aCt = 0 Then
                    If fraStato(5).Text <> GetLocaleString(IDLingua, "str" & 1609) Then fraStato(5).Text = GetLocaleString(IDLingua, "str" & 1609)
                    If PixelsToTwipsX(ObjFrameA(aCt).Left) <> 3005 Then ObjFrameA(aCt).Left = CInt(TwipsToPixelsX(3005))
                    If PixelsToTwipsX(ObjFrameA(aCt).Width) <> 3005 Then ObjFrameA(aCt).Width = CInt(TwipsToPixelsX(3005))
                    If ObjFrameA(aCt).Text <> GetLocaleString(IDLingua, "str" & 1969) Then ObjFrameA(aCt).Text = GetLocaleString(IDLingua, "str" & 1969)
                    If PixelsToTwipsX(shpStatoA(aCt).Width) <> 2755 Then shpStatoA(aCt).Width = CInt(TwipsToPixelsX(2755))
                    If PixelsToTwipsY(shpStatoA(aCt).Height) <> 200 Then shpStatoA(aCt).Height = CInt(TwipsToPixelsY(200))
                    If PixelsToTwipsY(shpStatoA(aCt).Top) <> 100 Then shpStatoA(aCt).Top = CInt(TwipsToPixelsY(100))
                    ' This re-shows area 0's indicator after a page change hid all of them.
                    If Not shpStatoA(aCt).Visible Then shpStatoA(aCt).Visible = True
                    If shpStatoA(aCt).BorderWidth <> 2 Then shpStatoA(aCt).BorderWidth = 2
                Else
                    ' Every area but the first is hidden and disabled here, overriding the enable
                    ' decision above. So only area 0 ever reaches the colour update below.
                    ObjFrameA(aCt).Visible = False
                    ObjFrameA(aCt).Enabled = False
                End If

                ' Only enabled frames are decoded. With the override above, Stato needs at least
                ' the first pair for area 0.
                If ObjFrameA(aCt).Enabled Then
                    ' Stato holds two characters per area; the pair for area aCt starts at
                    ' position 2*aCt+1, e.g. aCt = 3 reads characters 7 and 8. A first character
                    ' of &H1 marks a valid record. Otherwise the area is shown disarmed, and on
                    ' DEFENDER bit &H40 of that character drives the fire LED.
                    If Asc(Strings.Left(Mid(Stato, 2 * aCt + 1, 2), 1)) = &H1 Then
                        ' Only the low 7 bits of the second character carry the area state. Bit
                        ' &H80 separately drives shpStatoAllarme as a fire flag.
                        Select Case Asc(Strings.Right(Mid(Stato, 2 * aCt + 1, 2), 1)) And &H7F
                            Case 0, 128
                                'AREA DISINSERITA
                                'Mantenere comunque il colore della pagina attiva
                                If shpStatoA(aCt).FillColor.Equals(SystemColors.Control) = False Then shpStatoA(aCt).FillColor = SystemColors.Control
                            ' State codes 1 to 32 all show as armed. Codes 34, 37 and anything
                            ' above 38 fall to Case Else and show as disarmed.
                            Case 1 To 32
                                'AREA INSERITA:
                                'colore giallo-verde
                                If ColorTranslator.ToOle(shpStatoA(aCt).FillColor) <> &H80FF80 Then shpStatoA(aCt).FillColor = ColorTranslator.FromOle(&H80FF80)
                            Case 33
                                'AREA INSERITA (ESCL.TEMP)
                                'colore verde
                                If ColorTranslator.ToOle(shpStatoA(aCt).FillColor) <> &HFF00& Then shpStatoA(aCt).FillColor = ColorTranslator.FromOle(&HFF00&)
                            Case 35
                                'NOTTURNO
                                'colore arancione
                                If ColorTranslator.ToOle(shpStatoA(aCt).FillColor) <> &H80FF& Then shpStatoA(aCt).FillColor = ColorTranslator.FromOle(&H80FF&)
                            Case 36
                                'AREA IN ALLARME (ANCHE DOPO INSERIMENTO)
                                'colore giallo
                                If ColorTranslator.ToOle(shpStatoA(aCt).FillColor) <> &HFFFF& Then shpStatoA(aCt).FillColor = ColorTranslator.FromOle(&HFFFF&)
                            Case 38
                                'AREA IN ALLARME CON INCENDIO
                                'colore verde scuro
                                If ColorTranslator.ToOle(shpStatoA(aCt).FillColor) <> &H8000& Then shpStatoA(aCt).FillColor = ColorTranslator.FromOle(&H8000&)
                            Case Else
                                'AREA DISINSERITA
                                If shpStatoA(aCt).FillColor.Equals(SystemColors.Control) = False Then shpStatoA(aCt).FillColor = SystemColors.Control
                        End Select

                        'TROVATO INCENDIO SULL'AREA?
                        If (Asc(Strings.Right(Mid(Stato, 2 * aCt + 1, 2), 1)) And &H80) <> 0 Then
                            'COLORE ARANCIONE
                            If ColorTranslator.ToOle(shpStatoAllarme.FillColor) <> &H80FF& Then shpStatoAllarme.FillColor = ColorTranslator.FromOle(&H80FF&)
                        Else
                            'LED DI ALLARME ADIACENTE NON ATTIVA
                            If shpStatoAllarme.FillColor.Equals(SystemColors.Control) = False Then shpStatoAllarme.FillColor = SystemColors.Control
                        End If
                    Else
                        'LA STRINGA ARRIVATA DALLA CENTRALE E' ERRATA
                        'AREA DISINSERITA
                        If shpStatoA(aCt).FillColor.Equals(SystemColors.Control) = False Then shpStatoA(aCt).FillColor = SystemColors.Control

                        'LE CPU01 NON FANNO INCENDI
                        If fmainform.FamigliaCentrale = PanelFamily.DEFENDER Then
                            'IMPOSTO L'ALLARME INCENDIO SUL LED ADIACENTE
                            If (Asc(Strings.Left(Mid(Stato, 2 * aCt + 1, 2), 1)) And &H40) <> 0 Then
                                'COLORE ARANCIONE
                                If ColorTranslator.ToOle(shpStatoAllarme.FillColor) <> &H80FF& Then shpStatoAllarme.FillColor = ColorTranslator.FromOle(&H80FF&)
                            Else
                                'LED DI ALLARME ADIACENTE NON ATTIVA
                                If shpStatoAllarme.FillColor.Equals(SystemColors.Control) = False Then shpStatoAllarme.FillColor = SystemColors.Control
                            End If
                        End If
                    End If
                Else
                    'AREA DISINSERITA
                    If shpStatoA(aCt).FillColor.Equals(SystemColors.Control) = False Then shpStatoA(aCt).FillColor = SystemColors.Control
                End If
            Next aCt
        End If
    End Sub
End Class
'--fine codice
