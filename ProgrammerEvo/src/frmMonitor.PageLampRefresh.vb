Imports Microsoft.VisualBasic.Compatibility
Imports Pelromex.Utils


Partial Friend Class frmMonitor
    Inherits System.Windows.Forms.Form

#Region "Stati ."
    ''' <summary>
    ''' Refreshes the lamps of the page in PaginaAttiva from the status buffers on fmainform and
    ''' the area, line and output lists of CentraleXMonitor. It draws the area lamp first, then
    ''' one row of lamps per status buffer. IdZona is only read, and picks which group of 64
    ''' lamps is taken from the buffers.
    ''' </summary>
    Private Sub AggiornaStato(ByRef IdZona As Short)
        Dim IdCicloAree As Short
        Dim IdCicloMax As Short
        Dim IdCicloCorpo As Short
        Dim IdCicloTopMax As Short

        ' Val and Value are fixed at two characters. Mid past the end of a buffer gives a
        ' shorter string, which is padded with spaces, so the flag reads as 32, not 1. The
        ' lamps of a short buffer therefore stay off rather than Asc failing on an empty
        ' string.
        Dim Val As New VB6.FixedLengthString(2)
        ' Val and Value are both overwritten at every step of the row loop. Val takes the pair
        ' from the row buffer sMsg(i), which decides a lamp's colour. Value takes the pair at the
        ' same position from MonitorBuffer, which decides whether the lamp is enabled at all. Both
        ' are read through Left and Right, one character each, so the flag and the bitmask never
        ' mix.
        Dim Value As New VB6.FixedLengthString(2)
        ' VuotoVal holds the first digit of the session user code and is read again from fmainform
        ' at each use. The DEFENDER branches overwrite it with 1 after reading it, and the next
        ' read restores the code's digit. So the override never carries over from one area or one
        ' lamp to the next.
        Dim VuotoVal As Byte

        ' Area, Linea and Uscita each hold one entry fetched from the CentraleXMonitor collections
        ' by a key built from a 1-based, two-digit index. Every use below is guarded by a check
        ' against Nothing before any property is read.
        Dim Area As CArea
        Dim Linea As CLinea
        Dim Uscita As CUscita
        ' X counts the bits 0 to 7 of one status character, and Y carries the matching mask 2 ^ X,
        ' so a pair whose first lamp is k drives lamps k to k + 7. Y is reassigned before every
        ' test, because the same variable serves both the installed check on Value and the colour
        ' check on Val.
        Dim X As Short
        Dim Y As Short
        ' i first counts the 64 lamp slots when lamps are hidden on a page change, then becomes
        ' the row index. Each row reads its status from sMsg(i) and draws into the one shpStato
        ' array chosen by the Case i blocks.
        Dim i As Short
        ' j is a 1-based character position in every buffer. It steps by 2, so each step reads one
        ' flag character and one bitmask character.
        Dim j As Short
        ' k serves two loops: the area loop uses it as the area index 0 to 7, and the row loop
        ' reuses it as the first lamp index of the current pair. The row loop sets it again from j
        ' on every step, so no value from the area loop reaches the lamp numbers.
        Dim k As Short
        ' TopMax is the size of one lamp group and is used only to turn IdZona into the starting
        ' character position.
        Dim TopMax As Short
        ' sMsg holds ten strings, indices 0 to 9. Rows take 0 to 8, and index 9 receives
        ' MonitorCentraleStatoAree on every page that the Select Case below handles.
        Dim sMsg(9) As String
        ' IdColTopMax bounds the character position j, not a lamp count. A value of 2n lets j take
        ' 1, 3, ..., 2n - 1, which is n pairs and 8n lamps. So 4 gives 16 lamps, 8 gives 32, 12
        ' gives 48 and 16 gives 64.
        Dim IdColTopMax As Short
        Dim IdCicloInizio As Short
        ' IdRigheMax keeps its default of 0 when no page case assigns it, for example page 1 on a
        ' panel family other than DEFENDER. The row loop then draws no rows, while the area loop
        ' above it still runs.
        Dim IdRigheMax As Short
        ' MonitorBuffer holds the installed mask for the active page and is read with the same j
        ' as the row buffer. Bit X of one pair therefore enables lamp k + X in MonitorBuffer and
        ' colours that same lamp in sMsg(i).
        Dim MonitorBuffer As String = ""


        ' 64 lamps per group, matching the shpStato arrays, which run from 0 to 63.
        TopMax = 64


        'Cancellazione Shape in Stato se Cambia Pagina
        If PaginaAttiva <> OldPaginaAttiva Then
            ' Without this, lamps from the previous page would stay on screen. Each page below
            ' shows again only the lamps it draws.
            For i = 0 To 63
                ' Only visibility is reset here. Fill colour, width and border keep their old
                ' values until a page draws the lamp again. Every page that draws a lamp sets its
                ' width on the draw that shows it and sets its fill on each refresh.
                shpStato1(i).Visible = False
                shpStato2(i).Visible = False
                shpStato3(i).Visible = False
                shpStato4(i).Visible = False
                shpStato5(i).Visible = False
                shpStato6(i).Visible = False
                shpStato7(i).Visible = False
                shpStato8(i).Visible = False
                shpStato9(i).Visible = False
                shpStato10(i).Visible = False
            Next i

            ' Area lamps are hidden too, and the area loop shows the first one again.
            For i = 0 To Costanti.NMAX_AREE_PROTOCOLLO - 1
                shpStatoA(i).Visible = False
            Next i

            ' Remembering the page makes the clearing run once per page change, not on every
            ' refresh.
            OldPaginaAttiva = PaginaAttiva
        End If


        ' Each page sets the number of rows to draw (IdRigheMax) and where the last pair
        ' starts (IdColTopMax). It puts one buffer per row in sMsg(0) to sMsg(8), the area
        ' states in sMsg(9) and the installed mask in MonitorBuffer. Only rows 0 to IdRigheMax
        ' - 1 are drawn, and each needs a matching Case i below. Every empty sMsg entry lies
        ' at or beyond IdRigheMax.
        Select Case PaginaAttiva

            ' The page numbers 1 to 7 decide which buffers fill the rows. A number outside that
            ' range matches no case, which leaves IdRigheMax at 0 and MonitorBuffer empty, so no
            ' row lamp is drawn.
            Case 1 'Centrale
                'Nome Modulo e Visibilita' per Centrale
                Select Case modCE64.fmainform.FamigliaCentrale
                    ' The DEFENDER family is the only one handled on the central page. The row
                    ' loop repeats the same family test, so a new family has to be added in both
                    ' Select Case blocks to draw anything.
                    Case PanelFamily.DEFENDER
                        IdCicloAree = 1
                        IdCicloMax = 2
                        IdCicloCorpo = 0
                        IdCicloTopMax = Costanti.NMAX_MPE \ 8
                        IdColTopMax = 4
                        ' IdColTopMax 4 and IdRigheMax 4 make a grid of two pairs by four rows:
                        ' lamps 0 to 15 in each of shpStato1 to shpStato4.
                        IdRigheMax = 4

                        ' The row buffers and MonitorBuffer all go through InvertiStringa, so
                        ' they are read at the same character positions and their bits line up
                        ' lamp by lamp.
                        sMsg(0) = InvertiStringa(ModCE64.fmainform.MonitorModuloAusiliariTamper)
                        sMsg(1) = InvertiStringa(ModCE64.fmainform.MonitorModuloAusiliariSovraccarico)
                        sMsg(2) = InvertiStringa(ModCE64.fmainform.MonitorModuloAusiliariAnomalie)
                        sMsg(3) = InvertiStringa(ModCE64.fmainform.MonitorModuloAusiliariEscluso)
                        sMsg(4) = InvertiStringa(ModCE64.fmainform.MonitorModuloAusiliariSupervisione)
                        sMsg(5) = InvertiStringa(ModCE64.fmainform.MonitorModuloAusiliariBatteryLow)
                        sMsg(6) = ""
                        sMsg(7) = ""
                        sMsg(8) = ""
                        ' On every page, sMsg(9) is copied without InvertiStringa. The area loop
                        ' reads it at positions 2 * k + 1 rather than at j, so its layout does not
                        ' depend on the row buffers.
                        sMsg(9) = ModCE64.fmainform.MonitorCentraleStatoAree
                        ' A lamp is enabled only where its bit is set in this mask, at the
                        ' same pair position as in the row buffers.
                        MonitorBuffer = InvertiStringa(ModCE64.fmainform.MonitorModuloAusiliariInstallato)
                End Select


            Case 2 'Linee
                IdCicloAree = 1
                IdCicloMax = 2
                IdCicloCorpo = 2
                IdCicloTopMax = Costanti.NMAX_LINEE
                IdColTopMax = 16
                ' IdColTopMax 16 and IdRigheMax 8 make the largest grid: eight pairs, lamps 0 to
                ' 63, across eight rows. That reaches the top index of the shpStato and ObjFrame
                ' arrays.
                IdRigheMax = 8

                ' Line buffers are taken as they come, without InvertiStringa. The row loop
                ' instead maps their pairs to lamps in swapped order.
                sMsg(0) = ModCE64.fmainform.MonitorLineeLineeInAllarme
                sMsg(1) = ModCE64.fmainform.MonitorLineeTamper
                sMsg(2) = ModCE64.fmainform.MonitorLineeInserite
                sMsg(3) = ModCE64.fmainform.MonitorLineeLineeAperte ' VARCENTR:MonLineeDiscordant + MonLineeAperte
                sMsg(4) = ModCE64.fmainform.MonitorLineeEscluse
                sMsg(5) = ModCE64.fmainform.MonitorLineeInTest
                sMsg(6) = ModCE64.fmainform.MonitorLineeTempoUscita
                sMsg(7) = ModCE64.fmainform.MonitorLineeTempoIngresso
                sMsg(8) = ""
                sMsg(9) = ModCE64.fmainform.MonitorCentraleStatoAree
                ' A line lamp needs its bit in MonitorLineeInstallate and must then pass the area
                ' checks in the row loop. If either fails, the lamp stays disabled and grey.
                MonitorBuffer = ModCE64.fmainform.MonitorLineeInstallate

            Case 3 'Uscite
                IdCicloAree = 1
                IdCicloMax = 2
                IdCicloCorpo = 2
                IdCicloTopMax = Costanti.NMAX_USCITE \ 8
                ' 12 gives 6 pairs for outputs 1 to 48; three rows are drawn: Attive, Escluse
                ' and AttiveM.
                IdColTopMax = 12
                IdRigheMax = 3

                ' Output buffers, like the line buffers, are not passed through InvertiStringa and
                ' rely on the swapped pair order in the row loop.
                sMsg(0) = ModCE64.fmainform.MonitorUsciteAttive
                sMsg(1) = ModCE64.fmainform.MonitorUsciteEscluse
                sMsg(2) = ModCE64.fmainform.MonitorUsciteAttiveM
                sMsg(3) = ""
                sMsg(4) = ""
                sMsg(5) = ""
                sMsg(6) = ""
                sMsg(7) = ""
                sMsg(8) = ""
                sMsg(9) = ModCE64.fmainform.MonitorCentraleStatoAree
                ' An output lamp needs its bit in MonitorUsciteInstallate and must then pass an
                ' area check. That check differs from the lines page: it has the &HFF case and no
                ' dependency test.
                MonitorBuffer = ModCE64.fmainform.MonitorUsciteInstallate 'VARCENTR:MonUsciteInstallate

            Case 4 ' Tastiere
                IdCicloAree = 1
                IdCicloMax = 2
                IdCicloCorpo = 1
                IdCicloTopMax = Costanti.NMAX_TASTIERE \ 8
                IdColTopMax = 4
                ' Two pairs by four rows: keypad lamps 0 to 15 in shpStato1 to shpStato4, the same
                ' grid as the DEFENDER central page.
                IdRigheMax = 4

                ' Module pages pass every row buffer and the installed mask through
                ' InvertiStringa, as the DEFENDER central page does. The row loop then maps their
                ' pairs straight, without the swap used for lines and outputs.
                sMsg(0) = InvertiStringa(ModCE64.fmainform.MonitorModuloTastiereTamper)
                sMsg(1) = InvertiStringa(ModCE64.fmainform.MonitorModuloTastiereSovraccarico)
                sMsg(2) = InvertiStringa(ModCE64.fmainform.MonitorModuloTastiereAnomalie)
                sMsg(3) = InvertiStringa(ModCE64.fmainform.MonitorModuloTastiereEscluso)
                sMsg(4) = InvertiStringa(ModCE64.fmainform.MonitorModuloTastiereSupervisione)
                sMsg(5) = InvertiStringa(ModCE64.fmainform.MonitorModuloTastiereBatteryLow)
                sMsg(6) = ""
                sMsg(7) = ""
                sMsg(8) = ""
                sMsg(9) = ModCE64.fmainform.MonitorCentraleStatoAree
                ' On module pages the installed mask alone enables a lamp. No area check is made,
                ' so the session user code is not read for these lamps.
                MonitorBuffer = InvertiStringa(ModCE64.fmainform.MonitorModuloTastiereInstallato)

            Case 5 'Inseritori
                IdCicloAree = 1
                IdCicloMax = 2
                IdCicloCorpo = 1
                IdCicloTopMax = Costanti.NMAX_INSERITORI \ 8
                IdColTopMax = 4
                ' The same two-by-four grid as the keypad page, lamps 0 to 15.
                IdRigheMax = 4

                sMsg(0) = InvertiStringa(ModCE64.fmainform.MonitorModuloInseritoriTamper)
                sMsg(1) = InvertiStringa(ModCE64.fmainform.MonitorModuloInseritoriSovraccarico)
                sMsg(2) = InvertiStringa(ModCE64.fmainform.MonitorModuloInseritoriAnomalie)
                sMsg(3) = InvertiStringa(ModCE64.fmainform.MonitorModuloInseritoriEscluso)
                sMsg(4) = InvertiStringa(ModCE64.fmainform.MonitorModuloInseritoriSupervisione)
                sMsg(5) = InvertiStringa(ModCE64.fmainform.MonitorModuloInseritoriBatteryLow)
                sMsg(6) = ""
                sMsg(7) = ""
                sMsg(8) = ""
                sMsg(9) = ModCE64.fmainform.MonitorCentraleStatoAree
                MonitorBuffer = InvertiStringa(ModCE64.fmainform.MonitorModuloInseritoriInstallato)

            Case 6 'Moduli Linee
                IdCicloAree = 1
                IdCicloMax = 2
                IdCicloCorpo = 0
                ' 8 gives 4 pairs, so modules 1 to 32.
                IdCicloTopMax = Costanti.NMAX_MODULI_INPUT \ 8 + 1
                IdColTopMax = 8
                ' Four pairs by four rows: lamps 0 to 31 in each of shpStato1 to shpStato4.
                IdRigheMax = 4

                sMsg(0) = InvertiStringa(ModCE64.fmainform.MonitorModuloLineeTamper)
                sMsg(1) = InvertiStringa(ModCE64.fmainform.MonitorModuloLineeSovraccarico)
                sMsg(2) = InvertiStringa(ModCE64.fmainform.MonitorModuloLineeAnomalie)
                sMsg(3) = InvertiStringa(ModCE64.fmainform.MonitorModuloLineeEscluso)
                sMsg(4) = InvertiStringa(ModCE64.fmainform.MonitorModuloLineeSupervisione)
                sMsg(5) = InvertiStringa(ModCE64.fmainform.MonitorModuloLineeBatteryLow)
                sMsg(6) = ""
                sMsg(7) = ""
                sMsg(8) = ""
                sMsg(9) = ModCE64.fmainform.MonitorCentraleStatoAree
                MonitorBuffer = InvertiStringa(ModCE64.fmainform.MonitorModuloLineeInstallato)

            Case 7 'Moduli Uscita
                IdCicloAree = 1
                IdCicloMax = 2
                IdCicloCorpo = 0
                IdCicloTopMax = Costanti.NMAX_MODULI_OUTPUT \ 8
                IdColTopMax = 4
                ' Two pairs by four rows, lamps 0 to 15, as on the keypad page.
                IdRigheMax = 4

                sMsg(0) = InvertiStringa(ModCE64.fmainform.MonitorModuloUsciteTamper)
                sMsg(1) = InvertiStringa(ModCE64.fmainform.MonitorModuloUsciteSovraccarico)
                sMsg(2) = InvertiStringa(ModCE64.fmainform.MonitorModuloUsciteAnomalie)
                sMsg(3) = InvertiStringa(ModCE64.fmainform.MonitorModuloUsciteEscluso)
                sMsg(4) = InvertiStringa(ModCE64.fmainform.MonitorModuloUsciteSupervisione)
                sMsg(5) = InvertiStringa(ModCE64.fmainform.MonitorModuloUsciteBatteryLow)
                sMsg(6) = ""
                sMsg(7) = ""
                sMsg(8) = ""
                sMsg(9) = ModCE64.fmainform.MonitorCentraleStatoAree
                MonitorBuffer = InvertiStringa(ModCE64.fmainform.MonitorModuloUsciteInstallato)

        End Select



        ' Each pass first decides ObjFrameA(k).Enabled from the user code. It then applies the
        ' layout step, which can switch the frame off again, and only after that picks the lamp
        ' colour from the final Enabled value. Putting the colour step before the layout step
        ' would let frames 1 to 7 reach the code that reads sMsg(9) at their positions.
        For k = 0 To 7
            ' VuotoVal is the first character of the session user code. CByte raises an
            ' exception if it is not a number, including when the code is empty. The value 9
            ' enables every defined area; any other value is taken as the one area number the
            ' user may see.
            VuotoVal = CByte(Strings.Left(fmainform.CodiceUtenteSessione, 1))

            If VuotoVal = 9 Then
                ' The If operator evaluates only the branch it returns, so Item runs only after
                ' Contains has found the key, and a missing key gives Nothing. Keys are two digits
                ' and 1-based: k = 0 looks up "A01" and k = 7 looks up "A08".
                Area = If(CentraleXMonitor.Aree.Contains("A" & VB6.Format(k + 1, "00")), CentraleXMonitor.Aree.Item("A" & VB6.Format(k + 1, "00")), Nothing)
                If Not Area Is Nothing Then
                    If Area.Definita Then
                        ' With full visibility, only defined areas with Dipendenza 0 are
                        ' enabled; an area with any Dipendenza bit set stays disabled.
                        If Area.Dipendenza = 0 Then
                            ObjFrameA(k).Enabled = True
                        Else
                            ObjFrameA(k).Enabled = False
                        End If
                    Else
                        ' An area that exists but is not Definita is disabled, whatever its
                        ' Dipendenza holds.
                        ObjFrameA(k).Enabled = False
                    End If
                Else
                    ObjFrameA(k).Enabled = False
                End If

            Else
                ' DEFENDER panels always use area 1 for users without full visibility, whatever
                ' their code says.
                If fmainform.FamigliaCentrale = PanelFamily.DEFENDER Then
                    VuotoVal = 1
                End If

                ' Without full visibility, only the user's own area frame is enabled: VuotoVal
                ' 3 leaves only frame index 2.
                If k = VuotoVal - 1 Then
                    ' A first digit of 1 to 8 enables frame 0 to 7. A first digit of 0 gives
                    ' VuotoVal - 1 = -1, which no k matches, so every frame stays disabled. The
                    ' literal 1 is an Integer, so the subtraction is done in Integer and 0 - 1
                    ' gives -1 without a Byte overflow.
                    ObjFrameA(k).Enabled = True
                Else
                    ObjFrameA(k).Enabled = False
                End If

            End If

            ' Only frame 0 is laid out and shown. Frames 1 to 7 are hidden and disabled here,
            ' overriding the result above, so only the first area lamp can light.
            If k = 0 Then
                ' The caption of fraStato(5) comes from locale string 1609 in the current
                ' IDLingua. It is written only on the pass with k = 0, and only when it differs,
                ' like the geometry checks that follow.
                If fraStato(5).Text <> GetLocaleString(IDLingua, "str" & "1609") Then fraStato(5).Text = GetLocaleString(IDLingua, "str" & "1609")

                ' Geometry is compared in twips and written only when it differs, so a refresh
                ' that changes nothing leaves the frame as it is.
                If VB6.PixelsToTwipsX(ObjFrameA(k).Left) <> 3005 Then ObjFrameA(k).Left = VB6.TwipsToPixelsX(3005)
                If VB6.PixelsToTwipsX(ObjFrameA(k).Width) <> 3005 Then ObjFrameA(k).Width = VB6.TwipsToPixelsX(3005)

                ' Frame 0 is captioned from locale string 1969, so a change of IDLingua shows on
                ' the next refresh without reopening the form.
                If ObjFrameA(k).Text <> GetLocaleString(IDLingua, "str" & "1969") Then ObjFrameA(k).Text = GetLocaleString(IDLingua, "str" & "1969") '"Stato Centrale"

                If VB6.PixelsToTwipsX(shpStatoA(k).Width) <> 2755 Then shpStatoA(k).Width = VB6.TwipsToPixelsX(2755)
                If VB6.PixelsToTwipsY(shpStatoA(k).Height) <> 200 Then shpStatoA(k).Height = VB6.TwipsToPixelsY(200)
                If VB6.PixelsToTwipsY(shpStatoA(k).Top) <> 100 Then shpStatoA(k).Top = VB6.TwipsToPixelsY(100)
                ' Making shpStatoA(0) visible here undoes, on the very next refresh, the hiding
                ' done on a page change. The other area lamps stay hidden, because frames 1 to 7
                ' never reach this block.
                If shpStatoA(k).Visible = False Then shpStatoA(k).Visible = True
                If shpStatoA(k).BorderWidth <> 2 Then shpStatoA(k).BorderWidth = 2
            Else
                ObjFrameA(k).Visible = False
                ObjFrameA(k).Enabled = False
            End If

            If ObjFrameA(k).Enabled Then
                ' sMsg(9) holds two characters per area: area k uses positions 2 * k + 1 and 2
                ' * k + 2, so area 0 uses characters 1-2 and area 3 uses 7-8. The first must
                ' be Chr(1) before the state is read. sMsg(9) is a plain string, so it must
                ' hold at least 2 * k + 2 characters for an enabled area. Past the end, Left
                ' returns an empty string and Asc raises an exception.
                If Asc(Strings.Left(Mid(sMsg(9), 2 * k + 1, 2), 1)) = 1 Then
                    ' And 127 strips bit 7, which carries the alarm flag read below, so the
                    ' area state compares the same whether or not an alarm is active.
                    Select Case Asc(Strings.Right(Mid(sMsg(9), 2 * k + 1, 2), 1)) And 127
                        ' After And 127 the value lies between 0 and 127. A value of 0 marks a
                        ' defined area that is disarmed and greys the lamp.
                        Case 0, 128 ' Definita e disinserita
                            If Not shpStatoA(k).FillColor.Equals(System.Drawing.SystemColors.Control) Then shpStatoA(k).FillColor = System.Drawing.SystemColors.Control
                        ' Values 1 to 32 light the lamp light green, &H80FF80. A state character
                        ' of 145 (128 + 17) masks to 17 and lands here, while its bit 7 is read
                        ' separately for the alarm lamp.
                        Case 1 To 32 ' Definita e inserita parzialmente
                            ' ColorTranslator OLE values are laid out as &HBBGGRR, so &HFF is
                            ' red, &HFF00 green and &HFF0000 blue. This holds for every colour
                            ' literal in this method.
                            If ColorTranslator.ToOle(shpStatoA(k).FillColor) <> &H80FF80 Then shpStatoA(k).FillColor = ColorTranslator.FromOle(&H80FF80)
                        ' A value of 33 lights full green, &HFF00. A character of 161 (128 + 33)
                        ' also lands here once bit 7 is stripped.
                        Case 33 ' Area Inserita Totalmente
                            If ColorTranslator.ToOle(shpStatoA(k).FillColor) <> &HFF00 Then shpStatoA(k).FillColor = ColorTranslator.FromOle(&HFF00)
                        ' A value of 35 lights orange, &H80FF, with red at FF and green at 80. The
                        ' alarm lamp uses the same colour.
                        Case 35
                            If ColorTranslator.ToOle(shpStatoA(k).FillColor) <> &H80FF Then shpStatoA(k).FillColor = ColorTranslator.FromOle(&H80FF)
                        ' A value of 36 lights the area lamp yellow, &HFFFF.
                        Case 36 ' Allarme Inserita Parzialmente
                            If ColorTranslator.ToOle(shpStatoA(k).FillColor) <> &HFFFF Then shpStatoA(k).FillColor = ColorTranslator.FromOle(&HFFFF)
                        ' A value of 38 lights dark green, &H8000, the same fill the row lamps use
                        ' for excluded items on every page.
                        Case 38 ' Area Allarme Disinserita
                            If ColorTranslator.ToOle(shpStatoA(k).FillColor) <> &H8000 Then shpStatoA(k).FillColor = ColorTranslator.FromOle(&H8000)
                        ' Every other masked value, such as 34, 37 or anything from 39 to 127,
                        ' greys the lamp, so an unknown state never shows a colour.
                        Case Else
                            If Not shpStatoA(k).FillColor.Equals(System.Drawing.SystemColors.Control) Then shpStatoA(k).FillColor = System.Drawing.SystemColors.Control
                    End Select

                    ' SOLO PER XN
                    If fmainform.FamigliaCentrale = PanelFamily.DEFENDER Then
                        ' The alarm bit is always taken from the first pair (characters 1 and
                        ' 2), whichever k is being drawn.
                        If (Asc(Strings.Right(Mid(sMsg(9), 1, 2), 1)) And 128) <> 0 Then ' allarme attivo
                            ' shpStatoAllarme is written only on DEFENDER panels and only while an
                            ' area frame is enabled. Only frame 0 can be enabled, so the pair read
                            ' here is the one k = 0 already uses. A state character of 161 has bit
                            ' 7 set, so the area lamp turns green and the alarm lamp orange at
                            ' once.
                            If ColorTranslator.ToOle(shpStatoAllarme.FillColor) <> &H80FF Then shpStatoAllarme.FillColor = ColorTranslator.FromOle(&H80FF)
                        Else
                            ' Both branches write the alarm lamp on every DEFENDER refresh with
                            ' valid data, so it follows the current bit and goes back to grey as
                            ' soon as the bit clears.
                            If Not shpStatoAllarme.FillColor.Equals(System.Drawing.SystemColors.Control) Then shpStatoAllarme.FillColor = System.Drawing.SystemColors.Control
                        End If
                    End If

                Else
                    ' Area data not flagged valid greys the area lamp.
                    If Not shpStatoA(k).FillColor.Equals(System.Drawing.SystemColors.Control) Then shpStatoA(k).FillColor = System.Drawing.SystemColors.Control

                    ' SOLO PER XN
                    If fmainform.FamigliaCentrale = PanelFamily.DEFENDER Then
                        ' Here the first character is not exactly 1, yet bit 64 of it still
                        ' lights the alarm lamp. A flag byte of 65 (64 + 1) counts as invalid
                        ' area data but marks the alarm.
                        If (Asc(Strings.Left(Mid(sMsg(9), 2 * k + 1, 2), 1)) And 64) <> 0 Then ' modulo scollegato
                            ' With invalid area data the alarm lamp shows the same orange, &H80FF,
                            ' as a real alarm, so the two causes look alike on screen. The area
                            ' lamp beside it is grey in this case.
                            If ColorTranslator.ToOle(shpStatoAllarme.FillColor) <> &H80FF Then shpStatoAllarme.FillColor = ColorTranslator.FromOle(&H80FF)
                        Else
                            ' A flag character without bit 64, such as 0 or 2, greys the alarm
                            ' lamp together with the area lamp.
                            If Not shpStatoAllarme.FillColor.Equals(System.Drawing.SystemColors.Control) Then shpStatoAllarme.FillColor = System.Drawing.SystemColors.Control
                        End If
                    End If
                End If
            Else
                ' A disabled area frame always shows a grey lamp.
                If Not shpStatoA(k).FillColor.Equals(System.Drawing.SystemColors.Control) Then shpStatoA(k).FillColor = System.Drawing.SystemColors.Control
            End If

        Next k



        ' The start is the 1-based position of the first character pair for this group. Each
        ' group of 64 lamps takes 8 pairs of two characters, so IdZona 0 starts at 1 and
        ' IdZona 1 at 64 * 2 \ 8 + 1 = 17. When the start lies beyond IdColTopMax, the column
        ' loop does not run and no row lamp on the page is updated.
        IdCicloInizio = ((IdZona * TopMax) * 2 \ 8) + 1

        ' IdZona must be 0 or more. A negative value gives a start below 1, and Mid rejects a
        ' start below 1 with an exception. Rows run outer and pairs inner, so each installed pair
        ' is checked again for every row. The enabled result depends only on j, X and the
        ' collections, so it comes out the same in every row of one refresh.
        For i = 0 To IdRigheMax - 1
            ' Each step reads one pair of characters. The first must be exactly Chr(1) for the
            ' pair to count, and the second is a bitmask for 8 lamps, with bit X driving lamp
            ' k + X. IdColTopMax is the position of the last pair's first character, so 16
            ' means 8 pairs and 64 lamps. Lamps and frames are indexed only up to 63, so it
            ' must not go above 16.
            For j = IdCicloInizio To IdColTopMax Step 2

                ' Val takes the pair from the row buffer and decides the colour. Value, set inside
                ' each page case, takes the pair at the same j from MonitorBuffer and decides
                ' Enabled. For j = 3 both read characters 3 and 4.
                Val.Value = Mid(sMsg(i), j, 2)
                ' The page that chose the buffers is tested again here to choose how pairs map to
                ' lamps and how lamps are enabled. Both Select Case blocks must therefore list the
                ' same pages.
                Select Case PaginaAttiva

                    Case 1 'Centrale
                        ' Other families match nothing here, but their IdRigheMax is 0, so the row
                        ' loop never gets this far for them.
                        Select Case modCE64.fmainform.FamigliaCentrale
                            Case PanelFamily.DEFENDER

                                ' Straight mapping as on the module pages; the two pairs give
                                ' lamps 0 to 15.
                                k = ((j - 1) \ 2) * 8

                                ' The installed pair is read once per j and serves all eight
                                ' values of X.
                                Value.Value = Mid(MonitorBuffer, j, 2)

                                For X = 0 To 7
                                    ' The flag of Value is the same for every X. When the
                                    ' installed pair is not flagged valid, all eight frames of the
                                    ' pair are disabled together.
                                    If Asc(Strings.Left(Value.Value, 1)) = 1 Then
                                        ' 2 ^ X is a Double, and assigning it to the Short Y
                                        ' gives masks 1 to 128 for X 0 to 7.
                                        Y = 2 ^ X

                                        ' An installed character of 5 has bits 0 and 2 set. With k
                                        ' = 0, only ObjFrame(0) and ObjFrame(2) are enabled, and
                                        ' the other six lamps of the pair show grey.
                                        If (Asc(Strings.Right(Value.Value, 1)) And Y) = Y Then
                                            ObjFrame(k + X).Enabled = True
                                        Else
                                            ObjFrame(k + X).Enabled = False
                                        End If
                                    Else
                                        ObjFrame(k + X).Enabled = False
                                    End If

                                    ' Row i reads sMsg(i): tamper, overload, anomalies,
                                    ' excluded. A lamp lights only when it is enabled and its
                                    ' bit is set with the pair flagged valid.
                                    Select Case i
                                        Case 0
                                            ' Size and border are set only on the draw that
                                            ' makes a lamp visible again, which is the first
                                            ' draw after a page change.
                                            If shpStato1(k + X).Visible = False Then
                                                shpStato1(k + X).Width = VB6.TwipsToPixelsX(150)
                                                shpStato1(k + X).BorderWidth = 1
                                                shpStato1(k + X).Visible = True
                                            End If

                                            ' Row 0 on the central page is tamper and lights dark
                                            ' red, &H80, which has red at 80 and no green or blue.
                                            If ObjFrame(k + X).Enabled Then
                                                If Asc(Strings.Left(Val.Value, 1)) = 1 Then
                                                    Y = 2 ^ X
                                                    If (Asc(Strings.Right(Val.Value, 1)) And Y) = Y Then
                                                        ' Val holding Chr(1) then Chr(3) lights lamps k and
                                                        ' k + 1 dark red, where those lamps are enabled, and
                                                        ' greys lamps k + 2 to k + 7.
                                                        If ColorTranslator.ToOle(shpStato1(k + X).FillColor) <> &H80 Then shpStato1(k + X).FillColor = ColorTranslator.FromOle(&H80)
                                                    Else
                                                        If Not shpStato1(k + X).FillColor.Equals(System.Drawing.SystemColors.Control) Then shpStato1(k + X).FillColor = System.Drawing.SystemColors.Control
                                                    End If
                                                Else
                                                    ' A row pair whose flag is not Chr(1), including a
                                                    ' short buffer padded with spaces, greys every lamp
                                                    ' of the pair.
                                                    If Not shpStato1(k + X).FillColor.Equals(System.Drawing.SystemColors.Control) Then shpStato1(k + X).FillColor = System.Drawing.SystemColors.Control
                                                End If
                                            Else
                                                ' A disabled lamp is grey whatever the row data
                                                ' says. On this page its border stays at the 1 set
                                                ' when it was shown.
                                                If Not shpStato1(k + X).FillColor.Equals(System.Drawing.SystemColors.Control) Then shpStato1(k + X).FillColor = System.Drawing.SystemColors.Control
                                            End If

                                        Case 1
                                            ' Row 1 is overload, from sMsg(1), and lights red,
                                            ' &HFF.
                                            If shpStato2(k + X).Visible = False Then
                                                shpStato2(k + X).Width = VB6.TwipsToPixelsX(150)
                                                shpStato2(k + X).BorderWidth = 1
                                                shpStato2(k + X).Visible = True
                                            End If

                                            If ObjFrame(k + X).Enabled Then
                                                If Asc(Strings.Left(Val.Value, 1)) = 1 Then
                                                    Y = 2 ^ X
                                                    If (Asc(Strings.Right(Val.Value, 1)) And Y) = Y Then
                                                        If ColorTranslator.ToOle(shpStato2(k + X).FillColor) <> &HFF Then shpStato2(k + X).FillColor = ColorTranslator.FromOle(&HFF)
                                                    Else
                                                        If Not shpStato2(k + X).FillColor.Equals(System.Drawing.SystemColors.Control) Then shpStato2(k + X).FillColor = System.Drawing.SystemColors.Control
                                                    End If
                                                Else
                                                    If Not shpStato2(k + X).FillColor.Equals(System.Drawing.SystemColors.Control) Then shpStato2(k + X).FillColor = System.Drawing.SystemColors.Control
                                                End If
                                            Else
                                                If Not shpStato2(k + X).FillColor.Equals(System.Drawing.SystemColors.Control) Then shpStato2(k + X).FillColor = System.Drawing.SystemColors.Control
                                            End If

                                        Case 2
                                            ' Row 2 is anomalies, from sMsg(2), and lights yellow,
                                            ' &HFFFF.
                                            If shpStato3(k + X).Visible = False Then
                                                shpStato3(k + X).Width = VB6.TwipsToPixelsX(150)
                                                shpStato3(k + X).BorderWidth = 1
                                                shpStato3(k + X).Visible = True
                                            End If

                                            If ObjFrame(k + X).Enabled Then
                                                If Asc(Strings.Left(Val.Value, 1)) = 1 Then
                                                    Y = 2 ^ X
                                                    If (Asc(Strings.Right(Val.Value, 1)) And Y) = Y Then
                                                        If ColorTranslator.ToOle(shpStato3(k + X).FillColor) <> &HFFFF Then shpStato3(k + X).FillColor = ColorTranslator.FromOle(&HFFFF)
                                                    Else
                                                        If Not shpStato3(k + X).FillColor.Equals(System.Drawing.SystemColors.Control) Then shpStato3(k + X).FillColor = System.Drawing.SystemColors.Control
                                                    End If
                                                Else
                                                    If Not shpStato3(k + X).FillColor.Equals(System.Drawing.SystemColors.Control) Then shpStato3(k + X).FillColor = System.Drawing.SystemColors.Control
                                                End If
                                            Else
                                                If Not shpStato3(k + X).FillColor.Equals(System.Drawing.SystemColors.Control) Then shpStato3(k + X).FillColor = System.Drawing.SystemColors.Control
                                            End If

                                        Case 3
                                            ' Row 3 is excluded, from sMsg(3), and lights dark
                                            ' green, &H8000.
                                            If shpStato4(k + X).Visible = False Then
                                                shpStato4(k + X).Width = VB6.TwipsToPixelsX(150)
                                                shpStato4(k + X).BorderWidth = 1
                                                shpStato4(k + X).Visible = True
                                            End If

                                            If ObjFrame(k + X).Enabled Then
                                                If Asc(Strings.Left(Val.Value, 1)) = 1 Then
                                                    Y = 2 ^ X
                                                    If (Asc(Strings.Right(Val.Value, 1)) And Y) = Y Then
                                                        If ColorTranslator.ToOle(shpStato4(k + X).FillColor) <> &H8000 Then shpStato4(k + X).FillColor = ColorTranslator.FromOle(&H8000)
                                                    Else
                                                        If Not shpStato4(k + X).FillColor.Equals(System.Drawing.SystemColors.Control) Then shpStato4(k + X).FillColor = System.Drawing.SystemColors.Control
                                                    End If
                                                Else
                                                    If Not shpStato4(k + X).FillColor.Equals(System.Drawing.SystemColors.Control) Then shpStato4(k + X).FillColor = System.Drawing.SystemColors.Control
                                                End If
                                            Else
                                                If Not shpStato4(k + X).FillColor.Equals(System.Drawing.SystemColors.Control) Then shpStato4(k + X).FillColor = System.Drawing.SystemColors.Control
                                            End If

                                    End Select

                                Next X

                        End Select


                    ' Lines map pairs to lamp bases in swapped order, so within each two pairs the
                    ' first holds the higher eight lamps. Characters 1 and 2 drive lamps 8 to 15,
                    ' and characters 3 and 4 drive lamps 0 to 7.
                    Case 2 'Linee
                        ' The pair number is (j - 1) \ 2 + 1, so j = 1, 3, 5, ..., 15 gives pairs
                        ' 1 to 8. IdColTopMax 16 reaches all eight cases.
                        Select Case ((j - 1) \ 2) + 1 ' Gestire i campi a salti y j = 1, 3, 5, 7

                            Case 1
                                ' For j = 1, pair 1 has base 8: bit 0 of the first pair is lamp 8,
                                ' line "L09".
                                k = 1 * 8

                            Case 2
                                ' For j = 3, pair 2 has base 0: bit 0 of the second pair is lamp
                                ' 0, line "L01".
                                k = 0 * 8

                            Case 3
                                ' Pairs 3 and 4 cover lamps 24 to 31 and 16 to 23, in the same
                                ' swapped order.
                                k = 3 * 8

                            Case 4
                                k = 2 * 8

                            Case 5
                                k = 5 * 8

                            Case 6
                                k = 4 * 8

                            Case 7
                                k = 7 * 8

                            Case 8
                                ' Pair 8 (j = 15) gives base 48, lamps 48 to 55, and pair 7 gives
                                ' 56 to 63, the top of the arrays.
                                k = 6 * 8

                        End Select


                        ' The installed pair is read at the same j and applied with the same
                        ' swapped base, so the mask and the row data stay aligned lamp by lamp.
                        Value.Value = Mid(MonitorBuffer, j, 2)

                        For X = 0 To 7
                            If Asc(Strings.Left(Value.Value, 1)) = 1 Then
                                Y = 2 ^ X

                                ' The area checks below run only for a line whose installed bit is
                                ' set. A line that is not installed is disabled without any
                                ' lookup.
                                If (Asc(Strings.Right(Value.Value, 1)) And Y) = Y Then
                                    'GESTIONE AREA
                                    VuotoVal = CByte(Strings.Left(fmainform.CodiceUtenteSessione, 1))

                                    ' Keys are two digits and 1-based: k = 8, X = 2 gives
                                    ' "L11".
                                    Linea = CentraleXMonitor.Linee.Item("L" & VB6.Format(k + 1 + X, "00"))
                                    ' The session user code is read again for each installed line,
                                    ' so a code that CByte cannot convert raises an exception here
                                    ' as well. A lookup that returns Nothing leaves the line
                                    ' disabled.
                                    If Not Linea Is Nothing Then
                                        ' Area 0 keeps the line disabled even for a
                                        ' full-visibility user.
                                        If Linea.Area = 0 Then
                                            ObjFrame(k + X).Enabled = False
                                        Else
                                            ' Full visibility enables every line in a non-zero
                                            ' area, without looking at that area's Definita or
                                            ' Dipendenza.
                                            If VuotoVal = 9 Then

                                                ObjFrame(k + X).Enabled = True

                                            Else

                                                ' On DEFENDER panels the user counts as area 1.
                                                ' Lines of area 1 are enabled directly, and the
                                                ' others go through the dependency test with mask 1.
                                                If fmainform.FamigliaCentrale = PanelFamily.DEFENDER Then
                                                    VuotoVal = 1
                                                End If

                                                ' A line in the user's own area is enabled without
                                                ' reading its area record.
                                                If VuotoVal = Linea.Area Then
                                                    ObjFrame(k + X).Enabled = True
                                                Else
                                                    ' Otherwise the line's own area record is fetched
                                                    ' with the key "A" plus two digits, so area 12
                                                    ' becomes "A12".
                                                    Area = CentraleXMonitor.Aree.Item("A" & VB6.Format(Linea.Area, "00"))
                                                    If Not Area Is Nothing Then
                                                        ' Dipendenza is tested as a bitmask, with bit
                                                        ' VuotoVal - 1 for the user's area. For VuotoVal 3
                                                        ' the mask is 4, so Dipendenza 5 (bits 0 and 2)
                                                        ' enables the line while Dipendenza 2 does not.
                                                        If (Area.Dipendenza And (2 ^ (VuotoVal - 1))) = (2 ^ (VuotoVal - 1)) Then
                                                            ' Only the Dipendenza bit decides here. The area's
                                                            ' Definita flag is not consulted.
                                                            ObjFrame(k + X).Enabled = True
                                                        Else
                                                            ObjFrame(k + X).Enabled = False
                                                        End If
                                                    Else
                                                        ' A line naming an area that has no record stays
                                                        ' disabled.
                                                        ObjFrame(k + X).Enabled = False
                                                    End If
                                                End If

                                            End If
                                        End If
                                    Else
                                        ObjFrame(k + X).Enabled = False
                                    End If
                                Else
                                    ObjFrame(k + X).Enabled = False
                                End If
                            Else
                                ' An installed pair not flagged valid disables all eight lines of
                                ' the pair.
                                ObjFrame(k + X).Enabled = False
                            End If

                            ' Row i reads sMsg(i): lines in alarm, tamper, armed, open,
                            ' excluded, in test, exit time, entry time.
                            Select Case i
                                Case 0
                                    If shpStato1(k + X).Visible = False Then
                                        shpStato1(k + X).Width = VB6.TwipsToPixelsX(150)
                                        ' On the lines page the visibility block sets only the
                                        ' width. The border is set on every refresh by the enabled
                                        ' test below.
                                        shpStato1(k + X).Visible = True
                                    End If

                                    ' Border width marks the enabled state, 2 when enabled and
                                    ' 1 when not. A disabled lamp has its fill cleared.
                                    If ObjFrame(k + X).Enabled Then
                                        ' Lines in alarm, row 0, light red, &HFF.
                                        If shpStato1(k + X).BorderWidth <> 2 Then shpStato1(k + X).BorderWidth = 2
                                        If Asc(Strings.Left(Val.Value, 1)) = 1 Then
                                            Y = 2 ^ X
                                            If (Asc(Strings.Right(Val.Value, 1)) And Y) = Y Then
                                                If ColorTranslator.ToOle(shpStato1(k + X).FillColor) <> &HFF Then shpStato1(k + X).FillColor = ColorTranslator.FromOle(&HFF)
                                            Else
                                                If Not shpStato1(k + X).FillColor.Equals(System.Drawing.SystemColors.Control) Then shpStato1(k + X).FillColor = System.Drawing.SystemColors.Control
                                            End If
                                        Else
                                            If Not shpStato1(k + X).FillColor.Equals(System.Drawing.SystemColors.Control) Then shpStato1(k + X).FillColor = System.Drawing.SystemColors.Control
                                        End If
                                    Else
                                        If shpStato1(k + X).BorderWidth <> 1 Then
                                            shpStato1(k + X).BorderWidth = 1
                                        End If
                                        If Not shpStato1(k + X).FillColor.Equals(System.Drawing.SystemColors.Control) Then shpStato1(k + X).FillColor = System.Drawing.SystemColors.Control
                                    End If

                                Case 1
                                    If shpStato2(k + X).Visible = False Then
                                        shpStato2(k + X).Width = VB6.TwipsToPixelsX(150)
                                        shpStato2(k + X).Visible = True
                                    End If

                                    If ObjFrame(k + X).Enabled Then
                                        ' Tamper, row 1, lights dark red, &H80.
                                        If shpStato2(k + X).BorderWidth <> 2 Then shpStato2(k + X).BorderWidth = 2
                                        If Asc(Strings.Left(Val.Value, 1)) = 1 Then
                                            Y = 2 ^ X
                                            If (Asc(Strings.Right(Val.Value, 1)) And Y) = Y Then
                                                If ColorTranslator.ToOle(shpStato2(k + X).FillColor) <> &H80 Then shpStato2(k + X).FillColor = ColorTranslator.FromOle(&H80)
                                            Else
                                                If Not shpStato2(k + X).FillColor.Equals(System.Drawing.SystemColors.Control) Then shpStato2(k + X).FillColor = System.Drawing.SystemColors.Control
                                            End If
                                        Else
                                            If Not shpStato2(k + X).FillColor.Equals(System.Drawing.SystemColors.Control) Then shpStato2(k + X).FillColor = System.Drawing.SystemColors.Control
                                        End If
                                    Else
                                        If shpStato2(k + X).BorderWidth <> 1 Then
                                            shpStato2(k + X).BorderWidth = 1
                                        End If
                                        If Not shpStato2(k + X).FillColor.Equals(System.Drawing.SystemColors.Control) Then shpStato2(k + X).FillColor = System.Drawing.SystemColors.Control
                                    End If

                                Case 2
                                    If shpStato3(k + X).Visible = False Then
                                        shpStato3(k + X).Width = VB6.TwipsToPixelsX(150)
                                        shpStato3(k + X).Visible = True
                                    End If

                                    If ObjFrame(k + X).Enabled Then
                                        ' Armed lines, row 2, light grey, &H808080. This is a
                                        ' fixed colour, separate from the SystemColors.Control
                                        ' fill of an unlit lamp.
                                        If shpStato3(k + X).BorderWidth <> 2 Then shpStato3(k + X).BorderWidth = 2
                                        If Asc(Strings.Left(Val.Value, 1)) = 1 Then
                                            Y = 2 ^ X
                                            If (Asc(Strings.Right(Val.Value, 1)) And Y) = Y Then
                                                If ColorTranslator.ToOle(shpStato3(k + X).FillColor) <> &H808080 Then shpStato3(k + X).FillColor = ColorTranslator.FromOle(&H808080)
                                            Else
                                                If Not shpStato3(k + X).FillColor.Equals(System.Drawing.SystemColors.Control) Then shpStato3(k + X).FillColor = System.Drawing.SystemColors.Control
                                            End If
                                        Else
                                            If Not shpStato3(k + X).FillColor.Equals(System.Drawing.SystemColors.Control) Then shpStato3(k + X).FillColor = System.Drawing.SystemColors.Control
                                        End If
                                    Else
                                        If shpStato3(k + X).BorderWidth <> 1 Then
                                            shpStato3(k + X).BorderWidth = 1
                                        End If
                                        If Not shpStato3(k + X).FillColor.Equals(System.Drawing.SystemColors.Control) Then shpStato3(k + X).FillColor = System.Drawing.SystemColors.Control
                                    End If

                                Case 3
                                    If shpStato4(k + X).Visible = False Then
                                        shpStato4(k + X).Width = VB6.TwipsToPixelsX(150)
                                        shpStato4(k + X).Visible = True
                                    End If

                                    If ObjFrame(k + X).Enabled Then
                                        ' Open lines, row 3, light green, &HFF00.
                                        If shpStato4(k + X).BorderWidth <> 2 Then shpStato4(k + X).BorderWidth = 2
                                        If Asc(Strings.Left(Val.Value, 1)) = 1 Then
                                            Y = 2 ^ X
                                            If (Asc(Strings.Right(Val.Value, 1)) And Y) = Y Then
                                                If ColorTranslator.ToOle(shpStato4(k + X).FillColor) <> &HFF00 Then shpStato4(k + X).FillColor = ColorTranslator.FromOle(&HFF00)
                                            Else
                                                If Not shpStato4(k + X).FillColor.Equals(System.Drawing.SystemColors.Control) Then shpStato4(k + X).FillColor = System.Drawing.SystemColors.Control
                                            End If
                                        Else
                                            If Not shpStato4(k + X).FillColor.Equals(System.Drawing.SystemColors.Control) Then shpStato4(k + X).FillColor = System.Drawing.SystemColors.Control
                                        End If
                                    Else
                                        If shpStato4(k + X).BorderWidth <> 1 Then shpStato4(k + X).BorderWidth = 1
                                        If Not shpStato4(k + X).FillColor.Equals(System.Drawing.SystemColors.Control) Then shpStato4(k + X).FillColor = System.Drawing.SystemColors.Control
                                    End If

                                ' Rows 4 to 7 draw into shpStato6 to shpStato9; this page does
                                ' not draw shpStato5.
                                Case 4
                                    ' Excluded lines, row 4, are drawn in shpStato6 and light dark
                                    ' green, &H8000.
                                    If shpStato6(k + X).Visible = False Then
                                        shpStato6(k + X).Width = VB6.TwipsToPixelsX(150)
                                        shpStato6(k + X).Visible = True
                                    End If

                                    If ObjFrame(k + X).Enabled Then
                                        If shpStato6(k + X).BorderWidth <> 2 Then shpStato6(k + X).BorderWidth = 2
                                        If Asc(Strings.Left(Val.Value, 1)) = 1 Then
                                            Y = 2 ^ X
                                            If (Asc(Strings.Right(Val.Value, 1)) And Y) = Y Then
                                                If ColorTranslator.ToOle(shpStato6(k + X).FillColor) <> &H8000 Then shpStato6(k + X).FillColor = ColorTranslator.FromOle(&H8000)
                                            Else
                                                If Not shpStato6(k + X).FillColor.Equals(System.Drawing.SystemColors.Control) Then shpStato6(k + X).FillColor = System.Drawing.SystemColors.Control
                                            End If
                                        Else
                                            If Not shpStato6(k + X).FillColor.Equals(System.Drawing.SystemColors.Control) Then shpStato6(k + X).FillColor = System.Drawing.SystemColors.Control
                                        End If
                                    Else
                                        If shpStato6(k + X).BorderWidth <> 1 Then
                                            shpStato6(k + X).BorderWidth = 1
                                        End If
                                        If Not shpStato6(k + X).FillColor.Equals(System.Drawing.SystemColors.Control) Then shpStato6(k + X).FillColor = System.Drawing.SystemColors.Control
                                    End If

                                Case 5
                                    ' Lines in test, row 5, are drawn in shpStato7 and light blue,
                                    ' &HFF0000.
                                    If shpStato7(k + X).Visible = False Then
                                        shpStato7(k + X).Width = VB6.TwipsToPixelsX(150)
                                        shpStato7(k + X).Visible = True
                                    End If

                                    If ObjFrame(k + X).Enabled Then
                                        If shpStato7(k + X).BorderWidth <> 2 Then shpStato7(k + X).BorderWidth = 2
                                        If Asc(Strings.Left(Val.Value, 1)) = 1 Then
                                            Y = 2 ^ X
                                            If (Asc(Strings.Right(Val.Value, 1)) And Y) = Y Then
                                                If ColorTranslator.ToOle(shpStato7(k + X).FillColor) <> &HFF0000 Then shpStato7(k + X).FillColor = ColorTranslator.FromOle(&HFF0000)
                                            Else
                                                If Not shpStato7(k + X).FillColor.Equals(System.Drawing.SystemColors.Control) Then shpStato7(k + X).FillColor = System.Drawing.SystemColors.Control
                                            End If
                                        Else
                                            If Not shpStato7(k + X).FillColor.Equals(System.Drawing.SystemColors.Control) Then shpStato7(k + X).FillColor = System.Drawing.SystemColors.Control
                                        End If
                                    Else
                                        If shpStato7(k + X).BorderWidth <> 1 Then
                                            shpStato7(k + X).BorderWidth = 1
                                        End If
                                        If Not shpStato7(k + X).FillColor.Equals(System.Drawing.SystemColors.Control) Then shpStato7(k + X).FillColor = System.Drawing.SystemColors.Control
                                    End If

                                Case 6
                                    ' Exit-time lines, row 6, are drawn in shpStato8 and light
                                    ' orange, &H80FF.
                                    If shpStato8(k + X).Visible = False Then
                                        shpStato8(k + X).Width = VB6.TwipsToPixelsX(150)
                                        shpStato8(k + X).Visible = True
                                    End If

                                    If ObjFrame(k + X).Enabled Then
                                        If shpStato8(k + X).BorderWidth <> 2 Then shpStato8(k + X).BorderWidth = 2
                                        If Asc(Strings.Left(Val.Value, 1)) = 1 Then
                                            Y = 2 ^ X
                                            If (Asc(Strings.Right(Val.Value, 1)) And Y) = Y Then
                                                If ColorTranslator.ToOle(shpStato8(k + X).FillColor) <> &H80FF Then shpStato8(k + X).FillColor = ColorTranslator.FromOle(&H80FF)
                                            Else
                                                If Not shpStato8(k + X).FillColor.Equals(System.Drawing.SystemColors.Control) Then shpStato8(k + X).FillColor = System.Drawing.SystemColors.Control
                                            End If
                                        Else
                                            If Not shpStato8(k + X).FillColor.Equals(System.Drawing.SystemColors.Control) Then shpStato8(k + X).FillColor = System.Drawing.SystemColors.Control
                                        End If
                                    Else
                                        If shpStato8(k + X).BorderWidth <> 1 Then
                                            shpStato8(k + X).BorderWidth = 1
                                        End If
                                        If Not shpStato8(k + X).FillColor.Equals(System.Drawing.SystemColors.Control) Then shpStato8(k + X).FillColor = System.Drawing.SystemColors.Control
                                    End If

                                Case 7
                                    ' Entry-time lines, row 7, are drawn in shpStato9 and light
                                    ' yellow, &HFFFF.
                                    If shpStato9(k + X).Visible = False Then
                                        shpStato9(k + X).Width = VB6.TwipsToPixelsX(150)
                                        shpStato9(k + X).Visible = True
                                    End If

                                    If ObjFrame(k + X).Enabled Then
                                        If shpStato9(k + X).BorderWidth <> 2 Then shpStato9(k + X).BorderWidth = 2
                                        If Asc(Strings.Left(Val.Value, 1)) = 1 Then
                                            Y = 2 ^ X
                                            If (Asc(Strings.Right(Val.Value, 1)) And Y) = Y Then
                                                If ColorTranslator.ToOle(shpStato9(k + X).FillColor) <> &HFFFF Then shpStato9(k + X).FillColor = ColorTranslator.FromOle(&HFFFF)
                                            Else
                                                If Not shpStato9(k + X).FillColor.Equals(System.Drawing.SystemColors.Control) Then shpStato9(k + X).FillColor = System.Drawing.SystemColors.Control
                                            End If
                                        Else
                                            If Not shpStato9(k + X).FillColor.Equals(System.Drawing.SystemColors.Control) Then shpStato9(k + X).FillColor = System.Drawing.SystemColors.Control
                                        End If
                                    Else
                                        If shpStato9(k + X).BorderWidth <> 1 Then
                                            shpStato9(k + X).BorderWidth = 1
                                        End If
                                        If Not shpStato9(k + X).FillColor.Equals(System.Drawing.SystemColors.Control) Then shpStato9(k + X).FillColor = System.Drawing.SystemColors.Control
                                    End If

                            End Select

                        Next X


                    Case 3 'Uscite
                        ' Same swapped order as the lines page. IdColTopMax 12 gives 6 pairs,
                        ' so only outputs 1 to 48 are reached.
                        Select Case ((j - 1) \ 2) + 1
                            Case 1
                                ' For j = 1 the base is 8, so the first pair covers outputs 9 to
                                ' 16, and j = 3 covers outputs 1 to 8.
                                k = 1 * 8

                            Case 2
                                k = 0 * 8

                            Case 3
                                k = 3 * 8

                            Case 4
                                k = 2 * 8

                            Case 5
                                k = 5 * 8

                            Case 6
                                ' Pair 6 (j = 11) gives base 32, outputs 33 to 40, and pair 5
                                ' gives 41 to 48. IdColTopMax 12 stops j at 11.
                                k = 4 * 8

                        End Select

                        ' The installed-outputs pair at the same j is applied with the same
                        ' swapped base.
                        Value.Value = Mid(MonitorBuffer, j, 2) 'VARCENTR Uscite Attive

                        For X = 0 To 7
                            If Asc(Strings.Left(Value.Value, 1)) = 1 Then
                                Y = 2 ^ X

                                If (Asc(Strings.Right(Value.Value, 1)) And Y) = Y Then
                                    'GESTIONE AREA
                                    VuotoVal = CByte(Strings.Left(fmainform.CodiceUtenteSessione, 1))

                                    ' Keys are "U" plus two digits, 1-based: k = 0 and X = 4 give
                                    ' "U05". As on the lines page, the user code has just been
                                    ' read again, so a code that cannot be converted raises an
                                    ' exception here.
                                    Uscita = CentraleXMonitor.Uscite.Item("U" & VB6.Format(k + 1 + X, "00"))
                                    If Not Uscita Is Nothing Then
                                        ' Area 0 keeps the output disabled even for a
                                        ' full-visibility user.
                                        If Uscita.Area = 0 Then
                                            ObjFrame(k + X).Enabled = False
                                        Else
                                            If VuotoVal = 9 Then
                                                ' Full visibility enables any output with a non-zero
                                                ' area, &HFF included.
                                                ObjFrame(k + X).Enabled = True
                                            Else
                                                If fmainform.FamigliaCentrale = PanelFamily.DEFENDER Then
                                                    ' On DEFENDER panels the user again counts as area
                                                    ' 1.
                                                    VuotoVal = 1
                                                End If
                                                If VuotoVal = Uscita.Area Then
                                                    ObjFrame(k + X).Enabled = True
                                                Else
                                                    ' An output with area &HFF is enabled for every
                                                    ' single-area user, whatever area they may see.
                                                    If Uscita.Area = &HFF Then
                                                        ObjFrame(k + X).Enabled = True
                                                    Else
                                                        ' Unlike lines, an output of another area gets no
                                                        ' dependency test. It stays disabled unless its area
                                                        ' is &HFF.
                                                        ObjFrame(k + X).Enabled = False
                                                    End If
                                                End If
                                            End If
                                        End If
                                    Else
                                        ObjFrame(k + X).Enabled = False
                                    End If
                                Else
                                    ObjFrame(k + X).Enabled = False
                                End If
                            Else
                                ' An installed pair not flagged valid disables all eight outputs
                                ' of the pair.
                                ObjFrame(k + X).Enabled = False
                            End If

                            ' Row i reads sMsg(i): Attive, Escluse, AttiveM.
                            Select Case i
                                Case 0
                                    If shpStato1(k + X).Visible = False Then
                                        shpStato1(k + X).Width = VB6.TwipsToPixelsX(150)
                                        shpStato1(k + X).Visible = True
                                    End If

                                    If ObjFrame(k + X).Enabled Then
                                        If shpStato1(k + X).BorderWidth <> 2 Then shpStato1(k + X).BorderWidth = 2
                                        If Asc(Strings.Left(Val.Value, 1)) = 1 Then
                                            Y = 2 ^ X
                                            If (Asc(Strings.Right(Val.Value, 1)) And Y) = Y Then
                                                ' Active outputs, row 0, light red, &HFF, with
                                                ' border 2 when enabled, as on the lines page.
                                                If ColorTranslator.ToOle(shpStato1(k + X).FillColor) <> &HFF Then shpStato1(k + X).FillColor = ColorTranslator.FromOle(&HFF)
                                            Else
                                                If Not shpStato1(k + X).FillColor.Equals(System.Drawing.SystemColors.Control) Then shpStato1(k + X).FillColor = System.Drawing.SystemColors.Control
                                            End If
                                        Else
                                            If Not shpStato1(k + X).FillColor.Equals(System.Drawing.SystemColors.Control) Then shpStato1(k + X).FillColor = System.Drawing.SystemColors.Control
                                        End If
                                    Else
                                        If shpStato1(k + X).BorderWidth <> 1 Then
                                            shpStato1(k + X).BorderWidth = 1
                                        End If
                                        If Not shpStato1(k + X).FillColor.Equals(System.Drawing.SystemColors.Control) Then shpStato1(k + X).FillColor = System.Drawing.SystemColors.Control
                                    End If

                                Case 1
                                    If shpStato2(k + X).Visible = False Then
                                        shpStato2(k + X).Width = VB6.TwipsToPixelsX(150)
                                        shpStato2(k + X).Visible = True
                                    End If

                                    If ObjFrame(k + X).Enabled Then
                                        If shpStato2(k + X).BorderWidth <> 2 Then shpStato2(k + X).BorderWidth = 2
                                        If Asc(Strings.Left(Val.Value, 1)) = 1 Then
                                            Y = 2 ^ X
                                            If (Asc(Strings.Right(Val.Value, 1)) And Y) = Y Then
                                                ' Excluded outputs, row 1, light dark green, &H8000.
                                                If ColorTranslator.ToOle(shpStato2(k + X).FillColor) <> &H8000 Then shpStato2(k + X).FillColor = ColorTranslator.FromOle(&H8000)
                                            Else
                                                If Not shpStato2(k + X).FillColor.Equals(System.Drawing.SystemColors.Control) Then shpStato2(k + X).FillColor = System.Drawing.SystemColors.Control
                                            End If
                                        Else
                                            If Not shpStato2(k + X).FillColor.Equals(System.Drawing.SystemColors.Control) Then shpStato2(k + X).FillColor = System.Drawing.SystemColors.Control
                                        End If
                                    Else
                                        If shpStato2(k + X).BorderWidth <> 1 Then
                                            shpStato2(k + X).BorderWidth = 1
                                        End If
                                        If Not shpStato2(k + X).FillColor.Equals(System.Drawing.SystemColors.Control) Then shpStato2(k + X).FillColor = System.Drawing.SystemColors.Control
                                    End If

                                Case 2
                                    If shpStato3(k + X).Visible = False Then
                                        shpStato3(k + X).Width = VB6.TwipsToPixelsX(150)
                                        shpStato3(k + X).Visible = True
                                    End If

                                    If ObjFrame(k + X).Enabled Then
                                        If shpStato3(k + X).BorderWidth <> 2 Then shpStato3(k + X).BorderWidth = 2
                                        If Asc(Strings.Left(Val.Value, 1)) = 1 Then
                                            Y = 2 ^ X
                                            If (Asc(Strings.Right(Val.Value, 1)) And Y) = Y Then
                                                ' Row 2, from MonitorUsciteAttiveM, lights yellow,
                                                ' &HFFFF.
                                                If ColorTranslator.ToOle(shpStato3(k + X).FillColor) <> &HFFFF Then shpStato3(k + X).FillColor = ColorTranslator.FromOle(&HFFFF)
                                            Else
                                                If Not shpStato3(k + X).FillColor.Equals(System.Drawing.SystemColors.Control) Then shpStato3(k + X).FillColor = System.Drawing.SystemColors.Control
                                            End If
                                        Else
                                            If Not shpStato3(k + X).FillColor.Equals(System.Drawing.SystemColors.Control) Then shpStato3(k + X).FillColor = System.Drawing.SystemColors.Control
                                        End If
                                    Else
                                        If shpStato3(k + X).BorderWidth <> 1 Then
                                            shpStato3(k + X).BorderWidth = 1
                                        End If
                                        If Not shpStato3(k + X).FillColor.Equals(System.Drawing.SystemColors.Control) Then shpStato3(k + X).FillColor = System.Drawing.SystemColors.Control
                                    End If

                                Case Else
                                    If shpStato5(k + X).Visible Then
                                        shpStato5(k + X).Visible = False
                                        shpStato5(k + X).BorderWidth = 1
                                        shpStato5(k + X).Width = VB6.TwipsToPixelsX(150)
                                    End If

                            End Select

                        Next X


                    ' Module pages enable a lamp on its installed bit alone, with no area
                    ' check. Disabled lamps are cleared on every refresh, and the border stays
                    ' at 1.
                    Case 4, 5, 6, 7 'Tastiere, Inseritori, Moduli Linee, Moduli Uscita

                        ' Module pages map pairs straight, with no swapping: pair n drives
                        ' lamps 8 * (n - 1) to 8 * n - 1, so j = 3 gives k = 8.
                        k = ((j - 1) \ 2) * 8

                        ' The installed pair for the module page is read at the same j. Module
                        ' lamps need no lookup in CentraleXMonitor.
                        Value.Value = Mid(MonitorBuffer, j, 2)

                        For X = 0 To 7
                            ' When the installed pair is not flagged valid, all eight module lamps
                            ' of that pair are disabled and show grey in every row.
                            If Asc(Strings.Left(Value.Value, 1)) = 1 Then
                                Y = 2 ^ X

                                If (Asc(Strings.Right(Value.Value, 1)) And Y) = Y Then
                                    ' On the keypad page, j = 3 gives k = 8. An installed
                                    ' character of 128 has only bit 7 set, so ObjFrame(15) is the
                                    ' only frame enabled.
                                    ObjFrame(k + X).Enabled = True
                                Else
                                    ObjFrame(k + X).Enabled = False
                                End If
                            Else
                                ObjFrame(k + X).Enabled = False
                            End If

                            Select Case i
                                Case 0
                                    ' Module lamps get border 1 when first shown and keep it.
                                    ' Unlike lines and outputs, the border width does not mark the
                                    ' enabled state here.
                                    If shpStato1(k + X).Visible = False Then
                                        shpStato1(k + X).Width = VB6.TwipsToPixelsX(150)
                                        shpStato1(k + X).BorderWidth = 1
                                        shpStato1(k + X).Visible = True
                                    End If

                                    If ObjFrame(k + X).Enabled Then
                                        If Asc(Strings.Left(Val.Value, 1)) = 1 Then
                                            Y = 2 ^ X
                                            If (Asc(Strings.Right(Val.Value, 1)) And Y) = Y Then
                                                ' Row 0, tamper, lights dark red, &H80, as on the
                                                ' DEFENDER central page.
                                                If ColorTranslator.ToOle(shpStato1(k + X).FillColor) <> &H80 Then shpStato1(k + X).FillColor = ColorTranslator.FromOle(&H80)
                                            Else
                                                If Not shpStato1(k + X).FillColor.Equals(System.Drawing.SystemColors.Control) Then shpStato1(k + X).FillColor = System.Drawing.SystemColors.Control
                                            End If
                                        Else
                                            If Not shpStato1(k + X).FillColor.Equals(System.Drawing.SystemColors.Control) Then shpStato1(k + X).FillColor = System.Drawing.SystemColors.Control
                                        End If
                                    Else
                                        If Not shpStato1(k + X).FillColor.Equals(System.Drawing.SystemColors.Control) Then shpStato1(k + X).FillColor = System.Drawing.SystemColors.Control
                                    End If

                                Case 1
                                    If shpStato2(k + X).Visible = False Then
                                        shpStato2(k + X).Width = VB6.TwipsToPixelsX(150)
                                        shpStato2(k + X).BorderWidth = 1
                                        shpStato2(k + X).Visible = True
                                    End If

                                    If ObjFrame(k + X).Enabled Then
                                        If Asc(Strings.Left(Val.Value, 1)) = 1 Then
                                            Y = 2 ^ X
                                            If (Asc(Strings.Right(Val.Value, 1)) And Y) = Y Then
                                                ' Row 1, overload, lights red, &HFF.
                                                If ColorTranslator.ToOle(shpStato2(k + X).FillColor) <> &HFF Then shpStato2(k + X).FillColor = ColorTranslator.FromOle(&HFF)
                                            Else
                                                If Not shpStato2(k + X).FillColor.Equals(System.Drawing.SystemColors.Control) Then shpStato2(k + X).FillColor = System.Drawing.SystemColors.Control
                                            End If
                                        Else
                                            If Not shpStato2(k + X).FillColor.Equals(System.Drawing.SystemColors.Control) Then shpStato2(k + X).FillColor = System.Drawing.SystemColors.Control
                                        End If
                                    Else
                                        If Not shpStato2(k + X).FillColor.Equals(System.Drawing.SystemColors.Control) Then shpStato2(k + X).FillColor = System.Drawing.SystemColors.Control
                                    End If

                                Case 2
                                    If shpStato3(k + X).Visible = False Then
                                        shpStato3(k + X).Width = VB6.TwipsToPixelsX(150)
                                        shpStato3(k + X).BorderWidth = 1
                                        shpStato3(k + X).Visible = True
                                    End If

                                    If ObjFrame(k + X).Enabled Then
                                        If Asc(Strings.Left(Val.Value, 1)) = 1 Then
                                            Y = 2 ^ X
                                            If (Asc(Strings.Right(Val.Value, 1)) And Y) = Y Then
                                                ' Row 2, anomalies, lights yellow, &HFFFF.
                                                If ColorTranslator.ToOle(shpStato3(k + X).FillColor) <> &HFFFF Then shpStato3(k + X).FillColor = ColorTranslator.FromOle(&HFFFF)
                                            Else
                                                If Not shpStato3(k + X).FillColor.Equals(System.Drawing.SystemColors.Control) Then shpStato3(k + X).FillColor = System.Drawing.SystemColors.Control
                                            End If
                                        Else
                                            If Not shpStato3(k + X).FillColor.Equals(System.Drawing.SystemColors.Control) Then shpStato3(k + X).FillColor = System.Drawing.SystemColors.Control
                                        End If
                                    Else
                                        If Not shpStato3(k + X).FillColor.Equals(System.Drawing.SystemColors.Control) Then shpStato3(k + X).FillColor = System.Drawing.SystemColors.Control
                                    End If

                                Case 3
                                    If shpStato4(k + X).Visible = False Then
                                        shpStato4(k + X).Width = VB6.TwipsToPixelsX(150)
                                        shpStato4(k + X).BorderWidth = 1
                                        shpStato4(k + X).Visible = True
                                    End If

                                    If ObjFrame(k + X).Enabled Then
                                        If Asc(Strings.Left(Val.Value, 1)) = 1 Then
                                            Y = 2 ^ X
                                            If (Asc(Strings.Right(Val.Value, 1)) And Y) = Y Then
                                                ' Row 3, excluded, lights dark green, &H8000.
                                                If ColorTranslator.ToOle(shpStato4(k + X).FillColor) <> &H8000 Then shpStato4(k + X).FillColor = ColorTranslator.FromOle(&H8000)
                                            Else
                                                If Not shpStato4(k + X).FillColor.Equals(System.Drawing.SystemColors.Control) Then shpStato4(k + X).FillColor = System.Drawing.SystemColors.Control
                                            End If
                                        Else
                                            If Not shpStato4(k + X).FillColor.Equals(System.Drawing.SystemColors.Control) Then shpStato4(k + X).FillColor = System.Drawing.SystemColors.Control
                                        End If
                                    Else
                                        ' A module without its installed bit shows grey in every
                                        ' row, whatever its status bits say.
                                        If Not shpStato4(k + X).FillColor.Equals(System.Drawing.SystemColors.Control) Then shpStato4(k + X).FillColor = System.Drawing.SystemColors.Control
                                    End If

                            End Select

                        Next X

                End Select

            Next j

        Next i

    End Sub
#End Region
End Class
