Imports ProgrammerEvo
Imports UserCE64T

Public Class OperatorTests

    <Fact>
    Public Sub UnOperatoreAggiuntoEntraConLaSuaPasswordEConUnAltraNo()
        Programma.Avvia()
        Dim nome = "T" & Guid.NewGuid().ToString("N").Substring(0, 10).ToUpper()
        'come frmOperatori.CmdOp_Click(1): nuovo operatore di livello 2, senza password
        Dim COp As New COperatore With {.Nome = nome}
        Assert.False(COp.Esiste)
        COp.Password = ""
        COp.Livello = 2
        COp.Opzioni = 1
        COp.Salva()
        Try
            Dim login As New frmVerifica With {.CurrOp = OperatoreCorrente}
            login.Authenticate(nome, "", False)
            Assert.True(login.VerOK)
            Assert.Equal(COperatore.CE64TLivelli.CE64T_OPLVL_UTNT, OperatoreCorrente.Livello)

            'le opzioni di report che il suo livello consente, scelte con "tutte" anche una seconda volta (frmSetReport)
            AggiornaModello(fmainform.Modello) 'i limiti che Main imposta all'avvio
            OpzioniReport = 0
            Dim rpt As New frmSetReport
            rpt.Show()
            rpt.cmdRptOpt(2).PerformClick()
            rpt.cmdRptOpt(2).PerformClick()
            Assert.Equal(CUShort(42016), OpzioniReport)
            rpt.Close()

            'la propria password, come frmPassword
            Dim pwd As New frmPassword
            pwd.Show()
            pwd.txtPwd(0).Text = "Segreta1"
            pwd.txtPwd(1).Text = "Segreta1"
            pwd.cmdOperatore(0).PerformClick()

            login.Authenticate(LCase(nome), "Segreta1", False)
            Assert.True(login.VerOK)
            login.Authenticate(nome, "", False)
            Assert.False(login.VerOK)
            login.Authenticate(nome, "segreta1", False)
            Assert.False(login.VerOK)
            login.Authenticate("X" & nome, "Segreta1", False)
            Assert.False(login.VerOK)
        Finally
            COp.Elimina()
        End Try
    End Sub
End Class
