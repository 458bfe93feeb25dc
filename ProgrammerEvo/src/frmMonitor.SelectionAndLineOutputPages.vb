' Builds two pages of the monitor form and highlights the selected object frame on whichever page
' is active. PaginaC and PaginaD run the same steps in the same order. Each enables every page tab
' except its own and lays the tabs out for the DEFENDER family. It then hides the zone buttons and
' all 64 object frames, titles status frame 4 with the selected line or output, and stacks the
' status frames. Each ends by calling SubPagina with that page's remembered sub-page.
' SelezionaOggetto reads PaginaAttiva and the same per-page sub-page counters, SubPaginaCAttiva
' for page 2 and SubPaginaDAttiva for page 3, to work out which frame stands for the active
' object.
Option Strict Off
Option Explicit On

Imports Pelromex.Utils

Partial Friend Class frmMonitor
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Paints the frame of the active object light grey and every other frame in the page's range
    ''' with the second colour. The page sets the range MinNum to MaxNum and chooses which sub-page
    ''' counter applies. The object number is matched against SubPaginaVisible * MaxNum + J, and
    ''' frame J - MinNum is painted, so a range that starts at 1 still fills from ObjFrame(0).
    ''' OggettoAttivo is only read.
    ''' </summary>
    Private Sub SelezionaOggetto(ByRef OggettoAttivo As Short)
        ' J is declared as Object, so under Option Strict Off the loop and the index arithmetic
        ' run late-bound.
        Dim J As Object, I As Short
        Dim MinNum As Short, MaxNum As Short
        Dim SubPaginaVisible As Short
        Select Case PaginaAttiva
            Case 1
                ' Only the DEFENDER family sets a range on page 1. For any other family, and for a
                ' page outside 1 to 7, MinNum and MaxNum stay 0, so the loop runs once with J = 0
                ' and checks frame 0.
                Select Case fmainform.FamigliaCentrale
                    Case PanelFamily.DEFENDER
                        MinNum = 0
                        MaxNum = NMAX_MPE - 1
                        SubPaginaVisible = SubPaginaBAttiva
                End Select
            ' Pages 2 and 3 both cover objects 1 to 64, one for each of ObjFrame(0) to
            ' ObjFrame(63).
            Case 2
                MinNum = 1
                MaxNum = 64
                SubPaginaVisible = SubPaginaCAttiva
            Case 3
                MinNum = 1
                MaxNum = 64
                SubPaginaVisible = SubPaginaDAttiva
            Case 4
                MinNum = 0
                MaxNum = NMAX_TASTIERE - 1
                SubPaginaVisible = SubPaginaEAttiva
            Case 5
                MinNum = 0
                MaxNum = NMAX_INSERITORI - 1
                SubPaginaVisible = SubPaginaFAttiva
            Case 6
                MinNum = 0
                MaxNum = NMAX_MODULI_INPUT - 1
                SubPaginaVisible = SubPaginaGAttiva
            Case 7
                MinNum = 0
                MaxNum = NMAX_MODULI_OUTPUT - 1
                SubPaginaVisible = SubPaginaHAttiva
        End Select
        For J = MinNum To MaxNum
            ' Example: on page 2, sub-page 1, J = 3 gives I = 1 * 64 + 3 = 67, so ObjFrame(2)
            ' turns grey when OggettoAttivo is 67. On sub-page 0 the same frame stands for object
            ' 3. The multiplier is MaxNum itself, not the count of objects in the range.
            I = SubPaginaVisible * (MaxNum) + J
            If I = OggettoAttivo Then
                ObjFrame(J - MinNum).BackColor = System.Drawing.ColorTranslator.FromOle(&HE0E0E0) ' colore grigio chiaro
            Else
                ' Every frame that doesn't match is repainted here, so a grey left by an earlier
                ' call is cleared without a separate pass.
                ObjFrame(J - MinNum).BackColor = System.Drawing.ColorTranslator.FromOle(&H8000000F)
            End If
        Next

    End Sub

    ''' <summary>
    ''' Shows the page whose tab is SSCmdPagine(2) and whose objects are lines. The frames are
    ''' hidden and laid out first, and SubPagina is called last to fill the page.
    ''' </summary>
    Private Sub PaginaC()

        '   Pagine
        SSCmdPagine(0).Enabled = True
        ' Only the tab of the page being shown is disabled, so it can't be clicked again. Tab 1 is
        ' changed only inside the DEFENDER branch below.
        SSCmdPagine(2).Enabled = False
        SSCmdPagine(3).Enabled = True
        SSCmdPagine(4).Enabled = True
        SSCmdPagine(5).Enabled = True
        SSCmdPagine(6).Enabled = True
        SSCmdPagine(7).Enabled = True

        Select Case fmainform.FamigliaCentrale
            Case PanelFamily.DEFENDER
                ' DEFENDER puts tabs 0 and 2 to 7 in one row, each 1000 twips wide with an
                ' 1100-twip step from 150: 150, 1250, 2350, up to 6750. Tab 1 is shown and enabled
                ' but not moved.
                SSCmdPagine(0).Left = CInt(Microsoft.VisualBasic.Compatibility.VB6.TwipsToPixelsX(150))
                SSCmdPagine(0).Width = CInt(Microsoft.VisualBasic.Compatibility.VB6.TwipsToPixelsX(1000))
                SSCmdPagine(2).Left = CInt(Microsoft.VisualBasic.Compatibility.VB6.TwipsToPixelsX(1250))
                SSCmdPagine(2).Width = CInt(Microsoft.VisualBasic.Compatibility.VB6.TwipsToPixelsX(1000))
                SSCmdPagine(3).Left = CInt(Microsoft.VisualBasic.Compatibility.VB6.TwipsToPixelsX(2350))
                SSCmdPagine(3).Width = CInt(Microsoft.VisualBasic.Compatibility.VB6.TwipsToPixelsX(1000))
                SSCmdPagine(4).Left = CInt(Microsoft.VisualBasic.Compatibility.VB6.TwipsToPixelsX(3450))
                SSCmdPagine(4).Width = CInt(Microsoft.VisualBasic.Compatibility.VB6.TwipsToPixelsX(1000))
                SSCmdPagine(5).Left = CInt(Microsoft.VisualBasic.Compatibility.VB6.TwipsToPixelsX(4550))
                SSCmdPagine(5).Width = CInt(Microsoft.VisualBasic.Compatibility.VB6.TwipsToPixelsX(1000))
                SSCmdPagine(6).Left = CInt(Microsoft.VisualBasic.Compatibility.VB6.TwipsToPixelsX(5650))
                SSCmdPagine(6).Width = CInt(Microsoft.VisualBasic.Compatibility.VB6.TwipsToPixelsX(1000))
                SSCmdPagine(7).Left = CInt(Microsoft.VisualBasic.Compatibility.VB6.TwipsToPixelsX(6750))
                SSCmdPagine(7).Width = CInt(Microsoft.VisualBasic.Compatibility.VB6.TwipsToPixelsX(1000))
                SSCmdPagine(1).Visible = True
                SSCmdPagine(1).Enabled = True
                'Eliminazione MODULI OUTPUT se modello BASE
                If Is_Base_Model(fmainform.Modello) Then SSCmdPagine(7).Enabled = False

        End Select

        ' Zone
        For I As Short = 0 To 1
            ' The zone range buttons are hidden each time this page is built.
            ZoneRangeSSCommand(I).Visible = False
        Next I
        ' Nascodo tutti gli oggetti
        For I As Short = 0 To 63
            ' All 64 object frames are hidden before SubPagina runs at the end. Indices 0 to 63
            ' match the 64 objects per sub-page that SelezionaOggetto maps for pages 2 and 3.
            ObjFrame(I).Visible = False
        Next I

        If LineaSelezionataAttiva = 0 Then
            fraStato(4).Text = GetLocaleString(IDLingua, "str1539")
        Else
            fraStato(4).Text = GetLocaleString(IDLingua, "str1540") & Microsoft.VisualBasic.Compatibility.VB6.Format(LineaSelezionataAttiva, "00") & " - " & CentraleXMonitor.Linee("L" & Microsoft.VisualBasic.Compatibility.VB6.Format(LineaSelezionataAttiva, "00")).Nome
        End If

        '   Riporto il Pulsante al suo spazio elettronorma
        CmdPerPagina(0).Visible = True
        Select Case fmainform.FamigliaCentrale
            Case PanelFamily.DEFENDER
                ' On DEFENDER the second command button is hidden, and the first and third are
                ' moved to 1900 and 5400 twips. The alarm-state shape and its label are shown.
                ' Other families keep the buttons where they are.
                CmdPerPagina(0).Left = CInt(Microsoft.VisualBasic.Compatibility.VB6.TwipsToPixelsX(1900))
                CmdPerPagina(1).Visible = False
                CmdPerPagina(2).Left = CInt(Microsoft.VisualBasic.Compatibility.VB6.TwipsToPixelsX(5400))
                shpStatoAllarme.Visible = True
                lblshpStatoAllarme.Visible = True
        End Select
        ' Button 2 is always shown and buttons 3 and 4 always hidden on this page, whatever the
        ' family.
        CmdPerPagina(2).Visible = True
        CmdPerPagina(3).Visible = False
        CmdPerPagina(4).Visible = False

        CmdPerPagina(0).Text = GetLocaleString(IDLingua, "str1965")
        ' The caption is set even when DEFENDER has just hidden this button.
        CmdPerPagina(1).Text = GetLocaleString(IDLingua, "str1966")
        CmdPerPagina(2).Text = GetLocaleString(IDLingua, "str1967")

        ' The legend keys are not in index order: label 2 takes str1578 and label 3 takes str1577.
        lblLegendA(0).Text = GetLocaleString(IDLingua, "str1575")
        lblLegendA(1).Text = GetLocaleString(IDLingua, "str1576")
        lblLegendA(2).Text = GetLocaleString(IDLingua, "str1578")
        lblLegendA(3).Text = GetLocaleString(IDLingua, "str1577")
        lblLegendA(4).Text = GetLocaleString(IDLingua, "str1579")


        ' FromOle reads each value as &HBBGGRR, so &HFF& gives full red and &H800000 gives dark
        ' blue.
        shpStatoA(0).BorderColor = System.Drawing.ColorTranslator.FromOle(&H800000)
        shpStatoA(1).BorderColor = System.Drawing.ColorTranslator.FromOle(&H808000)
        shpStatoA(2).BorderColor = System.Drawing.ColorTranslator.FromOle(&H8000&)
        shpStatoA(3).BorderColor = System.Drawing.ColorTranslator.FromOle(&H8080&)
        shpStatoA(4).BorderColor = System.Drawing.ColorTranslator.FromOle(&H80FF&)
        shpStatoA(5).BorderColor = System.Drawing.ColorTranslator.FromOle(&HFF&)
        shpStatoA(6).BorderColor = System.Drawing.ColorTranslator.FromOle(&H80&)
        shpStatoA(7).BorderColor = System.Drawing.ColorTranslator.FromOle(&H800080)


        ' Frames 0 and 3 are moved to -20000 twips, off the visible form. Frame 3 is also made
        ' invisible.
        fraStato(0).Left = CInt(Microsoft.VisualBasic.Compatibility.VB6.TwipsToPixelsX(-20000))
        fraStato(1).Top = CInt(Microsoft.VisualBasic.Compatibility.VB6.TwipsToPixelsY(30))
        fraStato(2).Left = CInt(Microsoft.VisualBasic.Compatibility.VB6.TwipsToPixelsX(30))
        ' The Top of each stacked frame is worked out in twips from the frame above it: that
        ' frame's top plus its height plus a 50-twip gap, converted back to pixels. With frame 1
        ' at 30 twips and 1200 twips high, frame 2 goes to 1280 twips.
        fraStato(2).Top = CInt(Microsoft.VisualBasic.Compatibility.VB6.TwipsToPixelsY(Microsoft.VisualBasic.Compatibility.VB6.PixelsToTwipsY(fraStato(1).Top) + Microsoft.VisualBasic.Compatibility.VB6.PixelsToTwipsY(fraStato(1).Height) + 50))
        fraStato(2).Visible = True
        fraStato(3).Left = CInt(Microsoft.VisualBasic.Compatibility.VB6.TwipsToPixelsX(-20000))
        fraStato(3).Visible = False
        fraStato(4).Left = CInt(Microsoft.VisualBasic.Compatibility.VB6.TwipsToPixelsX(30))
        fraStato(4).Visible = True
        ' Frame 5 is stacked under frame 2 using the Top just set above. Computing it before that
        ' assignment would place it against frame 2's old position.
        fraStato(5).Top = CInt(Microsoft.VisualBasic.Compatibility.VB6.TwipsToPixelsY(Microsoft.VisualBasic.Compatibility.VB6.PixelsToTwipsY(fraStato(2).Top) + Microsoft.VisualBasic.Compatibility.VB6.PixelsToTwipsY(fraStato(2).Height) + 50))
        fraStato(5).Left = CInt(Microsoft.VisualBasic.Compatibility.VB6.TwipsToPixelsX(30))
        fraStato(5).Visible = True
        fraLegendA.Visible = True
        ' Called last, once the frames are hidden and laid out, with the sub-page remembered for
        ' this page. SelezionaOggetto reads the same SubPaginaCAttiva when page 2 is active.
        SubPagina(SubPaginaCAttiva)

    End Sub

    ''' <summary>
    ''' Shows the page whose tab is SSCmdPagine(3), following PaginaC step for step. It differs only
    ''' in the disabled tab, the title of status frame 4, which names the selected output from
    ''' Uscite, and the sub-page counter passed to SubPagina.
    ''' </summary>
    Private Sub PaginaD()

        '   Pagine
        SSCmdPagine(0).Enabled = True
        SSCmdPagine(2).Enabled = True
        ' Tab 3 belongs to this page, so it is the one disabled. Tab 2 is enabled again, which
        ' undoes what PaginaC set.
        SSCmdPagine(3).Enabled = False
        SSCmdPagine(4).Enabled = True
        SSCmdPagine(5).Enabled = True
        SSCmdPagine(6).Enabled = True
        SSCmdPagine(7).Enabled = True

        Select Case fmainform.FamigliaCentrale
            Case PanelFamily.DEFENDER
                SSCmdPagine(0).Left = CInt(Microsoft.VisualBasic.Compatibility.VB6.TwipsToPixelsX(150))
                SSCmdPagine(0).Width = CInt(Microsoft.VisualBasic.Compatibility.VB6.TwipsToPixelsX(1000))
                SSCmdPagine(2).Left = CInt(Microsoft.VisualBasic.Compatibility.VB6.TwipsToPixelsX(1250))
                SSCmdPagine(2).Width = CInt(Microsoft.VisualBasic.Compatibility.VB6.TwipsToPixelsX(1000))
                SSCmdPagine(3).Left = CInt(Microsoft.VisualBasic.Compatibility.VB6.TwipsToPixelsX(2350))
                SSCmdPagine(3).Width = CInt(Microsoft.VisualBasic.Compatibility.VB6.TwipsToPixelsX(1000))
                SSCmdPagine(4).Left = CInt(Microsoft.VisualBasic.Compatibility.VB6.TwipsToPixelsX(3450))
                SSCmdPagine(4).Width = CInt(Microsoft.VisualBasic.Compatibility.VB6.TwipsToPixelsX(1000))
                SSCmdPagine(5).Left = CInt(Microsoft.VisualBasic.Compatibility.VB6.TwipsToPixelsX(4550))
                SSCmdPagine(5).Width = CInt(Microsoft.VisualBasic.Compatibility.VB6.TwipsToPixelsX(1000))
                SSCmdPagine(6).Left = CInt(Microsoft.VisualBasic.Compatibility.VB6.TwipsToPixelsX(5650))
                SSCmdPagine(6).Width = CInt(Microsoft.VisualBasic.Compatibility.VB6.TwipsToPixelsX(1000))
                SSCmdPagine(7).Left = CInt(Microsoft.VisualBasic.Compatibility.VB6.TwipsToPixelsX(6750))
                SSCmdPagine(7).Width = CInt(Microsoft.VisualBasic.Compatibility.VB6.TwipsToPixelsX(1000))
                SSCmdPagine(1).Visible = True
                SSCmdPagine(1).Enabled = True
                'Eliminazione MODULI OUTPUT se modello BASE
                If Is_Base_Model(fmainform.Modello) Then SSCmdPagine(7).Enabled = False

        End Select

        ' Zone
        For I As Short = 0 To 1
            ZoneRangeSSCommand(I).Visible = False
        Next I
        ' Nascodo tutti gli oggetti
        For I As Short = 0 To 63
            ObjFrame(I).Visible = False
        Next I

        ' An output of 0 means none is selected. Otherwise output 12 gives "12" in the caption and
        ' the key "U12" into Uscite.
        If UscitaSelezionataAttiva = 0 Then
            fraStato(4).Text = GetLocaleString(IDLingua, "str1541")
        Else
            fraStato(4).Text = GetLocaleString(IDLingua, "str1542") & Microsoft.VisualBasic.Compatibility.VB6.Format(UscitaSelezionataAttiva, "00") & " - " & CentraleXMonitor.Uscite("U" & Microsoft.VisualBasic.Compatibility.VB6.Format(UscitaSelezionataAttiva, "00")).Nome
        End If

        '   Riporto il Pulsante al suo spazio elettronorma
        CmdPerPagina(0).Visible = True
        Select Case fmainform.FamigliaCentrale
            Case PanelFamily.DEFENDER
                CmdPerPagina(0).Left = CInt(Microsoft.VisualBasic.Compatibility.VB6.TwipsToPixelsX(1900))
                CmdPerPagina(1).Visible = False
                CmdPerPagina(2).Left = CInt(Microsoft.VisualBasic.Compatibility.VB6.TwipsToPixelsX(5400))
                shpStatoAllarme.Visible = True
                lblshpStatoAllarme.Visible = True
        End Select
        CmdPerPagina(2).Visible = True
        CmdPerPagina(3).Visible = False
        CmdPerPagina(4).Visible = False

        ' These are the same three captions PaginaC uses, and they are set even when DEFENDER has
        ' hidden button 1.
        CmdPerPagina(0).Text = GetLocaleString(IDLingua, "str1965")
        CmdPerPagina(1).Text = GetLocaleString(IDLingua, "str1966")
        CmdPerPagina(2).Text = GetLocaleString(IDLingua, "str1967")


        lblLegendA(0).Text = GetLocaleString(IDLingua, "str1575")
        lblLegendA(1).Text = GetLocaleString(IDLingua, "str1576")
        lblLegendA(2).Text = GetLocaleString(IDLingua, "str1578")
        lblLegendA(3).Text = GetLocaleString(IDLingua, "str1577")
        lblLegendA(4).Text = GetLocaleString(IDLingua, "str1579")


        shpStatoA(0).BorderColor = System.Drawing.ColorTranslator.FromOle(&H800000)
        shpStatoA(1).BorderColor = System.Drawing.ColorTranslator.FromOle(&H808000)
        shpStatoA(2).BorderColor = System.Drawing.ColorTranslator.FromOle(&H8000&)
        shpStatoA(3).BorderColor = System.Drawing.ColorTranslator.FromOle(&H8080&)
        shpStatoA(4).BorderColor = System.Drawing.ColorTranslator.FromOle(&H80FF&)
        shpStatoA(5).BorderColor = System.Drawing.ColorTranslator.FromOle(&HFF&)
        shpStatoA(6).BorderColor = System.Drawing.ColorTranslator.FromOle(&H80&)
        shpStatoA(7).BorderColor = System.Drawing.ColorTranslator.FromOle(&H800080)


        fraStato(0).Left = CInt(Microsoft.VisualBasic.Compatibility.VB6.TwipsToPixelsX(-20000))
        fraStato(1).Top = CInt(Microsoft.VisualBasic.Compatibility.VB6.TwipsToPixelsY(30))
        fraStato(2).Left = CInt(Microsoft.VisualBasic.Compatibility.VB6.TwipsToPixelsX(30))
        fraStato(2).Top = CInt(Microsoft.VisualBasic.Compatibility.VB6.TwipsToPixelsY(Microsoft.VisualBasic.Compatibility.VB6.PixelsToTwipsY(fraStato(1).Top) + Microsoft.VisualBasic.Compatibility.VB6.PixelsToTwipsY(fraStato(1).Height) + 50))
        fraStato(2).Visible = True
        fraStato(3).Left = CInt(Microsoft.VisualBasic.Compatibility.VB6.TwipsToPixelsX(-20000))
        fraStato(3).Visible = False
        fraStato(4).Left = CInt(Microsoft.VisualBasic.Compatibility.VB6.TwipsToPixelsX(30))
        fraStato(4).Visible = True
        ' As in PaginaC, frame 5 goes 50 twips below frame 2, so it depends on fraStato(2).Top
        ' being set first.
        fraStato(5).Top = CInt(Microsoft.VisualBasic.Compatibility.VB6.TwipsToPixelsY(Microsoft.VisualBasic.Compatibility.VB6.PixelsToTwipsY(fraStato(2).Top) + Microsoft.VisualBasic.Compatibility.VB6.PixelsToTwipsY(fraStato(2).Height) + 50))
        fraStato(5).Left = CInt(Microsoft.VisualBasic.Compatibility.VB6.TwipsToPixelsX(30))
        fraStato(5).Visible = True
        fraLegendA.Visible = True
        ' Runs last with SubPaginaDAttiva, the counter SelezionaOggetto uses for page 3.
        SubPagina(SubPaginaDAttiva)

    End Sub

End Class
