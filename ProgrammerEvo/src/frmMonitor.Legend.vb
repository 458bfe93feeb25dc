' Builds the colour legend shown under the monitor's status frames, choosing its entries from the
' active page (PaginaAttiva) and, on page 1, from the panel family held by fmainform. Eight swatch
' and caption pairs in the shpLegend and lblLegend control arrays are first hidden, then the ones
' the page needs are placed on a grid measured in twips, given a fill colour and a localized
' caption, and shown. The legend frame is then moved just below fraStato(4) and the form height is
' changed to enclose it, so fraStato(4) must already be laid out before this runs.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility
Imports Pelromex.Utils
Partial Friend Class frmMonitor
	Inherits System.Windows.Forms.Form

    ' Pagina attiva nel monitor

    Private Sub VisualizzaLegenda()
		'-------------------------------------------------------------------------------------------
		' Visualizza legenda monitor
		'-------------------------------------------------------------------------------------------
		
		Dim i As Short

        'inizializza legenda
        For i = 0 To 7
            ' Every call starts by hiding all eight pairs, indices 0 to 7, because pages use
            ' different counts (page 2 shows eight, page 3 three); without this, entries from the
            ' page shown before would stay visible. The fraLegend frame itself is not hidden here.
            shpLegend(i).Visible = False
            lblLegend(i).Visible = False
        Next i

        ' Pages 1 to 7 have a layout; any other value leaves every entry hidden and keeps the
        ' frame's visibility and position and the form height as they were.
        Select Case PaginaAttiva

            Case 1 ' soglie
                Select Case fmainform.FamigliaCentrale
                    ' On the thresholds page only the DEFENDER family gets a legend. For any other
                    ' family the entries stay hidden and the frame and window size are not
                    ' touched.
                    Case Is <> PanelFamily.DEFENDER
                        Exit Sub
                End Select

                ' Positions are written in twips and converted to pixels through the VB6
                ' compatibility helpers, horizontal and vertical separately, so the layout follows
                ' the screen's resolution.
                fraLegend.Left = VB6.TwipsToPixelsX(30)
                fraLegend.Visible = True

                ' Grafica
                shpLegend(0).Left = VB6.TwipsToPixelsX(100)
                ' Each entry puts its caption 300 twips right of its swatch and 200 twips below
                ' the swatch top; the four columns start at 100, 2450, 5000 and about 7500 twips.
                lblLegend(0).Left = VB6.TwipsToPixelsX(400)
                shpLegend(0).Top = VB6.TwipsToPixelsY(100)
                lblLegend(0).Top = VB6.TwipsToPixelsY(300)
                ' Pages 1 and 4 to 7 use the same four colour and caption pairs in the same slots,
                ' so a change to one of them has to be repeated in the other branch to keep the
                ' legends matching.
                shpLegend(0).FillColor = System.Drawing.ColorTranslator.FromOle(128)
                ' Caption keys are built by concatenation, for example 1580 gives "str1580", and
                ' looked up for the language in IDLingua.
                lblLegend(0).Text = GetLocaleString(IDLingua, "str" & 1580) 'Area non programmabile

                shpLegend(0).Visible = True
                lblLegend(0).Visible = True

                shpLegend(1).Left = VB6.TwipsToPixelsX(2450)
                lblLegend(1).Left = VB6.TwipsToPixelsX(2750)
                shpLegend(1).Top = VB6.TwipsToPixelsY(100)
                lblLegend(1).Top = VB6.TwipsToPixelsY(300)
                shpLegend(1).FillColor = System.Drawing.ColorTranslator.FromOle(RGB_ROSSO)
                lblLegend(1).Text = GetLocaleString(IDLingua, "str" & 1566) 'Programmabile
                shpLegend(1).Visible = True
                lblLegend(1).Visible = True

                shpLegend(2).Left = VB6.TwipsToPixelsX(5000)
                lblLegend(2).Left = VB6.TwipsToPixelsX(5300)
                shpLegend(2).Top = VB6.TwipsToPixelsY(100)
                lblLegend(2).Top = VB6.TwipsToPixelsY(300)
                shpLegend(2).FillColor = System.Drawing.ColorTranslator.FromOle(RGB_GIALLO)
                lblLegend(2).Text = GetLocaleString(IDLingua, "str" & 1582) '"Area non utilizzabile"
                shpLegend(2).Visible = True
                lblLegend(2).Visible = True

                shpLegend(3).Left = VB6.TwipsToPixelsX(7450)
                lblLegend(3).Left = VB6.TwipsToPixelsX(7750)
                shpLegend(3).Top = VB6.TwipsToPixelsY(100)
                lblLegend(3).Top = VB6.TwipsToPixelsY(300)
                ' Only the fourth caption gets an explicit width, 1200 twips; nothing in this
                ' method sets it back, so the width carries over when another page reuses index 3.
                lblLegend(3).Width = VB6.TwipsToPixelsX(1200)
                shpLegend(3).FillColor = System.Drawing.ColorTranslator.FromOle(RGB_VERDESCURO)
                lblLegend(3).Text = GetLocaleString(IDLingua, "str" & 1241) 'dato non aggiornato
                shpLegend(3).Visible = True
                lblLegend(3).Visible = True


                ' The frame goes 50 twips below the bottom of fraStato(4): pixel values are turned
                ' back into twips, summed, and converted to pixels again. With fraStato(4) at Top
                ' 3000 and Height 2000 twips, the frame's Top becomes 5050 twips.
                fraLegend.Top = VB6.TwipsToPixelsY(VB6.PixelsToTwipsY(fraStato.Item(4).Top) + VB6.PixelsToTwipsY(fraStato.Item(4).Height) + 50)
                fraLegend.Height = VB6.TwipsToPixelsY(700)
                ' The form ends 500 twips below the frame; continuing the example, 5050 + 700 +
                ' 500 = 6250 twips, so the form height grows or shrinks with the page shown.
                Me.Height = VB6.TwipsToPixelsY(VB6.PixelsToTwipsY(fraLegend.Top) + VB6.PixelsToTwipsY(fraLegend.Height) + 500)

            ' The errors page uses two rows of four, the second row at 600 and 800 twips, which is
            ' why its frame is 1200 twips tall instead of 700.
            Case 2 ' errori

                fraLegend.Left = VB6.TwipsToPixelsX(30)
                fraLegend.Visible = True
                ' Grafica
                shpLegend(0).Left = VB6.TwipsToPixelsX(100)
                lblLegend(0).Left = VB6.TwipsToPixelsX(400)
                shpLegend(0).Top = VB6.TwipsToPixelsY(100)
                lblLegend(0).Top = VB6.TwipsToPixelsY(300)
                shpLegend(0).FillColor = System.Drawing.ColorTranslator.FromOle(RGB_ROSSO)
                lblLegend(0).Text = GetLocaleString(IDLingua, "str" & 1240) 'Errore
                shpLegend(0).Visible = True
                lblLegend(0).Visible = True

                shpLegend(1).Left = VB6.TwipsToPixelsX(2450)
                lblLegend(1).Left = VB6.TwipsToPixelsX(2750)
                shpLegend(1).Top = VB6.TwipsToPixelsY(100)
                lblLegend(1).Top = VB6.TwipsToPixelsY(300)
                shpLegend(1).FillColor = System.Drawing.ColorTranslator.FromOle(128)
                lblLegend(1).Text = GetLocaleString(IDLingua, "str" & 1580) 'Area non programmabile
                shpLegend(1).Visible = True
                lblLegend(1).Visible = True

                shpLegend(2).Left = VB6.TwipsToPixelsX(5000)
                lblLegend(2).Left = VB6.TwipsToPixelsX(5300)
                shpLegend(2).Top = VB6.TwipsToPixelsY(100)
                lblLegend(2).Top = VB6.TwipsToPixelsY(300)
                shpLegend(2).FillColor = System.Drawing.ColorTranslator.FromOle(8421504)
                lblLegend(2).Text = GetLocaleString(IDLingua, "str" & 1583) 'Area non attiva
                shpLegend(2).Visible = True
                lblLegend(2).Visible = True

                ' The fourth column here starts at 7550 twips, not the 7450 used on pages 1 and 4
                ' to 7.
                shpLegend(3).Left = VB6.TwipsToPixelsX(7550)
                lblLegend(3).Left = VB6.TwipsToPixelsX(7850)
                shpLegend(3).Top = VB6.TwipsToPixelsY(100)
                lblLegend(3).Top = VB6.TwipsToPixelsY(300)
                shpLegend(3).FillColor = System.Drawing.ColorTranslator.FromOle(RGB_VERDE)
                lblLegend(3).Text = GetLocaleString(IDLingua, "str" & 1584)   'OK 
                shpLegend(3).Visible = True
                lblLegend(3).Visible = True

                shpLegend(4).Left = VB6.TwipsToPixelsX(100)
                lblLegend(4).Left = VB6.TwipsToPixelsX(400)
                shpLegend(4).Top = VB6.TwipsToPixelsY(600)
                lblLegend(4).Top = VB6.TwipsToPixelsY(800)
                shpLegend(4).FillColor = System.Drawing.ColorTranslator.FromOle(RGB_VERDESCURO)
                ' Key 3540 with the RGB_VERDESCURO fill also appears as page 3's second entry, so
                ' both pages label that colour with one string.
                lblLegend(4).Text = GetLocaleString(IDLingua, "str" & 3540) ' Verde scuro: ampiezza fuori soglia spia SC
                shpLegend(4).Visible = True
                lblLegend(4).Visible = True

                shpLegend(5).Left = VB6.TwipsToPixelsX(2450)
                lblLegend(5).Left = VB6.TwipsToPixelsX(2750)
                shpLegend(5).Top = VB6.TwipsToPixelsY(600)
                lblLegend(5).Top = VB6.TwipsToPixelsY(800)
                shpLegend(5).FillColor = System.Drawing.ColorTranslator.FromOle(16711680)
                lblLegend(5).Text = GetLocaleString(IDLingua, "str" & 3541)
                shpLegend(5).Visible = True
                lblLegend(5).Visible = True

                shpLegend(6).Left = VB6.TwipsToPixelsX(5000)
                lblLegend(6).Left = VB6.TwipsToPixelsX(5300)
                shpLegend(6).Top = VB6.TwipsToPixelsY(600)
                lblLegend(6).Top = VB6.TwipsToPixelsY(800)
                shpLegend(6).FillColor = System.Drawing.ColorTranslator.FromOle(33023)
                lblLegend(6).Text = GetLocaleString(IDLingua, "str" & 1578) ' Ampiezza in ritardo 
                shpLegend(6).Visible = True
                lblLegend(6).Visible = True

                shpLegend(7).Left = VB6.TwipsToPixelsX(7550)
                lblLegend(7).Left = VB6.TwipsToPixelsX(7850)
                shpLegend(7).Top = VB6.TwipsToPixelsY(600)
                lblLegend(7).Top = VB6.TwipsToPixelsY(800)
                shpLegend(7).FillColor = System.Drawing.ColorTranslator.FromOle(RGB_GIALLO)
                lblLegend(7).Text = GetLocaleString(IDLingua, "str" & 1577) 'In ritardo 
                shpLegend(7).Visible = True
                lblLegend(7).Visible = True


                fraLegend.Top = VB6.TwipsToPixelsY(VB6.PixelsToTwipsY(fraStato.Item(4).Top) + VB6.PixelsToTwipsY(fraStato.Item(4).Height) + 50)
                ' 1200 twips covers both rows, since the second row's captions start at 800 twips.
                fraLegend.Height = VB6.TwipsToPixelsY(1200)
                Me.Height = VB6.TwipsToPixelsY(VB6.PixelsToTwipsY(fraLegend.Top) + VB6.PixelsToTwipsY(fraLegend.Height) + 500)

            ' Page 3 fills only the first three slots; slots 3 to 7 stay hidden from the reset at
            ' the top.
            Case 3

                fraLegend.Left = VB6.TwipsToPixelsX(30)
                fraLegend.Visible = True
                ' Grafica
                shpLegend(0).Left = VB6.TwipsToPixelsX(100)
                lblLegend(0).Left = VB6.TwipsToPixelsX(400)
                shpLegend(0).Top = VB6.TwipsToPixelsY(100)
                lblLegend(0).Top = VB6.TwipsToPixelsY(300)
                shpLegend(0).FillColor = System.Drawing.ColorTranslator.FromOle(RGB_ROSSO)
                lblLegend(0).Text = GetLocaleString(IDLingua, "str" & 1585) 'Errore uscita audio
                shpLegend(0).Visible = True
                lblLegend(0).Visible = True

                shpLegend(1).Left = VB6.TwipsToPixelsX(2450)
                lblLegend(1).Left = VB6.TwipsToPixelsX(2750)
                shpLegend(1).Top = VB6.TwipsToPixelsY(100)
                lblLegend(1).Top = VB6.TwipsToPixelsY(300)
                shpLegend(1).FillColor = System.Drawing.ColorTranslator.FromOle(RGB_VERDESCURO)
                lblLegend(1).Text = GetLocaleString(IDLingua, "str" & 3540) ' AMPIEZZA  < SOGLIA
                shpLegend(1).Visible = True
                lblLegend(1).Visible = True


                shpLegend(2).Left = VB6.TwipsToPixelsX(5000)
                lblLegend(2).Left = VB6.TwipsToPixelsX(5300)
                shpLegend(2).Top = VB6.TwipsToPixelsY(100)
                lblLegend(2).Top = VB6.TwipsToPixelsY(300)
                shpLegend(2).FillColor = System.Drawing.ColorTranslator.FromOle(RGB_GIALLO)
                lblLegend(2).Text = GetLocaleString(IDLingua, "str" & 1586) 'Edge out of range

                shpLegend(2).Visible = True
                lblLegend(2).Visible = True

                ' Same placement rule as the other pages; with a single row the frame stays 700
                ' twips tall.
                fraLegend.Top = VB6.TwipsToPixelsY(VB6.PixelsToTwipsY(fraStato.Item(4).Top) + VB6.PixelsToTwipsY(fraStato.Item(4).Height) + 50)
                fraLegend.Height = VB6.TwipsToPixelsY(700)
                Me.Height = VB6.TwipsToPixelsY(VB6.PixelsToTwipsY(fraLegend.Top) + VB6.PixelsToTwipsY(fraLegend.Height) + 500)

            ' Pages 4 to 7 repeat page 1's four entries, but without the family check, so the
            ' legend appears for every panel family.
            Case 4, 5, 6, 7 'Clock tempi e vadc
                fraLegend.Left = VB6.TwipsToPixelsX(30)
                fraLegend.Visible = True
                ' Grafica
                shpLegend(0).Left = VB6.TwipsToPixelsX(100)
                lblLegend(0).Left = VB6.TwipsToPixelsX(400)
                shpLegend(0).Top = VB6.TwipsToPixelsY(100)
                lblLegend(0).Top = VB6.TwipsToPixelsY(300)
                shpLegend(0).FillColor = System.Drawing.ColorTranslator.FromOle(128)
                lblLegend(0).Text = GetLocaleString(IDLingua, "str" & 1580) 'Area non programmabile

                shpLegend(0).Visible = True
                lblLegend(0).Visible = True

                shpLegend(1).Left = VB6.TwipsToPixelsX(2450)
                lblLegend(1).Left = VB6.TwipsToPixelsX(2750)
                shpLegend(1).Top = VB6.TwipsToPixelsY(100)
                lblLegend(1).Top = VB6.TwipsToPixelsY(300)
                shpLegend(1).FillColor = System.Drawing.ColorTranslator.FromOle(RGB_ROSSO)
                lblLegend(1).Text = GetLocaleString(IDLingua, "str" & 1566) 'Programmabile
                shpLegend(1).Visible = True
                lblLegend(1).Visible = True

                shpLegend(2).Left = VB6.TwipsToPixelsX(5000)
                lblLegend(2).Left = VB6.TwipsToPixelsX(5300)
                shpLegend(2).Top = VB6.TwipsToPixelsY(100)
                lblLegend(2).Top = VB6.TwipsToPixelsY(300)
                shpLegend(2).FillColor = System.Drawing.ColorTranslator.FromOle(RGB_GIALLO)
                lblLegend(2).Text = GetLocaleString(IDLingua, "str" & 1582) '"Area non utilizzabile"
                shpLegend(2).Visible = True
                lblLegend(2).Visible = True

                shpLegend(3).Left = VB6.TwipsToPixelsX(7450)
                lblLegend(3).Left = VB6.TwipsToPixelsX(7750)
                shpLegend(3).Top = VB6.TwipsToPixelsY(100)
                lblLegend(3).Top = VB6.TwipsToPixelsY(300)
                lblLegend(3).Width = VB6.TwipsToPixelsX(1200)
                shpLegend(3).FillColor = System.Drawing.ColorTranslator.FromOle(RGB_VERDESCURO)
                lblLegend(3).Text = GetLocaleString(IDLingua, "str" & 1241) 'dato non aggiornato
                shpLegend(3).Visible = True
                lblLegend(3).Visible = True


                ' Unlike page 1, this branch never exits early, so the frame is always moved below
                ' fraStato(4) and the form resized.
                fraLegend.Top = VB6.TwipsToPixelsY(VB6.PixelsToTwipsY(fraStato.Item(4).Top) + VB6.PixelsToTwipsY(fraStato.Item(4).Height) + 50)
                fraLegend.Height = VB6.TwipsToPixelsY(700)
                Me.Height = VB6.TwipsToPixelsY(VB6.PixelsToTwipsY(fraLegend.Top) + VB6.PixelsToTwipsY(fraLegend.Height) + 500)
        End Select

    End Sub

End Class
