''' <summary>
''' Builds a TableConnections grid with two connections and two events, ticks one checkbox cell
''' found by its Tag, and checks the changeStateAssociation arguments; it then clears the same cell
''' through creaMatch and expects no event. FindCell searches the control tree depth-first for the
''' checkCell with a matching Tag.
''' </summary>
Public Class TableConnectionsTests

    <Fact>
    Public Sub TickingACellRaisesTheAssociationOfItsConnectionAndEvent()
        Dim table As New TableCustom.TableConnections
        table.initHeaderConnessioni = {"Nome", "Telefono"}
        table.eventsList(New Collection From {"Allarme", "Guasto"})
        table.initComboBoxes(New Collection, New Collection)
        table.addConnessione("Casa", {"Casa", "0123"})
        table.addConnessione("Ufficio", {"Ufficio", "0456"})
        table.addEvento("EvAllarme", {"", ""})
        table.addEvento("EvGuasto", {"", ""})
        table.createFramework()

        Dim raised As New List(Of Object)
        AddHandler table.changeStateAssociation, Sub(st, conn, evento) raised.AddRange({st, conn, evento})
        ' The expected arguments show that tag "1-0" pairs connection "Casa" with event
        ' "EvGuasto", and creaMatch(False, 2, 1) reaches this same cell.
        Dim cell = FindCell(table, "1-0")
        cell.value = True

        Assert.Equal(New Object() {True, "Casa", "EvGuasto"}, raised.ToArray())
        raised.Clear()
        table.creaMatch(False, 2, 1)
        Assert.Empty(raised)
        Assert.False(cell.value)
    End Sub

    Private Shared Function FindCell(parent As Control, tag As String) As cellCheck.checkCell
        For Each c As Control In parent.Controls
            If TypeOf c Is cellCheck.checkCell AndAlso CStr(c.Tag) = tag Then Return c
            Dim found = FindCell(c, tag)
            If found IsNot Nothing Then Return found
        Next
        Return Nothing
    End Function
End Class
