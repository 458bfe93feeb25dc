Imports ProgrammerEvo

' The installation window as a user drives it: File > New opens it, a click in the tree selects an
' element and fills its page, the page's controls write into the element, the Edit menu copies and pastes,
' File > Close and File > Export open the windows the user answers.
<Collection("Programma")>
Public Class DocumentTests

    ' File > New, as frmMain.CaricaImpianto(True, model) opens the window
    Private Shared Function Nuova(f As frmMain) As frmDocument
        f.CaricaImpianto(True, MODELLO)
        Return DirectCast(f.ActiveMdiChild, frmDocument)
    End Function

    ' a click on the node in the installation tree
    Private Shared Sub Seleziona(d As frmDocument, nome As String)
        d.trvwCentrale.SelectedNode = d.trvwCentrale.Nodes.Find(nome, True)(0)
        Application.DoEvents()
    End Sub

    ' what the control raises when the user leaves it (Leave) or presses a key on it (KeyDown)
    Private Shared Sub Solleva(c As Control, evento As String, e As EventArgs)
        GetType(Control).GetMethod("On" & evento, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(c, {e})
    End Sub

    ' runs the menu command while the user answers, in order, the modal windows it opens: a DialogResult is
    ' the button pressed in a message box, a String the file name typed into a file dialog and accepted
    Private Shared Sub Rispondendo(comando As ToolStripMenuItem, ParamArray risposte As Object())
        Dim coda As New Queue(Of Object)(risposte)
        Dim t As New Timer With {.Interval = 50}
        AddHandler t.Tick, Sub()
                               Dim m = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(x) x.Modal)
                               If m Is Nothing OrElse coda.Count = 0 Then Return
                               Dim r = coda.Dequeue()
                               If TypeOf r Is String Then
                                   m.ActiveControl.Text = CStr(r)
                                   DirectCast(m.AcceptButton, Button).PerformClick()
                               Else
                                   m.DialogResult = CType(r, DialogResult)
                               End If
                           End Sub
        t.Start()
        comando.PerformClick()
        t.Dispose()
        Assert.Empty(coda)
    End Sub

    <Fact>
    Public Sub ALineCopiedAndPastedOntoAnotherTakesItsSettingsAndKeepsItsNumberAndName()
        ConProgramma(Sub(f)
                         Dim d = Nuova(f)
                         Dim sorgente As CLinea = CentraleCorrente.Linee("L01"), destinazione As CLinea = CentraleCorrente.Linee("L05")
                         sorgente.Tipo = 4 : sorgente.TIngresso = 25 : sorgente.Opzioni = 9
                         Dim nome = destinazione.Nome
                         Seleziona(d, "L0101")      ' line 1 in partition 1
                         f.mnuCopia.PerformClick()
                         Seleziona(d, "L0205")      ' line 5 in partition 2
                         f.mnuIncolla.PerformClick()
                         Assert.Equal({4, 25, 9}, {CInt(destinazione.Tipo), CInt(destinazione.TIngresso), CInt(destinazione.Opzioni)})
                         Assert.Equal({5, 2}, {CInt(destinazione.Numero), CInt(destinazione.Partizione)})
                         Assert.Equal(nome, destinazione.Nome)
                         Assert.NotSame(sorgente, destinazione)
                         Assert.Equal(1, CInt(sorgente.Numero))
                     End Sub)
    End Sub

    <Fact>
    Public Sub TextComboAndCheckOnThePagesWriteIntoTheElement()
        ConProgramma(Sub(f)
                         Dim d = Nuova(f)
                         Dim linea As CLinea = CentraleCorrente.Linee("L02")
                         Seleziona(d, "L0102")
                         Assert.Equal(Trim(linea.Nome), d.txtLinea(0).Text)
                         d.txtLinea(0).Text = "Finestra sala"
                         Assert.Equal("Finestra sala", linea.Nome)
                         Assert.Contains("Finestra sala", d.trvwCentrale.SelectedNode.Text)
                         ' the first entries of the type list stand for the type of the same number
                         Dim tipo = If(linea.Tipo = 3, 4, 3)
                         d.cmbTipoLinea.SelectedIndex = tipo
                         Assert.Equal(tipo, CInt(linea.Tipo))
                         ' an AND link holds on both lines, and taking the line out of its area drops it on both
                         Seleziona(d, "L0103")
                         Dim compagna As CLinea = CentraleCorrente.Linee("L03")
                         d.cmbInAndCon.SelectedIndex = d.cmbInAndCon.FindString("L04")
                         Assert.Equal({4, 3}, {CInt(compagna.InAndCon), CInt(CentraleCorrente.Linee("L04").InAndCon)})
                         d.cmbLineaArea.SelectedIndex = 0
                         Assert.Equal({0, 0}, {CInt(compagna.InAndCon), CInt(CentraleCorrente.Linee("L04").InAndCon)})

                         ' an output lasting one minute whose minutes are cleared lasts the 3 seconds minimum
                         Dim uscita As CUscita = CentraleCorrente.Uscite("U01")
                         uscita.Durata = 60
                         Seleziona(d, "U01")
                         d.txtRitAtt(4).Text = "0"
                         Assert.Equal(3S, uscita.Durata)
                         Assert.Equal({"00", "00", "03"}, {d.txtRitAtt(5).Text, d.txtRitAtt(4).Text, d.txtRitAtt(3).Text})
                         ' Space in its event tree with no event selected changes nothing
                         d.trvwEvUscita(0).SelectedNode = Nothing
                         Solleva(d.trvwEvUscita(0), "KeyDown", New KeyEventArgs(Keys.Space))

                         Dim utente As CUtente = CentraleCorrente.Utenti("XU01")
                         Seleziona(d, "XU01")
                         Assert.Equal(Trim(utente.Nome), Trim(d.txtUtenti(1).Text))
                         Assert.False(d.chkUtenteAbilitato.Enabled)    ' an operator is never enabled
                         d.optTipoUtente(eTipoUtente.Cliente).Checked = True
                         Assert.Equal(eTipoUtente.Cliente, CType(utente.Tipo, eTipoUtente))
                         Assert.True(d.chkUtenteAbilitato.Enabled)
                         ' what a click on the box sets (Mono's Checked setter raises no CheckStateChanged)
                         d.chkUtenteAbilitato.CheckState = CheckState.Checked
                         Assert.Equal(1, CInt(utente.Abilitato))
                         d.chkUtenteAbilitato.CheckState = CheckState.Unchecked
                         Assert.Equal(0, CInt(utente.Abilitato))

                         ' a renamed output module marks the output modules' names to send
                         CentraleCorrente.SetToBeSent(False)
                         d.TabControlTrees.SelectedTab = CType(d.trvwHardWare.Parent, TabPage)
                         d.trvwHardWare.SelectedNode = d.trvwHardWare.Nodes.Find("O08", True)(0)    ' the on-board output module
                         Application.DoEvents()
                         d.txtModuloOUT.Text = "Uscite garage"
                         Assert.True(CentraleCorrente.ToBeSent_Nomi(10))
                     End Sub)
    End Sub

    <Fact>
    Public Sub DiallerAndChannelPagesOfAFittedDiallerWriteIntoItAndListItsContacts()
        ConProgramma(Sub(f)
                         Dim d = Nuova(f)
                         CentraleCorrente.ChangeMPEType(0, modCE64.MPEType.CT_BUS)     ' a dialler fitted as external module 0
                         Dim m As CCTBUS = CType(CentraleCorrente.GetMPE(0), CCTBUS)
                         m.Presente = True
                         d.InitTreeCentrale()
                         Dim contatto As CConnessione = m.Connessioni("R01")
                         contatto.Nome = "Portineria" : contatto.NumeroTelefonico = "0212345" : contatto(1) = 1   ' called by channel 1

                         Seleziona(d, "DY000")
                         ' a negative number typed in the dialler option and left goes back to the stored value
                         Dim opzione = d.txtOptDialler.Text
                         d.txtOptDialler.Text = "-1"
                         Solleva(d.txtOptDialler, "Leave", EventArgs.Empty)
                         Assert.Equal(opzione, d.txtOptDialler.Text)
                         ' an auto-dial channel box switches its channel's type
                         d.chkCanaliAd(1).CheckState = CheckState.Checked
                         Assert.Equal(0, CInt(m.Canali("N02").Tipo))
                         d.chkCanaliAd(1).CheckState = CheckState.Unchecked
                         Assert.Equal(1, CInt(m.Canali("N02").Tipo))

                         ' the channel page lists the contact by name, then number
                         Seleziona(d, "N01-0")
                         Dim griglia = {d._tabNumeri0, d._TabNumeri1, d._TabNumeri2, d._TabNumeri3}(m.Canali("N01").Tipo)
                         Assert.Equal({"Portineria", "0212345"}, {griglia.Rows(0).Cells(0).Value, griglia.Rows(0).Cells(1).Value})
                         ' Space in its event tree with no event selected changes nothing
                         d.trvwEvCanale.SelectedNode = Nothing
                         Solleva(d.trvwEvCanale, "KeyDown", New KeyEventArgs(Keys.Space))
                     End Sub)
    End Sub

    <Fact>
    Public Sub ANewInstallationListsTheAreasLinesUnderItsLinesNode()
        ConProgramma(Sub(f)
                         Dim d = Nuova(f)
                         Dim linee = d.trvwCentrale.Nodes.Find("LA01", True)(0)    ' "Linee" under area 1
                         Assert.Contains("L01", linee.Nodes.Cast(Of TreeNode).Select(Function(n) n.Name))
                     End Sub)
    End Sub

    <Fact>
    Public Sub BrowsingLinesLeavesTheirSensitivityAlone()
        ConProgramma(Sub(f)
                         Dim d = Nuova(f)
                         Seleziona(d, "L0102")
                         d.UpDownLinea(5).Value = 7
                         For Each nodo In {"L0103", "L0102", "L0103", "L0102"} : Seleziona(d, nodo) : Next
                         Assert.Equal(7S, CentraleCorrente.Linee("L02").Sensibilità)
                         Assert.Equal(7D, d.UpDownLinea(5).Value)
                     End Sub)
    End Sub

    <Fact>
    Public Sub OpeningAnAreaShowsTheClockSyncSettingWithoutChangingIt()
        ConProgramma(Sub(f)
                         Dim d = Nuova(f)
                         Dim programmatore = CentraleCorrente.ProgrammatoreOrario
                         For Each sincronizza In {True, False}
                             programmatore.SincronizzaOra = sincronizza
                             Seleziona(d, "L0101")
                             Seleziona(d, "A01")
                             Assert.Equal(sincronizza, programmatore.SincronizzaOra)
                             Assert.Equal(sincronizza, d.chkOptDialler(13).Checked)
                         Next
                     End Sub)
    End Sub

    <Fact>
    Public Sub ArrowsMoveTheSelectedPartitionOfAUserEveryTime()
        ConProgramma(Sub(f)
                         Dim d = Nuova(f)
                         Dim utente As CUtente = CentraleCorrente.Utenti("XU01")
                         utente.MaskAttivazioni = 2      ' arms its partitions in the order of the list
                         For i = 1 To 3 : utente.OrdinePartizioni(i) = CByte(i - 1) : Next
                         Seleziona(d, "XU01")
                         d.tabControlUtente.SelectedTab = d.TabPage33
                         d.lstUtentePartizioni(1).SelectedIndex = 0
                         Dim ordine = Function() {utente.OrdinePartizioni(1), utente.OrdinePartizioni(2), utente.OrdinePartizioni(3)}
                         d._UpDownUtentePartizioni_0.ButtonDown.PerformClick()
                         Assert.Equal(New Byte() {1, 0, 2}, ordine())
                         d._UpDownUtentePartizioni_0.ButtonDown.PerformClick()
                         Assert.Equal(New Byte() {1, 2, 0}, ordine())
                         d._UpDownUtentePartizioni_0.ButtonUp.PerformClick()
                         Assert.Equal(New Byte() {1, 0, 2}, ordine())
                     End Sub)
    End Sub

    <Fact>
    Public Sub ArrowsMoveAPartitionOfAnAreaAndTheRebuiltTreeKeepsTheOrder()
        ConProgramma(Sub(f)
                         Dim d = Nuova(f)
                         Seleziona(d, "PA01")                ' the partitions of area 1: P01, P02
                         d.lstPartArea.SelectedIndex = 1
                         d.UpDownPartArea.ButtonUp.PerformClick()
                         d.InitTreeCentrale()                ' as after a partition changes area, or on reopening
                         Seleziona(d, "P02") : Seleziona(d, "PA01")
                         Dim figli = d.trvwCentrale.Nodes.Find("PA01", True)(0).Nodes.Cast(Of TreeNode).Select(Function(n) n.Name)
                         Assert.Equal({"P02", "P01"}, figli)
                         Assert.Equal({1S, 2S}, {CentraleCorrente.Partizioni("P02").Ordine, CentraleCorrente.Partizioni("P01").Ordine})
                     End Sub)
    End Sub

    <Fact>
    Public Sub ClosePromptYesSavesAndClosesNoClosesCancelKeepsAndLaterClosesStillAsk()
        Dim dat = Path.Combine(Path.GetTempPath(), "pevo-" & Guid.NewGuid().ToString("N") & ".dat")
        Try
            ConProgramma(Sub(f)
                             Dim d = Nuova(f)
                             CentraleCorrente.NomeFile = dat : CentraleCorrente.Nuovo = False  ' as one opened from its file
                             CentraleCorrente.Modificato = True
                             Rispondendo(f.mnuChiudi, DialogResult.Yes)
                             Assert.True(d.IsDisposed)
                             Assert.True(File.Exists(dat))

                             Dim seconda = Nuova(f)
                             CentraleCorrente.Modificato = True
                             Rispondendo(f.mnuChiudi, DialogResult.Cancel)
                             Assert.False(seconda.IsDisposed)
                             Rispondendo(f.mnuChiudi, DialogResult.No)
                             Assert.True(seconda.IsDisposed)
                         End Sub)
        Finally
            File.Delete(dat)
        End Try
    End Sub

    <Fact>
    Public Sub ASecondXmlExportLeavesTheOtherFilesOfTheFolder()
        Dim cartella = Path.Combine(Path.GetTempPath(), "pevo-" & Guid.NewGuid().ToString("N"))
        Dim nota = Path.Combine(cartella, "sotto", "nota.txt")
        Directory.CreateDirectory(Path.GetDirectoryName(nota))
        File.WriteAllText(nota, "dell'utente")
        Try
            ConProgramma(Sub(f)
                             Nuova(f)
                             Rispondendo(f.mnuEsporta, Path.Combine(cartella, "a.xml"))
                             Rispondendo(f.mnuEsporta, Path.Combine(cartella, "b.xml"))
                             For Each nome In {"a.xml", "a.dat", "b.xml", "b.dat", Path.Combine("sotto", "nota.txt")}
                                 Assert.True(File.Exists(Path.Combine(cartella, nome)), nome)
                             Next
                         End Sub)
        Finally
            Directory.Delete(cartella, True)
        End Try
    End Sub
End Class
