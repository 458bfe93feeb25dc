' Builds a grid inside panelTable that links registered connections to registered events, and
' reports user edits through its events. Callers register connections and events with
' addConnessione and addEvento, and supply headers, combo contents and event labels. They then
' call createFramework, which lays out one column per connection parameter, followed by one column
' per event. Each cell is placed by advancing the shared offsetColoumn and offsetRow cursors.
' Edits are mapped back to the registered objects by parsing each control's Tag, and creaMatch
' sets check states without echoing them as events.
Imports System.ComponentModel

Public Class TableConnections

    Private Const tTop As Short = 5
    Private Const lLeft As Short = 5
    Private connectionRows As Byte = 8
    ''' <summary>
    ''' Header cells span three cell heights so that parameter columns line up with event columns,
    ''' whose first three rows hold the label and two combo boxes.
    ''' </summary>
    Private Const headerRows As Byte = 3
    Private EventsColouns As Byte = 5

    Dim offsetColoumn As Short
    Dim offsetRow As Short

    Dim SizeCell As Size

    ''' <summary>
    ''' Number of parameter columns. Each addConnessione overwrites it with the length of its pars
    ''' array, so the last registered connection decides it.
    ''' </summary>
    Dim colsType1 As Byte = 2


    ''' <summary>
    ''' Check cells keyed by "event-connection", both parts zero-based, so creaMatch can find a cell
    ''' without searching the panel.
    ''' </summary>
    Dim ControlsMatch As New Collection


    Dim connessioni As New Collection
    Dim connessioniPars As New Collection

    Dim associazioni As New Collection

    Dim eventi As New Collection
    Dim eventiPars As New Collection
    Dim eventiParsB As New Collection

    Dim combofill As Collection
    Dim combofillB As Collection
    Dim eventsStrings As Collection

    Dim headerConnessioni() As String

    Dim enEv As Boolean = True

    Public Sub eventsList(c As Collection)
        eventsStrings = c
    End Sub

    Public Sub initComboBoxes(c As Collection, cc As Collection)
        combofill = c
        combofillB = cc
    End Sub

    Public Sub addConnessione(obj As Object, pars() As String)
        ' The key is the count before adding, so keys run "0", "1", ... while positional indexes
        ' start at 1; the handlers convert between the two.
        Dim i As String = connessioni.Count
        connessioni.Add(obj, i)
        connessioniPars.Add(pars, i)

        colsType1 = pars.Count
    End Sub

    Public Sub initAssociazione(c As Collection)
        associazioni = c

    End Sub

    Public Sub addEvento(obj As Object, pars() As String)
        Dim i As String = eventi.Count
        eventi.Add(obj, i)
        eventiPars.Add(pars, i)
    End Sub


    Public Sub clearAll()
        connessioni.Clear()
        connessioniPars.Clear()
        eventi.Clear()
        eventiPars.Clear()
        disposeCells()
        panelTable.Controls.Clear()
        ControlsMatch.Clear()

    End Sub

    Private Sub TableConnections_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        SizeCell = txtboxCell.Size

    End Sub

    Private Sub disposeCells()
        ' Runs backwards because disposing a control removes it from its parent's Controls, which
        ' would shift the indexes of a forward loop.
        For i As Integer = panelTable.Controls.Count - 1 To 0 Step -1
            panelTable.Controls(i).Dispose()
        Next
    End Sub

    Public Sub createFramework()
        SizeCell = txtboxCell.Size

        offsetColoumn = lLeft

        disposeCells()
        panelTable.Controls.Clear()
        ControlsMatch.Clear()

        ' Parameter columns come first, then event columns, each moving offsetColoumn right by one
        ' cell width. headerConnessioni must hold at least colsType1 entries.
        For i As Byte = 1 To colsType1
            createColoumnType1(i - 1)
        Next

        For i As Byte = 1 To eventi.Count
            createColoumnType2(i)
        Next

    End Sub

    Private Sub createColoumnType1(parIndex As Short)
        ' With a cell height of 20, the header covers y = 5 to 65 and the first connection starts
        ' at 65, the same row as the first check cell in each event column.
        offsetRow = 5

        createCellHeader(headerRows, parIndex)

        For i As Byte = 1 To connessioni.Count

            Dim V() As String = connessioniPars.Item(i)

            createCellText(V(parIndex), parIndex, i)

        Next

        offsetColoumn = offsetColoumn + SizeCell.Width
    End Sub

    WriteOnly Property initHeaderConnessioni As String()
        Set(value As String())
            headerConnessioni = value
        End Set
    End Property

    Private Sub createCellHeader(multiple As Short, pidx As Short)
        Dim tx As New TextBox
        tx.Multiline = True
        tx.Text = headerConnessioni(pidx)

        tx.Width = SizeCell.Width
        tx.Height = SizeCell.Height * multiple

        tx.Enabled = False

        tx.Location = New Point(offsetColoumn, offsetRow)
        panelTable.Controls.Add(tx)

        ' Advances the row cursor past every row the header spans.
        For i% = 1 To multiple
            offsetRow = offsetRow + SizeCell.Height
        Next
    End Sub

    Private Sub createCellText(val As String, typ As Short, n As Short, Optional Onlyread As Boolean = False)

        Dim tx As New TextBox
        tx.Name = "txctrl"
        tx.Text = val
        ' Tag is "parameter index-row", with the row 1-based, and it is parsed back in
        ' changeTextConn.
        tx.Tag = typ & "-" & n
        tx.Enabled = Not Onlyread

        tx.BorderStyle = BorderStyle.Fixed3D

        tx.Size = SizeCell

        tx.Location = New Point(offsetColoumn, offsetRow)
        tx.ReadOnly = Onlyread
        ' Attached after Text is set, so filling the grid raises no changeTextConnessioni.
        AddHandler tx.TextChanged, AddressOf changeTextConn
        panelTable.Controls.Add(tx)

        offsetRow = offsetRow + SizeCell.Height

    End Sub

    Event changeTextConnessioni(nome As String, nTel As String, obj As Object)

    Private Sub changeTextConn(sender As Object, e As EventArgs)
        Dim txBox As TextBox = sender
        Dim pos() As String = Split(txBox.Tag, "-")

        Select Case pos(0)

            Case "0"

                ' Assigning Text raises TextChanged again, so the handler runs once more with the
                ' shortened value and reports that.
                If (txBox.Text.Length > 16) Then txBox.Text = txBox.Text.Substring(0, 16)

                ' pos(1) is the 1-based row, so subtracting one gives the collection key; row 1
                ' maps to key "0".
                RaiseEvent changeTextConnessioni(txBox.Text, Nothing, connessioni(pos(1) - 1 & ""))

            Case "1"

                ' Only numbers or a lone "+" are kept. Any other input is cleared and reported as
                ' an empty value.
                If (IsNumeric(txBox.Text) Or StrComp(txBox.Text, "+") = 0) Then
                    If (txBox.Text.Length > 30) Then txBox.Text = txBox.Text.Substring(0, 30)
                    RaiseEvent changeTextConnessioni(Nothing, txBox.Text, connessioni(pos(1) - 1 & ""))
                Else
                    txBox.Text = ""
                    RaiseEvent changeTextConnessioni(Nothing, txBox.Text, connessioni(pos(1) - 1 & ""))
                End If


        End Select

    End Sub

    Private Sub createCellCombo(ev As Short)
        Dim c As New ComboBox

        Dim d() As String = eventiPars.Item(ev)


        For Each s In combofill
            c.Items.Add(s)
        Next

        ' Contains tests the collection key, so d(0) must be a key of combofill, not an item.
        If combofill.Contains(d(0)) Then
            c.SelectedItem = combofill.Item(d(0))
        Else
            c.SelectedItem = Nothing

        End If
        ' Attached after the initial selection, so building the combo raises no changeMessage.
        AddHandler c.SelectedIndexChanged, AddressOf changeIndex

        c.Size = SizeCell
        c.DropDownStyle = ComboBoxStyle.DropDownList
        c.Location = New Point(offsetColoumn, offsetRow)
        c.Tag = ev

        panelTable.Controls.Add(c)

        offsetRow = offsetRow + SizeCell.Height
    End Sub

    Private Sub createCellComboB(ev As Short)
        Dim c As New ComboBox

        Dim d() As String = eventiPars.Item(ev)


        For Each s In combofillB
            c.Items.Add(s)
        Next

        If combofillB.Contains(d(1)) Then
            c.SelectedItem = combofillB.Item(d(1))
        Else
            c.SelectedItem = Nothing

        End If
        AddHandler c.SelectedIndexChanged, AddressOf changeIndexB

        c.Size = SizeCell
        c.DropDownStyle = ComboBoxStyle.DropDownList
        c.Location = New Point(offsetColoumn, offsetRow)
        c.Tag = ev


        panelTable.Controls.Add(c)

        offsetRow = offsetRow + SizeCell.Height
    End Sub

    Event changeEvent(itm As Object, evento As Object)

    Private Sub changeIndexB(sender As Object, e As EventArgs)
        Dim cmb As ComboBox = sender

        ' Tag holds the 1-based event number as a number, so this is a positional lookup rather
        ' than a key lookup.
        RaiseEvent changeEvent(cmb.SelectedItem, eventi(cmb.Tag))
    End Sub

    Event changeMessage(msg As String, evento As Object)

    Private Sub changeIndex(sender As Object, e As EventArgs)
        Dim cmb As ComboBox = sender

        ' The index is passed as text; it is "-1" when nothing is selected.
        RaiseEvent changeMessage(cmb.SelectedIndex, eventi(cmb.Tag))
    End Sub

    Private Sub createColoumnType2(numEv As Short)
        offsetRow = 5

        ' Read-only label cell. Its Tag of -1 parts matches no case in changeTextConn.
        createCellText(eventsStrings(numEv), -1, -1, True)
        createCellComboB(numEv)
        createCellCombo(numEv)

        ' One check per connection, starting on the row below the two combo boxes, so each check
        ' aligns with that connection's text cells.
        For i As Byte = 1 To connessioni.Count
            createCellCheck(numEv - 1, i - 1)
        Next

        offsetColoumn = offsetColoumn + SizeCell.Width
    End Sub

    Private Sub createCellCheck(ne As Short, nConn As Short)
        Dim tx As New cellCheck.checkCell

        ' Both parts are zero-based, unlike the 1-based row in text cell tags.
        tx.Tag = ne & "-" & nConn
        ControlsMatch.Add(tx, tx.Tag)

        tx.Size = SizeCell

        tx.Visible = True

        AddHandler tx.CheckedChanged, AddressOf changeCheckConn

        tx.Location = New Point(offsetColoumn, offsetRow)
        panelTable.Controls.Add(tx)


        offsetRow = offsetRow + SizeCell.Height
    End Sub

    Event changeStateAssociation(st As Boolean, conn As Object, evento As Object)

    Private Sub changeCheckConn(ch As Boolean, sender As Object, e As EventArgs)

        Dim ch_p As CheckBox = sender
        ' Cleared by creaMatch, so programmatic changes are not reported back.
        If enEv Then
            Dim pos() As String = Split(ch_p.Tag, "-")
            ' The Tag parts are strings, so both lookups use the zero-based keys given at
            ' registration.
            RaiseEvent changeStateAssociation(ch, connessioni(pos(1)), eventi(pos(0)))
        End If
    End Sub

    Public Sub creaMatch(st As Boolean, evNum As Short, connNum As Short)

        ' Takes 1-based numbers. For example, evNum 2 and connNum 1 give the key "1-0".
        Dim c As cellCheck.checkCell = ControlsMatch(evNum - 1 & "-" & connNum - 1)

        enEv = False

        c.value = st
        enEv = True

    End Sub
End Class
