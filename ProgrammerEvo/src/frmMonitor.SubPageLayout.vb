Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic.Compatibility
Imports Pelromex.SerialCommunication
Imports ProgrammerEvo.Event
Imports Pelromex
Imports Pelromex.Utils

Partial Friend Class frmMonitor
	Inherits System.Windows.Forms.Form
	
    ''' <summary>
    ''' Lays out one sub-page of the active page (PaginaAttiva): the range buttons, one frame per
    ''' object with a caption, a tooltip and area-colored borders, the area frames, and then the
    ''' current selection. SubPagina is the zero-based sub-page, and every displayed number is
    ''' offset by SubPagina * ArrayIndex.
    ''' </summary>
    Private Sub SubPagina(ByRef SubPagina As Short)
        ' i, j and Item are declared as Object, so arithmetic on them is late bound under Option
        ' Strict Off.
        Dim i As Object
        Dim j As Object
        Dim Item As Object = Nothing

        ' This is the highest object number that may be shown on the page.
        Dim intArrayIndexUltimoComando As Short
        Dim nRow As Short
        Dim nCol As Short
        ' This is the number of frames per sub-page and the block size used for numbering.
        Dim ArrayIndex As Short
        ' This is the number of range buttons in use.
        Dim intDispari As Short

        Dim s As String
        Dim sToolTip As String = ""
        Dim myEtichetta As String = ""

        Dim intColore As Integer
        Dim intColoreArea As Integer
        Dim objArea As CArea
        Dim objLinea As CLinea
        Dim objUscita As CUscita
        Dim objInseritore As CInseritore
        Dim objTastiera As CTastiera
        Dim objModI As CModuloInOut
        Dim objModOut As CModuloInOut
        Dim objNextLine As CModuloEsterno

        ' Each page resets the range-button grid (nRow, nCol, intDispari) to zero and refreshes
        ' its state through AggiornaStato before the layout. Page 0 does neither. Page 1 resets
        ' the grid only for the DEFENDER family but always calls AggiornaStato. When First is set, the
        ' counters keep their default of zero.
        If Not First Then
            Select Case PaginaAttiva
                Case 0
                Case 1
                    Select Case modCE64.fmainform.FamigliaCentrale
                        Case PanelFamily.DEFENDER
                            ArrayIndex = Costanti.NMAX_MPE
                            nRow = 0
                            nCol = 0
                            intDispari = 0
                            intArrayIndexUltimoComando = Costanti.NMAX_MPE
                    End Select
                    Call AggiornaStato(SubPagina)
                Case 2
                    ArrayIndex = Costanti.NMAX_LINEE
                    nRow = 0
                    nCol = 0
                    intDispari = 0
                    intArrayIndexUltimoComando = Costanti.NMAX_LINEE
                    Call AggiornaStato(SubPagina)
                Case 3
                    ArrayIndex = Costanti.NMAX_USCITE
                    nRow = 0
                    nCol = 0
                    intDispari = 0
                    intArrayIndexUltimoComando = Costanti.NMAX_USCITE
                    Call AggiornaStato(SubPagina)
                Case 4
                    ArrayIndex = Costanti.NMAX_TASTIERE
                    nRow = 0
                    nCol = 0
                    intDispari = 0
                    intArrayIndexUltimoComando = Costanti.NMAX_TASTIERE
                    Call AggiornaStato(SubPagina)
                Case 5
                    ArrayIndex = Costanti.NMAX_INSERITORI
                    nRow = 0
                    nCol = 0
                    intDispari = 0
                    intArrayIndexUltimoComando = Costanti.NMAX_INSERITORI
                    Call AggiornaStato(SubPagina)
                Case 6
                    ArrayIndex = Costanti.NMAX_MODULI_INPUT
                    nRow = 0
                    nCol = 0
                    intDispari = 0
                    intArrayIndexUltimoComando = Costanti.NMAX_MODULI_INPUT
                    Call AggiornaStato(SubPagina)
                Case 7
                    ArrayIndex = Costanti.NMAX_MODULI_OUTPUT
                    nRow = 0
                    nCol = 0
                    intDispari = 0
                    intArrayIndexUltimoComando = Costanti.NMAX_MODULI_OUTPUT
                    Call AggiornaStato(SubPagina)
            End Select
        End If
        For i = 0 To nRow - 1 Step 1
            For j = 0 To nCol - 1 Step 1
                ' Item is the button index in row-major order. Only the first intDispari buttons
                ' are filled in.
                Item = (i * nCol) + j
                If Item <= intDispari - 1 Then
                    With ZoneRangeSSCommand.Item(Item)
                        If Item < intDispari - 1 Then
                            ' Each button covers a block of ArrayIndex numbers. With ArrayIndex
                            ' 64, button 1 reads "65 ÷ 128". The last button ends at
                            ' intArrayIndexUltimoComando, so its range can be shorter.
                            .Text = CStr(((Item * CShort(ArrayIndex)) + 1) & " " & ChrW(247) & " " & (Item + 1) * (CShort(ArrayIndex)))
                        Else
                            .Text = CStr(((Item * CShort(ArrayIndex)) + 1) & " " & ChrW(247) & " " & intArrayIndexUltimoComando)
                        End If
                        'UPGRADE_ISSUE: Control texto no se actualizó correctamente. Agregue una propiedad Caption de tipo String al control. Haga clic aquí para obtener más información: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="2EED02CB-5C0E-4DC1-AE94-4FAA3A30F51A"'
                        .Width = CInt(VB6.TwipsToPixelsX(((VB6.PixelsToTwipsX(fraStato(4).Width) - ((nCol + 1) * 100)) / nCol)))
                        ' Buttons sit 100 twips apart horizontally and start 250 twips from the
                        ' top of the frame.
                        .Left = CInt(VB6.TwipsToPixelsX(100 + (j * (VB6.PixelsToTwipsX(.Width) + 100))))
                        .Top = CInt(VB6.TwipsToPixelsY(250 + (i * (VB6.PixelsToTwipsY(.Height) + 100))))
                        .Visible = True
                        ' The button of the current sub-page is disabled. This marks it and keeps
                        ' it from being chosen again.
                        If Item = SubPagina Then
                            .Enabled = False
                        Else
                            .Enabled = True
                        End If
                    End With
                End If
            Next
        Next
        Select Case PaginaAttiva
            Case 0
            Case 1
                Select Case modCE64.fmainform.FamigliaCentrale
                    Case PanelFamily.DEFENDER
                        ' Only the DEFENDER family gets a layout on page 1. For other families, and for
                        ' page 0, ArrayIndex stays 0 and the frame loop below does not run.
                        ArrayIndex = Costanti.NMAX_MPE
                        nRow = 1
                        nCol = 8
                        intArrayIndexUltimoComando = Costanti.NMAX_MPE
                End Select
                'UPGRADE_WARNING: Luogo con condición Select Case modificado. Haga clic aquí para obtener más información: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="057874F5-35D2-4F64-B777-59B971EC4BA8"'
            Case 2
                ArrayIndex = Costanti.NMAX_LINEE
                nRow = 8
                nCol = 8
                intArrayIndexUltimoComando = Costanti.NMAX_LINEE
                'UPGRADE_WARNING: Luogo con condición Select Case modificado. Haga clic aquí para obtener más información: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="057874F5-35D2-4F64-B777-59B971EC4BA8"'
            Case 3
                ArrayIndex = Costanti.NMAX_USCITE
                nRow = 5
                nCol = 8
                intArrayIndexUltimoComando = Costanti.NMAX_USCITE
                'UPGRADE_WARNING: Luogo con condición Select Case modificado. Haga clic aquí para obtener más información: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="057874F5-35D2-4F64-B777-59B971EC4BA8"'
            Case 4, 5
                ' Readers (page 5) share this branch, so their page uses the keypad count
                ' NMAX_TASTIERE both for its frames and for its last number.
                ArrayIndex = Costanti.NMAX_TASTIERE
                nRow = 2
                nCol = 8
                intArrayIndexUltimoComando = Costanti.NMAX_TASTIERE
                'UPGRADE_WARNING: Luogo con condición Select Case modificado. Haga clic aquí para obtener más información: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="057874F5-35D2-4F64-B777-59B971EC4BA8"'
            Case 6
                ArrayIndex = Costanti.NMAX_MODULI_INPUT
                nRow = 3
                nCol = 8
                intArrayIndexUltimoComando = Costanti.NMAX_MODULI_INPUT
                'UPGRADE_WARNING: Luogo con condición Select Case modificado. Haga clic aquí para obtener más información: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="057874F5-35D2-4F64-B777-59B971EC4BA8"'
            Case 7
                ArrayIndex = Costanti.NMAX_MODULI_OUTPUT
                nRow = 1
                nCol = 8
                intArrayIndexUltimoComando = Costanti.NMAX_MODULI_OUTPUT
        End Select

        For j = 1 To ArrayIndex Step 1
            If j <= ArrayIndex Then
                Select Case PaginaAttiva
                    Case 1
                        Select Case modCE64.fmainform.FamigliaCentrale
                            Case PanelFamily.DEFENDER
                                'UPGRADE_WARNING: Conversione Cadena() en s tiene un conflicto potencial porque tiene ahora otro valor predeterminado. Haga clic aquí para obtener más información: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="042ED6E9-3AAD-434F-9D89-42B0D6EF2EE2"'
                                myEtichetta = "W. "
                                sToolTip = CStr(GetLocaleString(IDLingua, "str" & 5099)) & " "
                                Item = j - 1
                                ' The collection key uses the page-local Item, without the
                                ' sub-page offset that the label adds.
                                sToolTip = myEtichetta & VB6.Format(Item + CShort(SubPagina * ArrayIndex), "00")
                                intColore = System.Drawing.ColorTranslator.ToOle(System.Drawing.SystemColors.ControlText)
                                objNextLine = CType(CentraleXMonitor.ModuliEsterni.Item("W" & VB6.Format(Item, "00")), CModuloEsterno)
                                If Not objNextLine Is Nothing Then
                                    sToolTip = sToolTip & " - " & objNextLine.Nome
                                End If

                        End Select
                        'UPGRADE_WARNING: Luogo con condición Select Case modificado. Haga clic aquí para obtener más información: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="057874F5-35D2-4F64-B777-59B971EC4BA8"'
                    Case 2
                        'UPGRADE_WARNING: Conversione Cadena() en s tiene un conflicto potencial porque tiene ahora otro valor predeterminado. Haga clic aquí para obtener más información: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="042ED6E9-3AAD-434F-9D89-42B0D6EF2EE2"'
                        myEtichetta = "L. "
                        ' Lines are numbered from 1 here (Item = j), as outputs are. Keypads,
                        ' readers, modules and page 1 number from 0 (Item = j - 1). For the same
                        ' reason, SelezionaOggetto below takes the line and output selections
                        ' unchanged but subtracts 1 from the others.
                        Item = j
                        ' For example, with ArrayIndex 64 on sub-page 1, j = 3 gives "L. 67", and
                        ' VB6.Format pads the number to at least two digits. SubPagina *
                        ' ArrayIndex is a Short product, so it must stay within 32767 or an
                        ' overflow exception is raised.
                        sToolTip = myEtichetta & VB6.Format(Item + CShort(SubPagina * ArrayIndex), "00")
                        intColore = System.Drawing.ColorTranslator.ToOle(System.Drawing.SystemColors.ControlText)

                        ' ricerca etichette
                        ' Area/Linea/Uscita/Tastiera/Inseritore/Filtro

                        objLinea = CType(CentraleXMonitor.Linee.Item("L" & VB6.Format(Item, "00")), CLinea)
                        If Not objLinea Is Nothing Then
                            ' Unassigned lines keep the ControlText border, and their tooltip
                            ' holds only the label.
                            If objLinea.Assegnata = True Then

                                ' Areas 1 to 8 map to eight fixed OLE colors, the same table used
                                ' for outputs, readers, keypads and area frames. Any other area
                                ' keeps ControlText.
                                Select Case objLinea.Area

                                    Case 1
                                        intColore = 8388608
                                    Case 2
                                        intColore = 8421376
                                    Case 3
                                        intColore = 32768 ' rgb(0, 128, 0)   '.verde scuro()
                                    Case 4
                                        intColore = 32896
                                    Case 5
                                        intColore = 33023 ' rgb(255, 128, 0)   '.arancio()
                                    Case 6
                                        intColore = 255 ' rgb(255, 0, 0)     '.rosso()
                                    Case 7
                                        intColore = 128 ' rgb(128, 0, 0)   '.rosso scuro()
                                    Case 8
                                        intColore = 8388736 ' rgb(128, 0, 128)   ' lil

                                End Select
                                sToolTip = sToolTip & " - " & objLinea.Nome

                                ' Types 0 to 2 also show the sensor option (OptSens), and types 3
                                ' to 8 omit it. Types 9 and 10 use fixed type strings. Any other
                                ' type adds nothing after the name.
                                Select Case objLinea.Tipo
                                    ' The string IDs are built as offsets (1180 + Tipo, 1218 +
                                    ' OptSens, 1131 + TipoRFL), so the locale table must hold
                                    ' these entries consecutively. Mid(..., 4) drops the first
                                    ' three characters of the type name.
                                    Case 0 To 2
                                        ' bilanciata, bilanciata con memoria, tapparella, inerziale

                                        sToolTip = sToolTip & " - " & GetLocaleString(IDLingua, "str" & 1150) &
                                                   Mid(GetLocaleString(IDLingua, "str" & 1180 + objLinea.Tipo), 4) & " - " &
                                                   GetLocaleString(IDLingua, "str" & 1218 + objLinea.OptSens) & " - " &
                                                   GetLocaleString(IDLingua, "str" & 1151) & " " & GetLocaleString(IDLingua, "str" & 1131 + objLinea.TipoRFL)

                                    Case 3 To 8
                                        ' indirizzata, espansione, analogica

                                        sToolTip = sToolTip & " - " & GetLocaleString(IDLingua, "str" & 1150) &
                                                   Mid(GetLocaleString(IDLingua, "str" & 1180 + objLinea.Tipo), 4) & " - " &
                                                   GetLocaleString(IDLingua, "str" & 1151) & " " & GetLocaleString(IDLingua, "str" & 1131 + objLinea.TipoRFL)

                                    Case 9
                                        ' tecnica


                                        sToolTip = sToolTip & " - " & GetLocaleString(IDLingua, "str" & 1150) &
                                                   Mid(GetLocaleString(IDLingua, "str" & 5269), 4) & " - " &
                                                   GetLocaleString(IDLingua, "str" & 1151) & " " & _
                                                   GetLocaleString(IDLingua, "str" & 1131 + objLinea.TipoRFL)


                                    Case 10
                                        ' radio

                                        sToolTip = sToolTip & " - " & GetLocaleString(IDLingua, "str" & 1150) &
                                                   Mid(GetLocaleString(IDLingua, "str" & 5095), 4) & " - " &
                                                   GetLocaleString(IDLingua, "str" & 1151) & " " & GetLocaleString(IDLingua, "str" & 1131 + objLinea.TipoRFL)

                                End Select
                            End If
                        End If
                        'UPGRADE_WARNING: Luogo con condición Select Case modificado. Haga clic aquí para obtener más información: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="057874F5-35D2-4F64-B777-59B971EC4BA8"'
                    Case 3
                        'UPGRADE_WARNING: Conversione Cadena() en s tiene un conflicto potencial porque tiene ahora otro valor predeterminado. Haga clic aquí para obtener más información: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="042ED6E9-3AAD-434F-9D89-42B0D6EF2EE2"'
                        myEtichetta = "U. "
                        Item = j
                        sToolTip = myEtichetta & VB6.Format(Item + CShort(SubPagina * ArrayIndex), "00")
                        intColore = System.Drawing.ColorTranslator.ToOle(System.Drawing.SystemColors.ControlText)

                        objUscita = CType(CentraleXMonitor.Uscite.Item("U" & VB6.Format(j, "00")), CUscita)
                        If Not objUscita Is Nothing Then
                            If objUscita.Assegnata Then
                                sToolTip = sToolTip & " - " & objUscita.Nome
                                ' Outputs add "(A" plus their area number to the tooltip. Area 0
                                ' uses the Control color. Area 255 is marked Global and gets no
                                ' area suffix. Other values keep ControlText and get no suffix.
                                Select Case objUscita.Area
                                    Case 0
                                        intColore = System.Drawing.ColorTranslator.ToOle(System.Drawing.SystemColors.Control)
                                        sToolTip = sToolTip & " - (A" & VB6.Format(objUscita.Area, "0") & ")"
                                    Case 1
                                        intColore = 8388608
                                        sToolTip = sToolTip & " - (A" & VB6.Format(objUscita.Area, "0") & ")"
                                    Case 2
                                        intColore = 8421376
                                        sToolTip = sToolTip & " - (A" & VB6.Format(objUscita.Area, "0") & ")"
                                    Case 3
                                        intColore = 32768 ' rgb(0, 128, 0)   '.verde scuro()
                                        sToolTip = sToolTip & " - (A" & VB6.Format(objUscita.Area, "0") & ")"
                                    Case 4
                                        intColore = 32896
                                        sToolTip = sToolTip & " - (A" & VB6.Format(objUscita.Area, "0") & ")"
                                    Case 5
                                        intColore = 33023 ' rgb(255, 128, 0)   '.arancio()
                                        sToolTip = sToolTip & " - (A" & VB6.Format(objUscita.Area, "0") & ")"
                                    Case 6
                                        intColore = 255 ' rgb(255, 0, 0)     '.rosso()
                                        sToolTip = sToolTip & " - (A" & VB6.Format(objUscita.Area, "0") & ")"
                                    Case 7
                                        intColore = 128 ' rgb(128, 0, 0)   '.rosso scuro()
                                        sToolTip = sToolTip & " - (A" & VB6.Format(objUscita.Area, "0") & ")"
                                    Case 8
                                        intColore = 8388736 ' rgb(128, 0, 128)   ' lil
                                        sToolTip = sToolTip & " - (A" & VB6.Format(objUscita.Area, "0") & ")"
                                    Case 255 ' Global
                                        intColore = 16777215
                                End Select
                            End If
                        End If
                        'UPGRADE_WARNING: Luogo con condición Select Case modificado. Haga clic aquí para obtener más información: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="057874F5-35D2-4F64-B777-59B971EC4BA8"'
                    Case 4
                        'UPGRADE_WARNING: Conversione Cadena() en s tiene un conflicto potencial porque tiene ahora otro valor predeterminado. Haga clic aquí para obtener más información: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="042ED6E9-3AAD-434F-9D89-42B0D6EF2EE2"'
                        myEtichetta = "T. "
                        Item = j - 1
                        sToolTip = myEtichetta & VB6.Format(Item + CShort(SubPagina * ArrayIndex), "00")
                        intColore = System.Drawing.ColorTranslator.ToOle(System.Drawing.SystemColors.ControlText)
                        objTastiera = CType(CentraleXMonitor.Tastiere.Item("T" & VB6.Format(Item, "00")), CTastiera)
                        ' Keypads have no Assegnata check, so any keypad present in the collection
                        ' gets its name and color.
                        If Not objTastiera Is Nothing Then
                            sToolTip = sToolTip & " - " & objTastiera.Nome
                            'UPGRADE_WARNING: Luogo con condición Select Case modificado. Haga clic aquí para obtener más información: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="057874F5-35D2-4F64-B777-59B971EC4BA8"'
                            Select Case objTastiera.AreeTastiera
                                Case 1
                                    intColore = 8388608
                                Case 2
                                    intColore = 8421376
                                Case 4
                                    intColore = 32768 ' rgb(0, 128, 0)   '.verde scuro()
                                Case 8
                                    intColore = 32896
                                Case 16
                                    intColore = 33023 ' rgb(255, 128, 0)   '.arancio()
                                Case 32
                                    intColore = 255 ' rgb(255, 0, 0)     '.rosso()
                                Case 64
                                    intColore = 128 ' rgb(128, 0, 0)   '.rosso scuro()
                                Case 128
                                    intColore = 8388736 ' rgb(128, 0, 128)   ' lil
                                Case Else
                                    intColore = System.Drawing.ColorTranslator.ToOle(System.Drawing.Color.White)

                            End Select

                        End If
                        'UPGRADE_WARNING: Luogo con condición Select Case modificado. Haga clic aquí para obtener más información: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="057874F5-35D2-4F64-B777-59B971EC4BA8"'
                    Case 5
                        'UPGRADE_WARNING: Conversione Cadena() en s tiene un conflicto potencial porque tiene ahora otro valor predeterminado. Haga clic aquí para obtener más información: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="042ED6E9-3AAD-434F-9D89-42B0D6EF2EE2"'
                        myEtichetta = "C. "
                        sToolTip = GetLocaleString(IDLingua, "str" & 1073) & " "

                        Item = j - 1
                        sToolTip = myEtichetta & VB6.Format(Item + CShort(SubPagina * ArrayIndex), "00")
                        intColore = System.Drawing.ColorTranslator.ToOle(System.Drawing.SystemColors.ControlText)

                        objInseritore = CType(CentraleXMonitor.Inseritori.Item("C" & VB6.Format(Item, "00")), CInseritore)
                        ' Readers also have no Assegnata check. Areas 1 to 8 color the border, and
                        ' any other area keeps ControlText.
                        If Not objInseritore Is Nothing Then
                            sToolTip = sToolTip & " - " & objInseritore.Nome
                            'UPGRADE_WARNING: Luogo con condición Select Case modificado. Haga clic aquí para obtener más información: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="057874F5-35D2-4F64-B777-59B971EC4BA8"'
                            Select Case objInseritore.Area
                                Case 1
                                    intColore = 8388608
                                Case 2
                                    intColore = 8421376
                                Case 3
                                    intColore = 32768 ' rgb(0, 128, 0)   '.verde scuro()
                                Case 4
                                    intColore = 32896
                                Case 5
                                    intColore = 33023 ' rgb(255, 128, 0)   '.arancio()
                                Case 6
                                    intColore = 255 ' rgb(255, 0, 0)     '.rosso()
                                Case 7
                                    intColore = 128 ' rgb(128, 0, 0)   '.rosso scuro()
                                Case 8
                                    intColore = 8388736 ' rgb(128, 0, 128)   ' lil
                            End Select
                        End If
                        'UPGRADE_WARNING: Luogo con condición Select Case modificado. Haga clic aquí para obtener más información: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="057874F5-35D2-4F64-B777-59B971EC4BA8"'
                    Case 6
                        'UPGRADE_WARNING: Conversione Cadena() en s tiene un conflicto potencial porque tiene ahora otro valor predeterminado. Haga clic aquí para obtener más información: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="042ED6E9-3AAD-434F-9D89-42B0D6EF2EE2"'
                        myEtichetta = "I. "
                        sToolTip = GetLocaleString(IDLingua, "str" & 1058) & " "
                        Item = j - 1
                        sToolTip = myEtichetta & VB6.Format(Item + CShort(SubPagina * ArrayIndex), "00")
                        intColore = System.Drawing.ColorTranslator.ToOle(System.Drawing.SystemColors.ControlText)
                        objModI = CType(CentraleXMonitor.ModuliInput.Item("I" & VB6.Format(Item, "00")), CModuloInOut)
                        ' Input and output modules get no area color and always keep ControlText.
                        If Not objModI Is Nothing Then
                            sToolTip = sToolTip & " - " & objModI.Nome
                        End If
                    Case 7
                        'UPGRADE_WARNING: Conversione Cadena() en s tiene un conflicto potencial porque tiene ahora otro valor predeterminado. Haga clic aquí para obtener più informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="042ED6E9-3AAD-434F-9D89-42B0D6EF2EE2"'
                        myEtichetta = "O. "
                        sToolTip = GetLocaleString(IDLingua, "str" & 1065) & " "
                        ' fomrazione del myEtichetta per le uscite modulo
                        Item = j - 1
                        sToolTip = myEtichetta & VB6.Format(Item + CShort(SubPagina * ArrayIndex), "00")
                        intColore = System.Drawing.ColorTranslator.ToOle(System.Drawing.SystemColors.ControlText)
                        objModOut = CType(CentraleXMonitor.ModuliOutput.Item("O" & VB6.Format(Item, "00")), CModuloInOut)
                        If Not objModOut Is Nothing Then
                            sToolTip = sToolTip & " - " & objModOut.Nome
                        End If
                End Select

                ' The caption repeats the numbered label that starts the tooltip.
                ObjFrame.Item(j - 1).Text = myEtichetta & VB6.Format(Item + CShort(SubPagina * ArrayIndex), "00")
                Call ToolTip1.SetToolTip(ObjFrame.Item(j - 1), sToolTip)


                ' A frame is shown only while its absolute number, j + SubPagina * ArrayIndex,
                ' does not pass intArrayIndexUltimoComando. This hides the surplus frames on a
                ' final partial sub-page.
                If j + CShort(SubPagina * ArrayIndex) <= intArrayIndexUltimoComando Then _
                    ObjFrame.Item(j - 1).Visible = True _
                Else ObjFrame.Item(j - 1).Visible = False

                ' All ten status shapes inside a frame take the same border color.
                shpStato1.Item(j - 1).BorderColor = System.Drawing.ColorTranslator.FromOle(intColore)
                shpStato2.Item(j - 1).BorderColor = System.Drawing.ColorTranslator.FromOle(intColore)
                shpStato3.Item(j - 1).BorderColor = System.Drawing.ColorTranslator.FromOle(intColore)
                shpStato4.Item(j - 1).BorderColor = System.Drawing.ColorTranslator.FromOle(intColore)
                shpStato5.Item(j - 1).BorderColor = System.Drawing.ColorTranslator.FromOle(intColore)
                shpStato6.Item(j - 1).BorderColor = System.Drawing.ColorTranslator.FromOle(intColore)
                shpStato7.Item(j - 1).BorderColor = System.Drawing.ColorTranslator.FromOle(intColore)
                shpStato8.Item(j - 1).BorderColor = System.Drawing.ColorTranslator.FromOle(intColore)
                shpStato9.Item(j - 1).BorderColor = System.Drawing.ColorTranslator.FromOle(intColore)
                shpStato10.Item(j - 1).BorderColor = System.Drawing.ColorTranslator.FromOle(intColore)

                ' Each frame gets an equal share of the width of fraStato(4), after 100-twip gaps
                ' at both edges and between columns. With 6000 twips and nCol = 8 this is (6000 -
                ' 900) / 8 = 637.5 twips.
                ObjFrame.Item(j - 1).Width = CInt(VB6.TwipsToPixelsX(((VB6.PixelsToTwipsX(fraStato(4).Width) - ((nCol + 1) * 100)) / nCol)))
                ' The column is (j - 1) Mod nCol and the row is (j - 1) \ nCol. With nCol = 8,
                ' frame j = 10 lands in column 1, row 1. Every page that gives ArrayIndex a value
                ' also sets nCol to 8, so neither division meets zero while the loop runs.
                ObjFrame.Item(j - 1).Left = CInt(VB6.TwipsToPixelsX(100 + ((j - 1) Mod nCol) * (VB6.PixelsToTwipsX(ObjFrame.Item(j - 1).Width) + 100)))

                ' Frames start 100 twips below the last range button when range buttons exist
                ' (intDispari > 0). Otherwise they start 250 twips from the top of fraStato(4).
                ' Here i is reused as a twip offset.
                If (intDispari > 0) Then
                    i = VB6.PixelsToTwipsY(ZoneRangeSSCommand(intDispari - 1).Top) + VB6.PixelsToTwipsY(ZoneRangeSSCommand(intDispari - 1).Height) + 100
                Else
                    i = 250
                End If
                ObjFrame.Item(j - 1).Top = CInt(VB6.TwipsToPixelsY(i + ((j - 1) \ nCol) * (VB6.PixelsToTwipsY(ObjFrame.Item(j - 1).Height) + 100)))


            End If
            ' ricerca aree
            ' ricerca etichette Aree
            ' Area/Linea/Uscita/Tastiera/Inseritore/Filtro
            If j <= Costanti.NMAX_AREE Then
                'UPGRADE_WARNING: Conversione Cadena() en s tiene un conflicto potencial porque tiene ahora otro valor predeterminado. Haga clic aquí para obtener più informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="042ED6E9-3AAD-434F-9D89-42B0D6EF2EE2"'
                myEtichetta = "A. "
                ' Area frames are refreshed inside the per-object loop. On a page whose ArrayIndex
                ' is below NMAX_AREE, only the first ArrayIndex area frames are updated.
                Item = j
                s = myEtichetta & VB6.Format(Item, "00")

                objArea = CType(CentraleXMonitor.Aree.Item("A" & VB6.Format(Item, "00")), CArea)
                If Not objArea Is Nothing Then

                    ' A defined area shows its name as the tooltip instead of the "A. nn" label.
                    s = objArea.Nome
                    'UPGRADE_WARNING: Luogo con condición Select Case modificado. Haga clic aquí para obtener più informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="057874F5-35D2-4F64-B777-59B971EC4BA8"'


                    Select Case j

                        ' The area frame color follows the area number j, using the same table as
                        ' the objects. An area missing from the collection keeps ControlText.
                        Case 1
                            intColoreArea = 8388608

                        Case 2
                            intColoreArea = 8421376

                        Case 3
                            '   rgb(0, 128, 0)   '.verde scuro()
                            intColoreArea = 32768

                        Case 4
                            intColoreArea = 32896

                        Case 5
                            '  rgb(255, 128, 0)   '.arancio()
                            intColoreArea = 33023

                        Case 6
                            '   rgb(255, 0, 0)     '.rosso()
                            intColoreArea = 255

                        Case 7
                            '   rgb(128, 0, 0)   '.rosso scuro()
                            intColoreArea = 128

                        Case 8
                            '   rgb(128, 0, 128)   ' lil
                            intColoreArea = 8388736

                    End Select
                Else
                    'UPGRADE_WARNING: Il colore predefinito dell'oggetto Label è stato modificato in &H80000012&. Haga clic aquí para obtener más información: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="5C1B75CB-691A-43B4-ABBD-8090CC11C270"'
                    intColoreArea = System.Drawing.ColorTranslator.ToOle(System.Drawing.SystemColors.ControlText)
                End If
                shpStatoA.Item(j - 1).BorderColor = System.Drawing.ColorTranslator.FromOle(intColoreArea)
                Call ToolTip1.SetToolTip(ObjFrameA.Item(j - 1), s)
            End If
        Next j

        ' fraStato(4) is placed 300 twips below fraStato(5). It is sized to end 100 twips under
        ' the last frame, ObjFrame(ArrayIndex - 1), whether or not that frame is visible.
        fraStato(4).Top = CInt(VB6.TwipsToPixelsY(VB6.PixelsToTwipsY(fraStato(5).Top) + VB6.PixelsToTwipsY(( _
                fraStato(5).Height)) + 300))
        If ArrayIndex > 0 Then
            fraStato(4).Height = CInt(VB6.TwipsToPixelsY(VB6.PixelsToTwipsY(ObjFrame.Item(ArrayIndex - 1).Top) + VB6.PixelsToTwipsY( _
                    ObjFrame.Item(ArrayIndex - 1).Height) + 100))
        End If

        fraStato(4).Visible = True

        Call VisualizzaLegenda()
        Select Case PaginaAttiva
            Case 1
                Select Case modCE64.fmainform.FamigliaCentrale
                    Case PanelFamily.DEFENDER

                        Call SelezionaOggetto(ModuloAusiliareSelezionatoAttivo - 1)
                End Select
                'UPGRADE_WARNING: Luogo con condición Select Case modificado. Haga clic aquí para obtener più informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="057874F5-35D2-4F64-B777-59B971EC4BA8"'
            Case 2

                Call SelezionaOggetto(LineaSelezionataAttiva)
                'UPGRADE_WARNING: Luogo con condición Select Case modificado. Haga clic aquí para obtener più informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="057874F5-35D2-4F64-B777-59B971EC4BA8"'
            Case 3
                Call SelezionaOggetto(UscitaSelezionataAttiva)
                'UPGRADE_WARNING: Luogo con condición Select Case modificado. Haga clic aquí para obtener più informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="057874F5-35D2-4F64-B777-59B971EC4BA8"'
            Case 4
                Call SelezionaOggetto(TastieraSelezionataAttiva - 1)
                'UPGRADE_WARNING: Luogo con condición Select Case modificado. Haga clic aquí para obtener più informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="057874F5-35D2-4F64-B777-59B971EC4BA8"'
            Case 5
                Call SelezionaOggetto(InseritoreSelezionatoAttivo - 1)
                'UPGRADE_WARNING: Luogo con condición Select Case modificado. Haga clic aquí para obtener più informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="057874F5-35D2-4F64-B777-59B971EC4BA8"'
            Case 6
                Call SelezionaOggetto(ModuloLineeSelezionatoAttivo - 1)
                'UPGRADE_WARNING: Luogo con condición Select Case modificado. Haga clic aquí para obtener più informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="057874F5-35D2-4F64-B777-59B971EC4BA8"'
            Case 7
                Call SelezionaOggetto(ModuloUsciteSelezionatoAttivo - 1)
        End Select

    End Sub

End Class
