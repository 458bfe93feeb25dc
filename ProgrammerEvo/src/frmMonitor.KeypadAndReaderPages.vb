' Sets up two pages of the monitor form, E and F, each showing the status of one item picked from
' CentraleXMonitor.Tastiere or CentraleXMonitor.Inseritori. PaginaE and PaginaF run the same
' sequence. They set the enabled state of page buttons 0 and 2 to 7, apply a layout used only for
' DEFENDER panels, and hide the zone-range buttons and all 64 object frames. They then caption
' status frame 4 from the current selection, place the command buttons, legend and status frames,
' and finally pass the page's stored sub-page index to SubPagina. Both read shared state
' (fmainform.FamigliaCentrale, fmainform.Modello, IDLingua), and the vertical stacking of frames
' relies on frame heights that are already set when they run.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6.Support
Imports Pelromex.Utils
Partial Friend Class frmMonitor
    Inherits System.Windows.Forms.Form

#Region "Dichiarazioni"

    ''' <summary>
    ''' Builds page E around the selection held in TastieraSelezionataAttiva, where 0 means nothing
    ''' is selected.
    ''' </summary>
    Private Sub PaginaE()

        Dim iCnt As Short

        SSCmdPagine(0).Enabled = True
        SSCmdPagine(2).Enabled = True
        SSCmdPagine(3).Enabled = True
        ' Button 4 is the only page button disabled here, while PaginaF disables button 5 instead,
        ' so each page greys out a different button.
        SSCmdPagine(4).Enabled = False
        SSCmdPagine(5).Enabled = True
        SSCmdPagine(6).Enabled = True
        SSCmdPagine(7).Enabled = True

        '13/01/03: modificato lo spazio per allineare a sx come la F
        Select Case fmainform.FamigliaCentrale

            ' Only DEFENDER panels get this layout: 1000-twip buttons at a 1100-twip pitch starting
            ' at 150. Other families keep their positions, and button 1 is left as it was.
            Case PanelFamily.DEFENDER
                SSCmdPagine(0).Left = VB6.TwipsToPixelsX(150)
                SSCmdPagine(0).Width = VB6.TwipsToPixelsX(1000)
                SSCmdPagine(2).Left = VB6.TwipsToPixelsX(1250)
                SSCmdPagine(2).Width = VB6.TwipsToPixelsX(1000)
                SSCmdPagine(3).Left = VB6.TwipsToPixelsX(2350)
                SSCmdPagine(3).Width = VB6.TwipsToPixelsX(1000)
                SSCmdPagine(4).Left = VB6.TwipsToPixelsX(3450)
                SSCmdPagine(4).Width = VB6.TwipsToPixelsX(1000)
                SSCmdPagine(5).Left = VB6.TwipsToPixelsX(4550)
                SSCmdPagine(5).Width = VB6.TwipsToPixelsX(1000)
                SSCmdPagine(6).Left = VB6.TwipsToPixelsX(5650)
                SSCmdPagine(6).Width = VB6.TwipsToPixelsX(1000)
                SSCmdPagine(7).Left = VB6.TwipsToPixelsX(6750)
                SSCmdPagine(7).Width = VB6.TwipsToPixelsX(1000)

                SSCmdPagine(1).Visible = True
                SSCmdPagine(1).Enabled = True

                ' This check runs only for DEFENDER panels. For other families, button 7 stays
                ' enabled from above.
                If Is_Base_Model(fmainform.Modello) Then
                    ' This has to come after the blanket enable at the top of the method, or that
                    ' enable would overwrite it.
                    SSCmdPagine(7).Enabled = False
                End If

        End Select

        ' Both zone-range buttons are hidden on this page whatever the panel family.
        For iCnt = 0 To 1
            ZoneRangeSSCommand(iCnt).Visible = False
        Next iCnt

        ' ObjFrame must hold at least 64 elements (0 to 63). All of them are hidden here, and
        ' nothing in this method shows any of them again.
        For iCnt = 0 To 63
            ObjFrame(iCnt).Visible = False
        Next iCnt

        ' A selection of 0 gets a caption string with no number or name.
        If (TastieraSelezionataAttiva = 0) Then
            fraStato(4).Text = GetLocaleString(IDLingua, "str" & 1543)
        Else
            ' The stored selection is one higher than the keypad number. For example,
            ' TastieraSelezionataAttiva = 3 shows "02" and looks up key "T02", so the keys in
            ' Tastiere start at "T00".
            fraStato(4).Text = GetLocaleString(IDLingua, "str" & 1544) & VB6.Format((TastieraSelezionataAttiva - 1), "00") & _
            " - " & CentraleXMonitor.Tastiere.Item("T" & VB6.Format((TastieraSelezionataAttiva - 1), "00")).Nome
        End If

        CmdPerPagina(0).Visible = True

        '' modifiche 29/01/03
        Select Case fmainform.FamigliaCentrale

            Case PanelFamily.DEFENDER
                CmdPerPagina(0).Left = VB6.TwipsToPixelsX(1900)
                ' Button 1 is hidden only for DEFENDER panels. Its caption is still set below.
                CmdPerPagina(1).Visible = False
                CmdPerPagina(2).Left = VB6.TwipsToPixelsX(5400)
                ' The alarm oval and its label are shown only for DEFENDER panels. Nothing here hides
                ' them for other families.
                shpStatoAllarme.Visible = True
                lblshpStatoAllarme.Visible = True
        End Select
        CmdPerPagina(2).Visible = True
        CmdPerPagina(3).Visible = False
        CmdPerPagina(4).Visible = False

        CmdPerPagina(0).Text = GetLocaleString(IDLingua, "str" & 1965)
        CmdPerPagina(1).Text = GetLocaleString(IDLingua, "str" & 1966)
        CmdPerPagina(2).Text = GetLocaleString(IDLingua, "str" & 1967)

        lblLegendA(0).Text = GetLocaleString(IDLingua, "str" & 1575)
        lblLegendA(1).Text = GetLocaleString(IDLingua, "str" & 1576)
        lblLegendA(2).Text = GetLocaleString(IDLingua, "str" & 1578)
        lblLegendA(3).Text = GetLocaleString(IDLingua, "str" & 1577)
        lblLegendA(4).Text = GetLocaleString(IDLingua, "str" & 1579)

        ' FromOle reads these values in OLE order, with red in the low byte and blue in the high
        ' byte, so &HFF gives pure red.
        shpStatoA(0).BorderColor = System.Drawing.ColorTranslator.FromOle(&H800000)
        shpStatoA(1).BorderColor = System.Drawing.ColorTranslator.FromOle(&H808000)
        shpStatoA(2).BorderColor = System.Drawing.ColorTranslator.FromOle(&H8000)
        shpStatoA(3).BorderColor = System.Drawing.ColorTranslator.FromOle(&H8080)
        shpStatoA(4).BorderColor = System.Drawing.ColorTranslator.FromOle(&H80FF)
        shpStatoA(5).BorderColor = System.Drawing.ColorTranslator.FromOle(&HFF)
        shpStatoA(6).BorderColor = System.Drawing.ColorTranslator.FromOle(&H80)
        shpStatoA(7).BorderColor = System.Drawing.ColorTranslator.FromOle(&H800080)
        ' A Left of -20000 twips parks frame 0 far off the visible area instead of hiding it.
        ' Frame 3 gets the same treatment and is also hidden.
        fraStato(0).Left = VB6.TwipsToPixelsX(-20000) 'INDICAZIONI DI STATO
        fraStato(1).Top = VB6.TwipsToPixelsY(30) 'NODI
        fraStato(2).Left = VB6.TwipsToPixelsX(30) 'NODI
        ' Frame 2 is stacked 50 twips below the bottom of frame 1, so frame 1's Top must be set
        ' first. For example, if frame 1 is 2000 twips tall at Top 30, frame 2 lands at 30 + 2000
        ' + 50 = 2080 twips.
        fraStato(2).Top = VB6.TwipsToPixelsY(VB6.PixelsToTwipsY(fraStato(1).Top) + VB6.PixelsToTwipsY(fraStato(1).Height) + 50) 'NODI
        fraStato(2).Visible = True
        fraStato(3).Left = VB6.TwipsToPixelsX(-20000) 'TASTIERE E INSERITORI
        fraStato(3).Visible = False
        fraStato(4).Left = VB6.TwipsToPixelsX(30) 'TASTIERE E INSERITORI
        fraStato(4).Visible = True
        ' Frame 5 is stacked 50 twips below frame 2 in the same way, so it depends on frame 2's
        ' Top computed just above. Continuing the example, a frame 2 that is 1500 twips tall puts
        ' frame 5 at 2080 + 1500 + 50 = 3630 twips.
        fraStato(5).Top = VB6.TwipsToPixelsY(VB6.PixelsToTwipsY(fraStato(2).Top) + VB6.PixelsToTwipsY(fraStato(2).Height) + 50) 'ZONE
        fraStato(5).Left = VB6.TwipsToPixelsX(30) 'ZONE
        fraStato(5).Visible = True
        fraLegendA.Visible = True

        ' Called last, so whatever SubPagina changes is applied on top of the layout built here.
        ' It receives the sub-page index kept for page E.
        Call SubPagina(SubPaginaEAttiva)

    End Sub
    ''' <summary>
    ''' Builds page F. It mirrors PaginaE step for step, except that it reads
    ''' InseritoreSelezionatoAttivo and Inseritori, disables button 5 rather than 4, and passes
    ''' SubPaginaFAttiva to SubPagina.
    ''' </summary>
    Private Sub PaginaF()

        Dim iCnt As Short

        SSCmdPagine(0).Enabled = True
        SSCmdPagine(2).Enabled = True
        SSCmdPagine(3).Enabled = True
        SSCmdPagine(4).Enabled = True
        ' Button 5 is the one left disabled on this page, and button 4 is enabled again.
        SSCmdPagine(5).Enabled = False
        SSCmdPagine(6).Enabled = True
        SSCmdPagine(7).Enabled = True

        '13/01/03: modificato lo spazio per allineare a sx come la F
        Select Case fmainform.FamigliaCentrale

            ' These are the same DEFENDER positions used by PaginaE, with each button 1000 twips
            ' wide at a 1100-twip pitch. For example, button 7 sits in the seventh slot at 150 + 6
            ' × 1100 = 6750 twips.
            Case PanelFamily.DEFENDER
                SSCmdPagine(0).Left = VB6.TwipsToPixelsX(150)
                SSCmdPagine(0).Width = VB6.TwipsToPixelsX(1000)
                SSCmdPagine(2).Left = VB6.TwipsToPixelsX(1250)
                SSCmdPagine(2).Width = VB6.TwipsToPixelsX(1000)
                SSCmdPagine(3).Left = VB6.TwipsToPixelsX(2350)
                SSCmdPagine(3).Width = VB6.TwipsToPixelsX(1000)
                SSCmdPagine(4).Left = VB6.TwipsToPixelsX(3450)
                SSCmdPagine(4).Width = VB6.TwipsToPixelsX(1000)
                SSCmdPagine(5).Left = VB6.TwipsToPixelsX(4550)
                SSCmdPagine(5).Width = VB6.TwipsToPixelsX(1000)
                SSCmdPagine(6).Left = VB6.TwipsToPixelsX(5650)
                SSCmdPagine(6).Width = VB6.TwipsToPixelsX(1000)
                SSCmdPagine(7).Left = VB6.TwipsToPixelsX(6750)
                SSCmdPagine(7).Width = VB6.TwipsToPixelsX(1000)

                SSCmdPagine(1).Visible = True
                SSCmdPagine(1).Enabled = True

                ' Disabling button 7 for base models applies only to DEFENDER panels. It must run
                ' after the enable at the top of the method.
                If Is_Base_Model(fmainform.Modello) Then
                    SSCmdPagine(7).Enabled = False
                End If

        End Select

        For iCnt = 0 To 1
            ZoneRangeSSCommand(iCnt).Visible = False
        Next iCnt

        For iCnt = 0 To 63
            ObjFrame(iCnt).Visible = False
        Next iCnt

        ' A selection of 0 shows a caption with no number or name attached.
        If (InseritoreSelezionatoAttivo = 0) Then
            fraStato(4).Text = GetLocaleString(IDLingua, "str" & 1545)
        Else
            ' Unlike page E, the number is used without subtracting 1. For example,
            ' InseritoreSelezionatoAttivo = 3 shows "03" and looks up key "C03" in Inseritori.
            fraStato(4).Text = GetLocaleString(IDLingua, "str" & 1546) & _
                VB6.Format(InseritoreSelezionatoAttivo, "00") & _
            " - " & CentraleXMonitor.Inseritori.Item("C" & VB6.Format(InseritoreSelezionatoAttivo, "00")).Nome
        End If

        CmdPerPagina(0).Visible = True

        '' modifiche 29/01/03
        Select Case fmainform.FamigliaCentrale

            Case PanelFamily.DEFENDER
                CmdPerPagina(0).Left = VB6.TwipsToPixelsX(1900)
                ' As on page E, command button 1 is hidden only for DEFENDER panels, yet its
                ' caption is still assigned a few lines below.
                CmdPerPagina(1).Visible = False
                CmdPerPagina(2).Left = VB6.TwipsToPixelsX(5400)
                shpStatoAllarme.Visible = True
                lblshpStatoAllarme.Visible = True
        End Select
        CmdPerPagina(2).Visible = True
        CmdPerPagina(3).Visible = False
        CmdPerPagina(4).Visible = False

        CmdPerPagina(0).Text = GetLocaleString(IDLingua, "str" & 1965)
        CmdPerPagina(1).Text = GetLocaleString(IDLingua, "str" & 1966)
        CmdPerPagina(2).Text = GetLocaleString(IDLingua, "str" & 1967)

        lblLegendA(0).Text = GetLocaleString(IDLingua, "str" & 1575)
        lblLegendA(1).Text = GetLocaleString(IDLingua, "str" & 1576)
        lblLegendA(2).Text = GetLocaleString(IDLingua, "str" & 1578)
        lblLegendA(3).Text = GetLocaleString(IDLingua, "str" & 1577)
        lblLegendA(4).Text = GetLocaleString(IDLingua, "str" & 1579)

        shpStatoA(0).BorderColor = System.Drawing.ColorTranslator.FromOle(&H800000)
        shpStatoA(1).BorderColor = System.Drawing.ColorTranslator.FromOle(&H808000)
        shpStatoA(2).BorderColor = System.Drawing.ColorTranslator.FromOle(&H8000)
        shpStatoA(3).BorderColor = System.Drawing.ColorTranslator.FromOle(&H8080)
        shpStatoA(4).BorderColor = System.Drawing.ColorTranslator.FromOle(&H80FF)
        shpStatoA(5).BorderColor = System.Drawing.ColorTranslator.FromOle(&HFF)
        shpStatoA(6).BorderColor = System.Drawing.ColorTranslator.FromOle(&H80)
        shpStatoA(7).BorderColor = System.Drawing.ColorTranslator.FromOle(&H800080)
        fraStato(0).Left = VB6.TwipsToPixelsX(-20000) 'INDICAZIONI DI STATO
        fraStato(1).Top = VB6.TwipsToPixelsY(30) 'NODI
        fraStato(2).Left = VB6.TwipsToPixelsX(30) 'NODI
        ' Frame 2 is placed 50 twips under frame 1's bottom, so this line must stay after the
        ' assignment to frame 1's Top.
        fraStato(2).Top = VB6.TwipsToPixelsY(VB6.PixelsToTwipsY(fraStato(1).Top) + VB6.PixelsToTwipsY(fraStato(1).Height) + 50) 'NODI
        fraStato(2).Visible = True
        fraStato(3).Left = VB6.TwipsToPixelsX(-20000) 'TASTIERE E INSERITORI
        fraStato(3).Visible = False
        fraStato(4).Left = VB6.TwipsToPixelsX(30) 'TASTIERE E INSERITORI
        fraStato(4).Visible = True
        ' Frame 5 is placed 50 twips under frame 2, so this line must stay after frame 2's Top is
        ' computed.
        fraStato(5).Top = VB6.TwipsToPixelsY(VB6.PixelsToTwipsY(fraStato(2).Top) + VB6.PixelsToTwipsY(fraStato(2).Height) + 50) 'ZONE
        fraStato(5).Left = VB6.TwipsToPixelsX(30) 'ZONE
        fraStato(5).Visible = True
        fraLegendA.Visible = True

        ' Runs after all shared frames are positioned, passing the sub-page index kept for page F.
        Call SubPagina(SubPaginaFAttiva)

    End Sub

#End Region
End Class
