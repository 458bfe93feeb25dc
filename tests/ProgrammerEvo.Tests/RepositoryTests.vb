Imports System.Xml

Public Class RepositoryTests

    ''' <summary>
    ''' Finds the list element under parent, creating it if needed, then appends one item with a
    ''' child element per row of fields (name, text); calling it again with the same listName adds
    ''' to that list, so LINEE ends up with two LINEA in call order.
    ''' </summary>
    Private Shared Sub AddPart(parent As XmlNode, listName As String, itemName As String, fields As String(,))
        Dim doc = parent.OwnerDocument
        Dim list = parent.SelectSingleNode(listName)
        If list Is Nothing Then list = parent.AppendChild(doc.CreateElement(listName))
        Dim item = list.AppendChild(doc.CreateElement(itemName))
        For i = 0 To fields.GetUpperBound(0)
            item.AppendChild(doc.CreateElement(fields(i, 0))).InnerText = fields(i, 1)
        Next
    End Sub

    <Fact>
    Public Sub SavedPlantIsLoadedBackWithAreasLinesAndOutputs()
        ' A random key, so a plant left over from another run cannot collide with this one.
        Dim key = "T" & Guid.NewGuid().ToString("N").Substring(0, 10)
        Dim plant As New Global.CE64Repository.CE64Plant(key, "Prova")
        Dim frame = plant.CreateXmlFrame()
        Dim centrale = frame.AppendChild(frame.OwnerDocument.CreateElement("CENTRALE"))
        centrale.AppendChild(centrale.OwnerDocument.CreateElement("MODELLO")).InnerText = "3"
        AddPart(centrale, "AREE", "AREA", {{"Numero", "1"}, {"Nome", "Uffici"}})
        AddPart(centrale, "LINEE", "LINEA", {{"Numero", "2"}, {"Nome", "Porta"}, {"Area", "1"}})
        AddPart(centrale, "LINEE", "LINEA", {{"Numero", "3"}, {"Nome", "Finestra"}, {"Area", "1"}})
        AddPart(centrale, "USCITE", "USCITA", {{"Numero", "4"}, {"Nome", "Sirena"}, {"Durata", "180"}})

        Dim repo As New Global.CE64Repository.CE64Repository
        repo.Add(plant)
        Assert.True(repo.Save())
        Try
            ' A second instance loads from storage, so the checks cover what was saved, not
            ' objects kept in memory.
            Dim back As New Global.CE64Repository.CE64Repository
            back.Load()
            Dim loaded = back.listOfPlants(key)
            Assert.Equal("Prova", loaded.Name)
            Assert.True(loaded.LoadVarFromXml())
            Assert.Equal(Global.CE64Repository.CE64Plant.Model.DEFENDER64, loaded.Modello)
            Assert.Equal("Uffici", loaded.Aree.Single().Nome)
            Assert.Equal({"Porta", "Finestra"}, loaded.Lines.Select(Function(l) l.Nome).ToArray())
            Assert.Equal(180, loaded.Outputs.Single().Durata)
        Finally
            ' Marking the plant Removed and saving again drops the test plant from the shared
            ' repository, even when an assertion fails.
            plant.Removed = True
            repo.Save()
        End Try
    End Sub
End Class
