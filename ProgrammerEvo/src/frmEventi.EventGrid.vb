' Loads event logs from binary files into the fgrdEventi grid, in one of two record layouts.
' RiempiGrigliaEventi reads fixed-size records into mEvento and uses the IntestaGrigliaEventi
' columns. RiempiGrigliaEventiNP reads up to ten variable-length events per group into mEventoNP
' and uses the IntestaGrigliaEventiNP columns; both place rows through add_events. The selected
' area is kept in mEvArea, set by the optAreaEv buttons (which reload through RiempiGrigliaEventi)
' or by EvArea, and both fill routines use it to filter rows. mDisponibile is set on activation
' and cleared on close, and Disponibile reports it.
Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic.Compatibility
Partial Friend Class frmEventi
    Inherits System.Windows.Forms.Form

    'UPGRADE_ISSUE: Event fgrdEventi.DblClick was not upgraded. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="EFF9F14B-E667-454D-827C-B6D648E064E1"'
    Private Sub fgrdEventi_DblClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles fgrdEventi.DoubleClick
        ' Parses the current row back into event fields; if any step fails, the dialog is skipped.
        Dim Anno As Short
        Dim mese As String
        Dim giorno As String
        Dim Evento As Byte
        Dim Area As Byte
        Dim Par() As Byte
        Dim caricato As Boolean
        Dim riga As DataGridViewRow

        ' Eight parameter bytes, indexes 0 to 7.
        ReDim Par(7)

        ' CurrentRow can be Nothing, but it is only dereferenced inside the Try, so an empty grid
        ' ends up in the Catch.
        riga = fgrdEventi.CurrentRow
        caricato = False
        Try
            Anno = riga.HeaderCell.Value
            mese = riga.Cells(0).Value
            giorno = riga.Cells(1).Value
            Evento = riga.Cells(3).Value
            Area = riga.Cells(4).Value
            For I = 0 To 7
                ' Cell 5 is read as eight 3-character numbers spaced 4 characters apart, so I = 2
                ' starts at character 9. A short or non-numeric field throws and is caught below.
                Par(I) = CByte(Mid$(riga.Cells(5).Value, 1 + 4 * I, 3))
            Next

        Catch ex As Exception
            mese = ""
            giorno = ""
            ' True here marks a failed parse, not a loaded row.
            caricato = True
        End Try

        If Not caricato Then
            ' The advanced dialog opens only when EventoMultiplo returns something other than a
            ' single space for this event and area.
            If EventoMultiplo(Evento, Area) <> " " Then
                Call frmAdvanceEventi.RiempiGrigliaAdvanceEventi(Anno, mese, giorno, Evento, Area, Par)
                frmAdvanceEventi.ShowDialog()
            End If
        End If
    End Sub

    Private Sub frmEventi_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Activated
        ' Disponibile reports this flag, and FormClosed clears it.
        mDisponibile = True
    End Sub

    'UPGRADE_ISSUE: Form event frmEventi.Initialize was not upgraded. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="88B12AE1-6DE0-48A0-86F1-60C0686C026A"'
    Private Sub Form_Initialize_Renamed()
    End Sub

    Private Sub frmEventi_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim naree As Short

        ' Runs before any fill routine writes into mEventoNP, including its Tipo bytes.
        Call mEventoNP.Initialize()


        ' The CCentrale instance is created only once and is reused on later loads.
        If CentraleXEventi Is Nothing Then
            CentraleXEventi = New CCentrale
            Call AggiornaModello(fmainform.ModelloDaCentrale)
            CentraleXEventi.CreaStruttura()
        End If

        Select Case Pelromex.Utils.GetFamigliaCentrale(fmainform.ModelloDaCentrale)
            Case Pelromex.Utils.PanelFamily.DEFENDER
                fraAree.Visible = False
                ' naree is never assigned, so this always targets optAreaEv(0).
                optAreaEv(naree).Enabled = False
        End Select


        Call AggiornaStringhe(Me)

        cmdEventi.Enabled = False
        cmdEsportaEventi.Enabled = False
        cmdEsportaEventi.Enabled = True


        ' Places the form at 500 by 200 twips. Its width is the grid width plus 100 twips, and its
        ' height is the main form's client height less 200 twips.
        Me.SetBounds(VB6.TwipsToPixelsX(500), VB6.TwipsToPixelsY(200), VB6.TwipsToPixelsX(VB6.PixelsToTwipsX(fgrdEventi.Width) + 100), VB6.TwipsToPixelsY(VB6.PixelsToTwipsY(fmainform.ClientRectangle.Height) - 200))

    End Sub


    'UPGRADE_ISSUE: Event Form.Resize was not upgraded. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="FF1CBA18-A498-44EF-9775-F9E9E62D1151"'
    Private Sub frmEventi_Resize(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Resize
        ' The width follows the grid, so resizing only changes the height; a maximized window keeps
        ' the width of the MDI area (setting it there raises Resize again without end).
        If Me.WindowState = FormWindowState.Normal Then Me.Width = VB6.TwipsToPixelsX(VB6.PixelsToTwipsX(fgrdEventi.Width) + 200)
        fgrdEventi.Left = 0
        fgrdEventi.Top = 0
        ' The grid fills the client area above picEventi and leaves a 100-twip gap.
        fgrdEventi.Height = Me.ClientRectangle.Height - picEventi.Height - VB6.TwipsToPixelsY(100)

        ' Right-aligns cmdEventi inside picEventi with a 100-twip margin.
        cmdEventi.Left = VB6.TwipsToPixelsX(VB6.PixelsToTwipsX(picEventi.Width) - VB6.PixelsToTwipsX(cmdEventi.Width) - 100)
        ' Must run after the line above, because it places cmdEsportaEventi 100 twips left of
        ' cmdEventi's new position.
        cmdEsportaEventi.Left = VB6.TwipsToPixelsX(VB6.PixelsToTwipsX(cmdEventi.Left) - VB6.PixelsToTwipsX(cmdEsportaEventi.Width) - 100)
    End Sub

    ''' <summary>
    ''' Sets up seven unsortable columns for the fixed-record layout.
    ''' </summary>
    Private Sub IntestaGrigliaEventi()
        Dim I As Short
        Dim Larghezze As Integer()
        Dim Allineamento As DataGridViewContentAlignment()
        Dim Larghezza As Short

        With fgrdEventi
            .AllowUserToAddRows = False
            .AllowUserToDeleteRows = False
            .AllowUserToOrderColumns = False
            .AllowDrop = False

            .Rows.Clear()

            .ColumnCount = 7

            .Columns(0).HeaderCell.Value = GetLocaleString(IDLingua, "str" & CStr(1961))
            .Columns(1).HeaderCell.Value = GetLocaleString(IDLingua, "str" & CStr(1051))
            .Columns(2).HeaderCell.Value = GetLocaleString(IDLingua, "str" & CStr(1070))
            .Columns(3).HeaderCell.Value = "Ev."
            .Columns(4).HeaderCell.Value = "Par1"
            .Columns(5).HeaderCell.Value = "Par2"
            .Columns(6).HeaderCell.Value = "Par3"

            Larghezza = 350
            ' Entry 0 of each array is for the row header, and entries 1 to 7 are for columns 0 to
            ' 6. The total width is 350 plus the column widths: 350 + 13000 = 13350 twips, which
            ' fits in a Short.
            Larghezze = New Integer() {800, 2000, 600, 8000, 600, 600, 600, 600}
            Allineamento = New DataGridViewContentAlignment() {DataGridViewContentAlignment.MiddleCenter, DataGridViewContentAlignment.MiddleCenter, DataGridViewContentAlignment.MiddleCenter, DataGridViewContentAlignment.MiddleLeft, DataGridViewContentAlignment.MiddleLeft, DataGridViewContentAlignment.MiddleLeft, DataGridViewContentAlignment.MiddleLeft, DataGridViewContentAlignment.MiddleLeft}

            .RowHeadersWidth = VB6.TwipsToPixelsX(Larghezze(0))
            .RowHeadersDefaultCellStyle.Alignment = Allineamento(0)
            For I = 1 To .ColumnCount
                .Columns(I - 1).SortMode = DataGridViewColumnSortMode.NotSortable

                .Columns(I - 1).DefaultCellStyle.Alignment = Allineamento(I)
                .Columns(I - 1).Width = VB6.TwipsToPixelsX(Larghezze(I))
                Larghezza = Larghezza + Larghezze(I)
            Next I

            .Width = VB6.TwipsToPixelsX(Larghezza)
        End With
    End Sub

    ''' <summary>
    ''' Sets up six columns for the paged layout. Only the first three are visible; columns 3 to 5
    ''' still hold code, subcode and type data.
    ''' </summary>
    Private Sub IntestaGrigliaEventiNP()
        Dim I As Short
        Dim Larghezze As Integer()
        Dim Allineamento As DataGridViewContentAlignment()
        Dim Larghezza As Short

        With fgrdEventi
            .Rows.Clear()

            .ColumnCount = 6

            .Columns(0).HeaderCell.Value = GetLocaleString(IDLingua, "str" & CStr(1961))
            .Columns(1).HeaderCell.Value = GetLocaleString(IDLingua, "str" & CStr(1070))
            .Columns(2).HeaderCell.Value = GetLocaleString(IDLingua, "str" & CStr(8060))

            .Columns(3).HeaderCell.Value = ""
            .Columns(4).HeaderCell.Value = ""
            .Columns(5).HeaderCell.Value = ""

            Larghezza = 350
            Larghezze = New Integer() {800, 1800, 8000, 1800, 0, 0, 0}
            Allineamento = New DataGridViewContentAlignment() {DataGridViewContentAlignment.MiddleCenter, DataGridViewContentAlignment.MiddleCenter, DataGridViewContentAlignment.MiddleLeft, DataGridViewContentAlignment.MiddleCenter, DataGridViewContentAlignment.MiddleLeft, DataGridViewContentAlignment.MiddleLeft, DataGridViewContentAlignment.MiddleLeft}

            .RowHeadersWidth = VB6.TwipsToPixelsX(Larghezze(0))
            .RowHeadersDefaultCellStyle.Alignment = Allineamento(0)
            For I = 1 To .ColumnCount
                .Columns(I - 1).DefaultCellStyle.Alignment = Allineamento(I)
                ' DataGridView rejects a width below MinimumWidth, so the zero widths are raised
                ' to that minimum before the columns are hidden.
                .Columns(I - 1).Width = Math.Max(VB6.TwipsToPixelsX(Larghezze(I)), .Columns(I - 1).MinimumWidth)
                .Columns(I - 1).SortMode = DataGridViewColumnSortMode.NotSortable
                If Larghezze(I) = 0 Then
                    .Columns(I - 1).Visible = False
                    .Columns(I - 1).Resizable = DataGridViewTriState.NotSet
                    .Columns(I - 1).AutoSizeMode = DataGridViewAutoSizeColumnMode.None
                End If
                Larghezza = Larghezza + Larghezze(I)
            Next I

            ' Hidden columns add 0, so the width is 350 + 1800 + 8000 + 1800 = 11950 twips.
            .Width = VB6.TwipsToPixelsX(Larghezza)
        End With
    End Sub

    ''' <summary>
    ''' Appends cols as a new row, then pads with "!" rows until index pos exists, and labels row
    ''' pos with pos. On an empty grid with pos 1, the values land in row 0, one "!" row becomes row
    ''' 1, and row 1's header reads 1. From then on, each appended row is the one that gets
    ''' labelled.
    ''' </summary>
    Private Sub add_events(ByRef dgv As DataGridView, pos As Integer, ParamArray cols() As String)
        dgv.Rows.Add(cols)

        While (pos >= dgv.RowCount)
            dgv.Rows.Add(New Object() {"!", "!", "!", "!", "!", "!"})
        End While

        dgv.Rows(pos).HeaderCell.Value = CStr(pos)
    End Sub

    Public Sub RiempiGrigliaEventi()

        NumeroFile = FreeFile()
        ' The file is chosen by the one-based area, mEvArea + 1.
        NomeFile = DRV_EVNT_FILE(NEW_DRV_PATH, mEvArea + 1)
        FileOpen(NumeroFile, NomeFile, OpenMode.Binary)
        ' The Finally closes the file even when reading or building a date throws.
        Try


        Dim I As Short
        Dim K1 As Short
        Dim NumBlocchi As Integer
        Dim Deb As Integer
        Dim DataEvento As Date
        Dim g As Short
        Dim DataPars As Boolean

        Dim Mese1 As String
        Dim Giorno1 As String
        Dim Anno1 As String
        Dim Ora1 As String
        Dim Minuto1 As String

        ' A Short at byte 1 gives the end position of the record data.
        FileGet(NumeroFile, g, 1)

        Dim d_g As Byte
        FileGet(NumeroFile, d_g, 3)

        ' Byte 3 equal to 22 marks this layout.
        DataPars = (d_g = 22)

        If DataPars Then
            g = g - 1
            NumBlocchi = g \ Len(mEvento)
            Deb = 1
            ' Records start at byte 4 and step by the record length. A record is read only if its
            ' start is no greater than g - 1.
            K1 = 4
        Else
            ' Without the marker the file holds no records, so none is read.
            K1 = 1
            ' With K1 = 1 and g = 0, the loop below does not run.
            g = 0
        End If

        Call IntestaGrigliaEventi()

        For I = K1 To g Step Len(mEvento)
            FileGet(NumeroFile, mEvento, I)
            ' The stored year is an offset from 2004.
            Anno1 = VB6.Format(mEvento.Anno_Offset + 2004, "0000")
            Mese1 = VB6.Format(mEvento.Mese, "00")

            Giorno1 = VB6.Format(mEvento.Giorno, "00")
            Ora1 = VB6.Format(mEvento.Ora, "00")
            Minuto1 = VB6.Format(mEvento.Minuto, "00")

            ' Area 15 is shown under every area, and is labelled "S". Other records are shown only
            ' for the selected area, with the area number shown one-based.
            If mEvento.Area = 15 Or mEvento.Area = mEvArea Then
                Dim Conta As String = ""
                ' The date is built from its numeric parts, so the current culture does not affect it.
                DataEvento = New Date(mEvento.Anno_Offset + 2004, mEvento.Mese, mEvento.Giorno, mEvento.Ora, mEvento.Minuto, 0)

                ' Deb counts only the rows that are shown, starting at 1. In the format string,
                ' the second mm means minutes because it follows hh. An out-of-range part, such as
                ' month 0, makes New Date throw above, and the exception leaves the method after
                ' the Finally.
                add_events(fgrdEventi, Deb, VB6.Format(DataEvento, "dd/mm/yyyy hh:mm"),
                        IIf(mEvento.Area = 15, "S", mEvento.Area + 1),
                        StringaEvento(), CStr(mEvento.Evento), CStr(mEvento.Codice), CStr(mEvento.Partizione), CStr(mEvento.Varie))

                Deb = Deb + 1
            End If
        Next

        cmdEsportaEventi.Enabled = True
        Finally
            FileClose(NumeroFile)
        End Try
    End Sub

    ''' <summary>
    ''' Reads one byte. Any exception from FileGet, such as a read past the available data, leaves
    ''' Value at DefV instead.
    ''' </summary>
    Public Sub SafeFGet(ByVal FileNumber As Integer, ByRef Value As Byte,
       Optional ByVal RecordNumber As Long = -1,
       Optional ByVal DefV As Byte = 0)
        Try
            FileGet(FileNumber, Value, RecordNumber)
        Catch ex As Exception
            Value = DefV
        End Try
    End Sub


    ''' <summary>
    ''' Fills the grid with the events of one group. The header is rebuilt only for group 0, so
    ''' callers go from 0 upward and later groups append.
    ''' </summary>
    Public Sub RiempiGrigliaEventiNP(Group As Integer)
        NomeFile = DRV_EVNT_FILE(NEW_DRV_PATH, Group + 1)
        NumeroFile = FreeFile()
        FileOpen(NumeroFile, NomeFile, OpenMode.Binary)

        Dim Index As Short
        Dim I As Short
        Dim K1 As Short
        Dim g As Short

        Dim mese As String
        Dim giorno As String
        Dim Anno As String
        Dim Ora As String
        Dim Minuto As String

        Dim d_g As Byte
        Dim h_e As Byte

        Dim DataPage As Boolean
        Dim EventsForPage As Byte
        Dim NumeroPagina As Short = 0

        FileGet(NumeroFile, g, 1)
        FileGet(NumeroFile, d_g, 3)
        FileGet(NumeroFile, h_e, 4)

        ' Byte 3 equal to &H88 marks a data page. Without it, EventsForPage stays 0 and no event
        ' is read.
        DataPage = (d_g = &H88)

        If DataPage Then
            EventsForPage = 10
            ' Group n places its rows starting at n * 10; for example, group 2 starts at row 20.
            NumeroPagina = CShort(Group) * EventsForPage
            K1 = 4
        End If

        If Group = 0 Then
            Call IntestaGrigliaEventiNP()
        End If

        For I = 1 To EventsForPage
            ' Each event's fields sit at fixed offsets after K1: year offset from 2000, month,
            ' day, hour, minute, area, code, subcode, and then type bytes.
            SafeFGet(NumeroFile, mEventoNP.Anno_Offset, K1 + 1, 0)
            Anno = VB6.Format(mEventoNP.Anno_Offset + 2000, "0000")

            SafeFGet(NumeroFile, mEventoNP.Mese, K1 + 2, 0)
            mese = VB6.Format(mEventoNP.Mese, "00")

            SafeFGet(NumeroFile, mEventoNP.Giorno, K1 + 3, 0)
            giorno = VB6.Format(mEventoNP.Giorno, "00")

            SafeFGet(NumeroFile, mEventoNP.Ora, K1 + 4, 0)
            Ora = VB6.Format(mEventoNP.Ora, "00")

            SafeFGet(NumeroFile, mEventoNP.Minuto, K1 + 5, 0)
            Minuto = VB6.Format(mEventoNP.Minuto, "00")

            SafeFGet(NumeroFile, mEventoNP.Area, K1 + 6, 0)
            SafeFGet(NumeroFile, mEventoNP.Codice, K1 + 7, 0)
            SafeFGet(NumeroFile, mEventoNP.SubCodice, K1 + 8, 0)

            Dim segX As Integer
            ' segX is the event's length in bytes and decides how many type bytes it carries.
            segX = LunghezzaDatiEvento(mEventoNP.Codice)

            For Index = 0 To 8 - 1
                ' With segX = 10, Tipo(0) and Tipo(1) are read from K1 + 9 and K1 + 10, and the
                ' rest are zeroed. This keeps values from the previous event from carrying over.
                If segX >= 9 + Index Then
                    SafeFGet(NumeroFile, mEventoNP.Tipo(Index), K1 + 9 + Index, 0)
                Else
                    mEventoNP.Tipo(Index) = 0
                End If
            Next
            ' Moves K1 to the byte just before the next event.
            K1 += segX

            Select Case mEventoNP.Codice
                ' Code 0 carries no usable timestamp, so it is shown as 01/01/2000 00:00.
                Case 0
                    Minuto = "00"
                    Ora = "00"
                    giorno = "01"
                    mese = "01"
                    Anno = "2000"

            End Select
            ' Area 255 is shown under every area; other events only for the selected area.
            If mEventoNP.Area = 255 Or mEventoNP.Area = mEvArea Then
                Dim diofa As Date = Date.FromOADate(0)



                ' A zero day or month becomes 01 so that CDate can parse the string.
                If VB6.Format(giorno, "00") = "00" Then giorno = "01"

                If VB6.Format(mese, "00") = "00" Then mese = "01"

                Try
                    ' The day and month order follows IDLingua: 1000 uses month first, and any
                    ' other value uses day first.
                    If (IDLingua = 1000) Then
                        diofa = (CDate(mese & "/" & giorno & "/" & Anno & " " & Ora & ":" & Minuto))
                    Else
                        diofa = (CDate(giorno & "/" & mese & "/" & Anno & " " & Ora & ":" & Minuto))
                    End If


                Catch ex As Exception
                    ' Day and month are both 01, so this fallback reads the same in either order.
                    diofa = CDate("01/01/2000 00:00")
                End Try

                Dim maglio As String
                If (IDLingua = 1000) Then
                    ' Rebuilds the text from the parsed date with two-digit parts in the same
                    ' order as above.
                    maglio = (VB6.Format(diofa.Month, "00") & "/" & VB6.Format(diofa.Day, "00") & "/" & CStr(diofa.Year) & " " & VB6.Format(diofa.Hour, "00") & ":" & VB6.Format(diofa.Minute, "00"))
                Else
                    maglio = (VB6.Format(diofa.Day, "00") & "/" & VB6.Format(diofa.Month, "00") & "/" & CStr(diofa.Year) & " " & VB6.Format(diofa.Hour, "00") & ":" & VB6.Format(diofa.Minute, "00"))
                End If

                add_events(fgrdEventi, NumeroPagina, maglio,
                        StringaEventoNP(),
                        EventoMultiplo(mEventoNP.Codice, mEventoNP.SubCodice), CStr(mEventoNP.Codice), CStr(mEventoNP.SubCodice), evtTipo2String(mEventoNP.Tipo, "-"))

                ' Advances only for events that were shown, so filtered events leave no gaps in
                ' the rows.
                NumeroPagina = NumeroPagina + 1
            End If
        Next I

        cmdEsportaEventi.Enabled = True
        FileClose(NumeroFile)
    End Sub

    Public Function Disponibile() As Boolean
        ' True from activation until the form closes.
        Disponibile = mDisponibile
    End Function

    'UPGRADE_ISSUE: Event Form.QueryUnload was not upgraded. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="FCF6EECB-D864-4E21-AA7F-6A0566B8FE8C"'
    Private Sub frmEventi_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        mDisponibile = False
    End Sub

    'UPGRADE_WARNING: Event optAreaEv.CheckedChanged may fire when form is initialized. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="88B12AE1-6DE0-48A0-86F1-60C0686C026A"'
    Private Sub optAreaEv_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optAreaEv.CheckedChanged
        ' CheckedChanged fires on both the button losing the check and the one gaining it; only
        ' the newly checked button reloads the grid.
        If eventSender.Checked Then
            Dim Index As Short = optAreaEv.GetIndex(eventSender)
            mEvArea = CByte(Index)
            ' Reloads from the file for the newly selected area.
            Call RiempiGrigliaEventi()
        End If
    End Sub
    Public Property EvArea() As Byte
        Get
            Dim K As Byte
            ' The first checked button among 0 to 7 sets mEvArea. If none is checked, the last
            ' stored value is returned.
            For K = 0 To 7
                If optAreaEv(K).Checked Then
                    mEvArea = K
                    Exit For
                End If
            Next K
            EvArea = mEvArea
        End Get
        Set(ByVal Value As Byte)
            mEvArea = Value
            ' Checking a button that wasn't already checked raises CheckedChanged, which reloads
            ' the grid through RiempiGrigliaEventi.
            optAreaEv(mEvArea).Checked = True
        End Set
    End Property


End Class
