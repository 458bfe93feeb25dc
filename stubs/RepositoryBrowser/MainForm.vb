' Stand-in for the panel maker's repository browser (RepositoryBrowser): a plain window that
' lists the plants kept in the CE64Repository folder.
Namespace RepositoryBrowser

    Public Class MainForm
        Inherits System.Windows.Forms.Form

        Private lsvPlants As New System.Windows.Forms.ListView With {.Dock = System.Windows.Forms.DockStyle.Fill, .View = System.Windows.Forms.View.Details, .FullRowSelect = True}
        Private IDLingua As Short

        Public Sub New()
            Size = New System.Drawing.Size(640, 360)
            Controls.Add(lsvPlants)
            AddHandler Load, Sub() Riempi()
        End Sub

        ' 0 = Italian, 10000 = French, anything else English, as the program numbers its languages.
        Public Function setLanguage(ByVal IDLingua As Short) As MainForm
            Me.IDLingua = IDLingua
            Dim t() As String = If(IDLingua = 0, {"Archivio impianti", "Chiave", "Nome", "Modello", "Descrizione", "Modificato", "Aree", "Linee", "Uscite"},
                                If(IDLingua = 10000, {"Archive des installations", "Clé", "Nom", "Modèle", "Description", "Modifié", "Zones", "Lignes", "Sorties"},
                                {"Plant repository", "Key", "Name", "Model", "Description", "Modified", "Areas", "Lines", "Outputs"}))
            Text = t(0)
            lsvPlants.Columns.Clear()
            For i As Integer = 1 To t.Length - 1
                lsvPlants.Columns.Add(t(i), 90)
            Next
            Return Me
        End Function

        Private Sub Riempi()
            If lsvPlants.Columns.Count = 0 Then setLanguage(IDLingua)
            Dim rep As New CE64Repository.CE64Repository
            rep.Load()
            lsvPlants.Items.Clear()
            For Each p As CE64Repository.CE64Plant In rep.Plants
                Dim it As System.Windows.Forms.ListViewItem = lsvPlants.Items.Add(p.Key)
                it.SubItems.Add(p.Name)
                If p.LoadVarFromXml() Then
                    it.SubItems.AddRange({p.Modello.ToString, p.Descrizione, p.DataModifica.ToString, p.Aree.Count.ToString, p.Lines.Count.ToString, p.Outputs.Count.ToString})
                End If
            Next
        End Sub

    End Class

End Namespace
