Imports ProgrammerEvo

' The installation window as a user drives it: File > New opens it, a click in the tree selects an
' element and fills its page, the page's controls write into the element, the Edit menu copies and pastes.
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
End Class
