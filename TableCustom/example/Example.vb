' Example of the TableConnections control: two connections (rows) against three events
' (columns); ticking a cell reports the connection and the event in the window title.
Module Example

    Sub Main()
        Dim f As New Form With {.Text = "TableConnections", .Size = New Size(640, 320)}
        Dim t As New TableCustom.TableConnections With {.Dock = DockStyle.Fill}
        f.Controls.Add(t)

        ' The second argument of each Add is the item's key; the event names are added without
        ' keys, as plain values.
        Dim messaggi As New Collection, tipi As New Collection, nomiEventi As New Collection
        messaggi.Add("Messaggio 1", "M1") : messaggi.Add("Messaggio 2", "M2")
        tipi.Add("Vocale", "V") : tipi.Add("SMS", "S")
        nomiEventi.Add("Allarme") : nomiEventi.Add("Manomissione") : nomiEventi.Add("Rete assente")
        t.initComboBoxes(messaggi, tipi)
        t.eventsList(nomiEventi)
        t.initHeaderConnessioni = {"Nome", "Telefono"}

        t.addConnessione("Ufficio", {"Ufficio", "0123456789"})
        t.addConnessione("Vigilanza", {"Vigilanza", "0987654321"})
        ' Each pair reuses the keys given to messaggi and tipi above: first a message key, then a
        ' type key.
        t.addEvento("Allarme", {"M1", "V"})
        t.addEvento("Manomissione", {"M2", "S"})
        t.addEvento("Rete assente", {"M1", "S"})
        t.createFramework()
        t.creaMatch(True, 1, 2)

        ' These handlers are attached only after the table is built, so no event raised by the
        ' calls above reaches them.
        AddHandler t.changeStateAssociation, Sub(st As Boolean, conn As Object, evento As Object) f.Text = conn & " / " & evento & ": " & st
        AddHandler t.changeTextConnessioni, Sub(nome As String, nTel As String, conn As Object) f.Text = conn & ": " & nome & nTel
        Application.Run(f)
    End Sub

End Module
