' Two routines set up the monitor form for a page that shows either input modules (PaginaG) or
' output modules (PaginaH), and they share the same steps. Each enables the page tab buttons and
' leaves one disabled, and it lays them out afresh only for the DEFENDER panel family. It hides
' the range buttons and all object frames, then titles the header frame with the selected module's
' number and name. Next it sets the per-page commands and legend, and stacks the status frames top
' to bottom. Last, it hands over to SubPagina with the stored sub-page index.
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6.Support
Imports Telegestione.Drivers.CE64_DevEvo

Partial Friend Class frmMonitor
	Inherits System.Windows.Forms.Form
	
	' Aggiornamenti pagine grafiche
	
	Private Sub PaginaG()
        ' Tab 6 is the one left disabled here, while tab 1 is only shown and enabled in the
        ' DEFENDER branch below, so for other families it keeps whatever state it already had.
        SSCmdPagine(0).Enabled = True
        SSCmdPagine(2).Enabled = True
        SSCmdPagine(3).Enabled = True
        SSCmdPagine(4).Enabled = True
        SSCmdPagine(5).Enabled = True
        SSCmdPagine(6).Enabled = False
        SSCmdPagine(7).Enabled = True
        Select Case fmainform.FamigliaCentrale
            Case Pelromex.Utils.PanelFamily.DEFENDER
                ' Buttons are 1000 twips wide and spaced 1100 twips apart, leaving 100-twip gaps:
                ' 150, 1250, … 6750. Layout only changes for DEFENDER; other families keep their
                ' positions.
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
                ' This applies only to DEFENDER base models, which also lose tab 7 on this page.
                ' PaginaH has no such check because it already disables tab 7 for every family.
                If Pelromex.Utils.Is_Base_Model(fmainform.Modello) Then
                    SSCmdPagine(7).Enabled = False
                End If

        End Select
        ' Both range buttons (0–1) and every object frame (0–63) are hidden, so the page starts
        ' from an empty set rather than items left visible by an earlier page.
        Dim i As Short
        For i = 0 To 1 'per togliere i valori predefiniti non necessari
            ZoneRangeSSCommand(i).Visible = False
        Next
        For i = 0 To 63 'per togliere i valori predefiniti non necessari
            ObjFrame(i).Visible = False
        Next
        ' A value of 0 gives a generic title. Otherwise the number is padded to two digits and
        ' used as the collection key, so module 3 shows "03" and is looked up as "I03" in the
        ' input modules.
        If ModuloLineeSelezionatoAttivo = 0 Then
            fraStato(4).Text = modMain.GetLocaleString(IDLingua, "str1547")
        Else
            fraStato(4).Text = modMain.GetLocaleString(IDLingua, "str1548") & VB6.Format(ModuloLineeSelezionatoAttivo, "00") & " - " & CentraleXMonitor.ModuliInput.Item("I" & VB6.Format(ModuloLineeSelezionatoAttivo, "00")).Nome
        End If
        CmdPerPagina(0).Visible = True
        ' Only DEFENDER moves buttons 0 and 2 apart and hides button 1, filling its place, and
        ' only DEFENDER shows the alarm state shape and its label. Other families keep these
        ' controls where they were.
        Select Case fmainform.FamigliaCentrale
            Case Pelromex.Utils.PanelFamily.DEFENDER
                CmdPerPagina(0).Left = VB6.TwipsToPixelsX(1900)
                CmdPerPagina(1).Visible = False
                CmdPerPagina(2).Left = VB6.TwipsToPixelsX(5400)
                shpStatoAllarme.Visible = True
                lblshpStatoAllarme.Visible = True
        End Select
        ' Button 2 is shown for every family, and buttons 3 and 4 are always hidden on this page.
        CmdPerPagina(2).Visible = True
        CmdPerPagina(3).Visible = False
        CmdPerPagina(4).Visible = False
        CmdPerPagina(0).Text = GetLocaleString(IDLingua, "str1965")
        ' Text is set even though DEFENDER hides this button.
        CmdPerPagina(1).Text = GetLocaleString(IDLingua, "str1966")
        CmdPerPagina(2).Text = GetLocaleString(IDLingua, "str1967")
		lblLegendA(0).Text = GetLocaleString(IDLingua, "str1575")
		lblLegendA(1).Text = GetLocaleString(IDLingua, "str1576")
		lblLegendA(2).Text = GetLocaleString(IDLingua, "str1578")
		lblLegendA(3).Text = GetLocaleString(IDLingua, "str1577")
		lblLegendA(4).Text = GetLocaleString(IDLingua, "str1579")
        ' FromOle reads the value as an OLE color, with red in the low byte and blue in the high
        ' byte. So &HFF is pure red and &H800000 is a dark blue, not the other way round as in
        ' HTML-style hex.
        shpStatoA(0).BorderColor = System.Drawing.ColorTranslator.FromOle(&H800000)
        shpStatoA(1).BorderColor = System.Drawing.ColorTranslator.FromOle(&H808000)
        shpStatoA(2).BorderColor = System.Drawing.ColorTranslator.FromOle(&H8000)
        shpStatoA(3).BorderColor = System.Drawing.ColorTranslator.FromOle(&H8080)
        shpStatoA(4).BorderColor = System.Drawing.ColorTranslator.FromOle(&H80FF)
        shpStatoA(5).BorderColor = System.Drawing.ColorTranslator.FromOle(&HFF)
        shpStatoA(6).BorderColor = System.Drawing.ColorTranslator.FromOle(&H80)
        shpStatoA(7).BorderColor = System.Drawing.ColorTranslator.FromOle(&H800080)
        ' A left of -20000 twips moves the frame outside the visible area without changing its
        ' Visible flag. fraStato(3) further down is both moved away and hidden.
        fraStato(0).Left = VB6.TwipsToPixelsX(-20000)
        fraStato(1).Top = VB6.TwipsToPixelsY(30)
        fraStato(2).Left = VB6.TwipsToPixelsX(30)
        ' Positions are converted to twips, added, and converted back. If fraStato(1) sits at 30
        ' twips with a height of 1000, fraStato(2) lands at 30 + 1000 + 50 = 1080 twips, leaving a
        ' 50-twip gap.
        fraStato(2).Top = VB6.TwipsToPixelsY(VB6.PixelsToTwipsY(fraStato(1).Top) + VB6.PixelsToTwipsY(fraStato(1).Height) + 50)
        fraStato(2).Visible = True
        fraStato(3).Left = VB6.TwipsToPixelsX(-20000)
        fraStato(3).Visible = False
        fraStato(4).Left = VB6.TwipsToPixelsX(30)
        fraStato(4).Visible = True
        ' fraStato(5) is placed from fraStato(2)'s new Top, so this line must run after
        ' fraStato(2) is positioned, or it would stack against a stale position.
        fraStato(5).Top = VB6.TwipsToPixelsY(VB6.PixelsToTwipsY(fraStato(2).Top) + VB6.PixelsToTwipsY(fraStato(2).Height) + 50)
        fraStato(5).Left = VB6.TwipsToPixelsX(30)
        fraStato(5).Visible = True
        fraLegendA.Visible = True
        ' The common layout is done at this point. SubPaginaGAttiva selects which sub-page
        ' SubPagina fills in, so the input page reopens on the sub-page stored in that field.
        SubPagina(SubPaginaGAttiva)
    End Sub
	
	' Aggiornamenti pagine grafiche
	
	Private Sub PaginaH()
        ' This mirrors PaginaG for output modules. Tab 7 is disabled instead of tab 6, and there
        ' is no base-model check.
        SSCmdPagine(0).Enabled = True
        SSCmdPagine(2).Enabled = True
        SSCmdPagine(3).Enabled = True
        SSCmdPagine(4).Enabled = True
        SSCmdPagine(5).Enabled = True
        SSCmdPagine(6).Enabled = True
        SSCmdPagine(7).Enabled = False
        Select Case fmainform.FamigliaCentrale
            Case Pelromex.Utils.PanelFamily.DEFENDER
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
        End Select
        Dim i As Short
        For i = 0 To 1 'per togliere i valori predefiniti non necessari
            ZoneRangeSSCommand(i).Visible = False
        Next
        For i = 0 To 63 'per togliere i valori predefiniti non necessari
            ObjFrame(i).Visible = False
        Next
        ' As on the input page, 0 gives a generic title, and module 5 is looked up with key "O05"
        ' in the output modules collection.
        If ModuloUsciteSelezionatoAttivo = 0 Then
            fraStato(4).Text = modMain.GetLocaleString(IDLingua, "str1549")
        Else
            fraStato(4).Text = modMain.GetLocaleString(IDLingua, "str1550") & VB6.Format(ModuloUsciteSelezionatoAttivo, "00") & " - " & CentraleXMonitor.ModuliOutput.Item("O" & VB6.Format(ModuloUsciteSelezionatoAttivo, "00")).Nome
        End If
        CmdPerPagina(0).Visible = True
        Select Case fmainform.FamigliaCentrale
            Case Pelromex.Utils.PanelFamily.DEFENDER
                CmdPerPagina(0).Left = VB6.TwipsToPixelsX(1900)
                CmdPerPagina(1).Visible = False
                CmdPerPagina(2).Left = VB6.TwipsToPixelsX(5400)
                shpStatoAllarme.Visible = True
                lblshpStatoAllarme.Visible = True
        End Select
        CmdPerPagina(2).Visible = True
        CmdPerPagina(3).Visible = False
        CmdPerPagina(4).Visible = False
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
        shpStatoA(2).BorderColor = System.Drawing.ColorTranslator.FromOle(&H8000)
        shpStatoA(3).BorderColor = System.Drawing.ColorTranslator.FromOle(&H8080)
        shpStatoA(4).BorderColor = System.Drawing.ColorTranslator.FromOle(&H80FF)
        shpStatoA(5).BorderColor = System.Drawing.ColorTranslator.FromOle(&HFF)
        shpStatoA(6).BorderColor = System.Drawing.ColorTranslator.FromOle(&H80)
        shpStatoA(7).BorderColor = System.Drawing.ColorTranslator.FromOle(&H800080)
        fraStato(0).Left = VB6.TwipsToPixelsX(-20000)
        fraStato(1).Top = VB6.TwipsToPixelsY(30)
        fraStato(2).Left = VB6.TwipsToPixelsX(30)
        ' The same stacking rule as on the input page applies: fraStato(1) must be placed before
        ' this line, and this line before fraStato(5).
        fraStato(2).Top = VB6.TwipsToPixelsY(VB6.PixelsToTwipsY(fraStato(1).Top) + VB6.PixelsToTwipsY(fraStato(1).Height) + 50)
        fraStato(2).Visible = True
        fraStato(3).Left = VB6.TwipsToPixelsX(-20000)
        fraStato(3).Visible = False
        fraStato(4).Left = VB6.TwipsToPixelsX(30)
        fraStato(4).Visible = True
        fraStato(5).Top = VB6.TwipsToPixelsY(VB6.PixelsToTwipsY(fraStato(2).Top) + VB6.PixelsToTwipsY(fraStato(2).Height) + 50)
        fraStato(5).Left = VB6.TwipsToPixelsX(30)
        fraStato(5).Visible = True
        fraLegendA.Visible = True
        ' SubPaginaHAttiva is kept apart from the input page's index, so each page remembers its
        ' own sub-page.
        SubPagina(SubPaginaHAttiva)
    End Sub
	
End Class
