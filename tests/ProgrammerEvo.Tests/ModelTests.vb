Imports ProgrammerEvo
Imports Pelromex.Utils

Friend Module Programma
    'lo stato che modCE64.Main prepara per questi percorsi: la lingua e la finestra principale
    Friend Sub Avvia()
        ' The language index is set first because SetupCultureInfo is called with it; fmainform
        ' must point at the designer's frmMain before any AggiornaModello call, since the first
        ' test reads the model back from fmainform.Modello.
        IDLingua = 0
        SetupCultureInfo(IDLingua)
        fmainform = Global.ProgrammerEvo.My.MyProject.Forms.frmMain
    End Sub
End Module

Public Class ModelTests
    Implements IDisposable

    ''' <summary>
    ''' One progress monitor over a label and a bar that sit on no form, passed to every Salva,
    ''' Carica, Esporta and Importa call in these tests.
    ''' </summary>
    Private ReadOnly pm As New ProgressMonitor(New ToolStripLabel, New ToolStripProgressBar)
    ''' <summary>
    ''' A folder name with a fresh GUID, so each test class instance writes its files apart from any
    ''' other run; Dispose removes it with everything inside.
    ''' </summary>
    Private ReadOnly cartella As String = Path.Combine(Path.GetTempPath(), "pevo" & Guid.NewGuid().ToString("N"))

    Public Sub New()
        ' Avvia runs in every constructor, so the language and main form are in place whichever
        ' test runs first.
        Programma.Avvia()
        Directory.CreateDirectory(cartella)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Directory.Delete(cartella, True)
    End Sub

    'come frmMain.CaricaImpianto(True, Model)
    Private Function NuovoImpianto(modello As PanelModel) As CCentrale
        Dim c As New CCentrale With {.Numero = 1, .Nuovo = True, .ModelloCentrale = modello, .NomeFile = ""}
        c.Nome = "Prova"
        ' Aggiungi's return value, not c, becomes CentraleCorrente, and the function returns that
        ' same current panel; AggiornaModello then runs before CreaStruttura, so the structure is
        ' built after the model's limits are set.
        CentraleCorrente = ElencoCentrali.Aggiungi(c)
        AggiornaModello(CByte(modello))
        CentraleCorrente.CreaStruttura()
        CentraleCorrente.ImpostaUsciteOnBoard()
        SetToBeSend(True)
        Return CentraleCorrente
    End Function

    ''' <summary>
    ''' This member hides System.IO.File inside the class, which is why the old-release step writes
    ''' IO.File.OpenWrite.
    ''' </summary>
    Private Function File(nome As String) As String
        Return Path.Combine(cartella, nome)
    End Function

    Private Shared Function Uscita(c As CCentrale, n As Integer) As CUscita
        ' The key is "U" plus two digits, so n = 9 gives "U09".
        Return c.Uscite("U" & n.ToString("00"))
    End Function
    Private Shared Function Utente(c As CCentrale, chiave As String) As CUtente
        Return c.Utenti(chiave)
    End Function
    Private Shared Function Tastiera(c As CCentrale, n As Integer) As CTastiera
        Return c.Tastiere("T" & n.ToString("00"))
    End Function

    Private Shared Function Eventi(u As CUscita) As Integer()
        ' Only the first character's code of each event string is kept, so an event Chr(200) &
        ' Chr(3) reads as 200.
        Return Enumerable.Range(0, u.NEventi).Select(Function(i) Asc(u.GetEventiUscita(i))).ToArray()
    End Function

    ''' <summary>
    ''' Modifica and Verifica work as a pair: each value written here is asserted by Verifica after
    ''' a save, export or import. Verifica also checks defaults Modifica leaves alone, such as
    ''' output 1's events and XU01's code.
    ''' </summary>
    Private Shared Sub Modifica(c As CCentrale)
        Uscita(c, 3).Durata = 45
        Uscita(c, 9).Durata = 600
        Uscita(c, 9).LetEventiUscita(Chr(200) & Chr(3), True)
        With Utente(c, "XU02")
            ' Codes are padded with Chr(255): "2468" plus three pads and "135790" plus one both
            ' make seven bytes, and Verifica trims the pads back off.
            .Codice = StringToBytesArray("2468" & New String(Chr(255), 3))
            .Attivo = True
            .Partizioni(1) = 0
            .Partizioni(2) = 3
        End With
        Tastiera(c, 2).Presente = True
        Tastiera(c, 2).AreeTastiera = 3
        Utente(c, "XM1").Codice = StringToBytesArray("135790" & Chr(255))
        c.ModuliInput(2).NMorsetti = 4
        c.ProgrammatoreOrario.DataOraLegale = New Date(2027, 3, 28, 2, 0, 0)
    End Sub

    Private Shared Sub Verifica(c As CCentrale)
        Assert.Equal(45S, Uscita(c, 3).Durata)
        Assert.Equal(600S, Uscita(c, 9).Durata)
        Assert.Equal({193, 195, 194, 145, 146, 152, 181}, Eventi(Uscita(c, 1)))
        Assert.Equal(1S, Uscita(c, 9).NEventi)
        Assert.Equal(Chr(200) & Chr(3), Uscita(c, 9).GetEventiUscita(0))
        Assert.Equal("2468", BytesArrayToString(Utente(c, "XU02").Codice).TrimEnd(Chr(255)))
        Assert.Equal(New Byte() {0, 3}, {Utente(c, "XU02").Partizioni(1), Utente(c, "XU02").Partizioni(2)})
        Assert.Equal("9876", BytesArrayToString(Utente(c, "XU01").Codice).TrimEnd(Chr(255)))
        Assert.Equal("135790", BytesArrayToString(Utente(c, "XM1").Codice).TrimEnd(Chr(255)))
        Assert.True(Tastiera(c, 2).Presente)
        Assert.Equal(3, Tastiera(c, 2).AreeTastiera)
        Assert.Equal(4S, c.ModuliInput(2).NMorsetti)
        Assert.Equal(New Date(2027, 3, 28, 2, 0, 0), c.ProgrammatoreOrario.DataOraLegale)
    End Sub

    <Fact>
    Public Sub AggiornaModelloImpostaILimitiEUnDatDelModelloSupportatoSiApre()
        CentraleCorrente = New CCentrale
        AggiornaModello(CByte(PanelModel.DEFENDER_24))
        Assert.Equal(PanelModel.DEFENDER_24, fmainform.Modello)
        Assert.Equal({24, 22, 24, 12, 4}, {CInt(NMAX_LINEE), CInt(NMAX_USCITE), CInt(NMAX_UTENTI), CInt(NMAX_PARTIZIONI), NMAX_SUPERTASTI})
        ' Same model, now with firmware "11.2": the super-key limit goes from 4 to 12, so
        ' AggiornaModello also weighs the firmware.
        CentraleCorrente.FirmWare = "11.2"
        AggiornaModello(CByte(PanelModel.DEFENDER_24))
        Assert.Equal(12, NMAX_SUPERTASTI)
        AggiornaModello(CByte(PanelModel.DEFENDER_8))
        Assert.Equal({8, 14, 8, 4, 4}, {CInt(NMAX_LINEE), CInt(NMAX_USCITE), CInt(NMAX_UTENTI), CInt(NMAX_PARTIZIONI), CInt(N_LINEE_ONBOARD)})

        ' Both files are saved from a DEFENDER_64T structure and differ only in the model byte;
        ' the unsupported one reloads with its model kept but IsEvoPlant False and no lines (65
        ' for the supported one).
        For Each m In {PanelModel.DEFENDER_64T, PanelModel.MODEL_UNSUPPORTED_8}
            Dim c = NuovoImpianto(PanelModel.DEFENDER_64T)
            c.ModelloCentrale = m
            c.NomeFile = File(m.ToString() & ".dat")
            c.Salva(pm)
            Dim letta As New CCentrale With {.NomeFile = c.NomeFile}
            letta.Carica(pm)
            Dim supportato = m = PanelModel.DEFENDER_64T
            Assert.Equal(CByte(m), letta.ModelloCentrale)
            Assert.Equal(supportato, letta.IsEvoPlant)
            Assert.Equal(If(supportato, 65, 0), letta.Linee.Count)
        Next

        'un .dat di una release precedente (243): tre moduli d'uscita, quello a bordo nel primo posto
        Dim v = NuovoImpianto(PanelModel.DEFENDER_64T)
        v.ModuliOutput("O00").Nome = "ON BOARD"
        For i = 3 To NMAX_MODULI_OUTPUT
            v.ModuliOutput.Remove("O" & i.ToString("00"))
        Next
        v.NomeFile = File("vecchio.dat")
        v.Salva(pm)
        ' OpenWrite opens the existing file without truncating it, so only the first byte is
        ' overwritten with 243 and the rest of the saved data stays.
        Using s = IO.File.OpenWrite(v.NomeFile)
            s.WriteByte(243)
        End Using
        Dim vecchia As New CCentrale With {.NomeFile = v.NomeFile}
        vecchia.Carica(pm)
        ' The file kept only O00 to O02, yet it loads with NMAX_MODULI_OUTPUT + 1 modules, and the
        ' one named "ON BOARD" sits under the last key rather than O00.
        Assert.Equal(NMAX_MODULI_OUTPUT + 1, vecchia.ModuliOutput.Count)
        Assert.Equal("ON BOARD", vecchia.ModuliOutput("O" & NMAX_MODULI_OUTPUT.ToString("00")).Nome)
    End Sub

    <Fact>
    Public Sub UnNuovoImpiantoHaUsciteUtentiETastiere()
        Dim c = NuovoImpianto(PanelModel.DEFENDER_64T)
        ' 32 outputs plus 8 groups of 4, 64 in all.
        Assert.Equal(32 + 8 * 4, c.Uscite.Count)
        Assert.True(Uscita(c, 6).Definita)
        Assert.False(Uscita(c, 7).Definita)
        Assert.Equal(180S, Uscita(c, 1).Durata)
        Assert.Equal(24 + 2, c.Utenti.Count)
        Assert.True(Utente(c, "XU01").Attivo)
        Assert.Equal("111111", BytesArrayToString(Utente(c, "XM1").Codice).TrimEnd(Chr(255)))
        Assert.Equal(8, c.Tastiere.Count)
        Assert.True(Tastiera(c, 0).Presente)
        Assert.False(Tastiera(c, 1).Presente)
    End Sub

    <Fact>
    Public Sub SalvatoERiapertoConservaUsciteUtentiETastiere()
        'col modulo radio a bordo, salvato senza la copia XML del repository
        Dim c = NuovoImpianto(PanelModel.DEFENDER_HYBRID)
        Modifica(c)
        'una lacuna nell'elenco e una partizione che non esiste, come nei file delle vecchie release
        Utente(c, "XU03").Partizioni(3) = 5
        Utente(c, "XU03").OrdinePartizioni(1) = 12
        c.NomeFile = File("impianto.dat")
        c.Salva(pm)
        'come frmMain.CaricaImpianto(False, ...)
        Dim letta As New CCentrale With {.NomeFile = c.NomeFile}
        letta.Carica(pm)
        letta.VerificaDatiCaricati()
        Verifica(letta)
        ' The hybrid model's on-board radio module comes back as a CModuloWL under W00.
        Assert.IsType(Of CModuloWL)(letta.ModuliEsterni("W00"))
        Assert.Equal({5, 255, 255}, {1, 2, 3}.Select(Function(i) CInt(Utente(letta, "XU03").Partizioni(i))))
        Assert.Equal(255, Utente(letta, "XU03").OrdinePartizioni(1))
    End Sub

    <Fact>
    Public Sub EsportatoInTxtEXmlEImportatoConservaUsciteUtentiETastiere()
        Dim c = NuovoImpianto(PanelModel.DEFENDER_64)
        Modifica(c)
        c.NomeExpFile = File("impianto.txt")
        c.Esporta(pm)

        'ramo .xml di frmMain.EsportaImpianto
        Dim xml = File("impianto.xml")
        Dim plant As New Global.CE64Repository.CE64Plant(xml, c.Nome)
        ' The XML frame is built and stored in XNode before Salva is called with an explicit .dat
        ' path; repo.Save then writes impianto.xml into the test folder and returns True.
        c.XNode = plant.CreateXmlFrame()
        c.Salva(pm, File("impianto.dat"))
        Dim repo As New Global.CE64Repository.CE64Repository
        repo.Add(plant)
        Assert.True(repo.Save(cartella, "impianto.xml"))

        For Each esportato In {c.NomeExpFile, xml}
            ' Both the .txt from Esporta and the .xml from the repository go through the same
            ' Importa and must give the same model and values.
            Dim importata As New CCentrale With {.Numero = 2, .NomeExpFile = esportato}
            importata.Importa(pm)
            Assert.Equal(CByte(PanelModel.DEFENDER_64), importata.ModelloCentrale)
            Verifica(importata)
        Next

        ' a dialler or an output module that can't be read fails the load
        For Each sezione In {"DIALLERS", "MODULIOUT"}
            Dim doc As New Xml.XmlDocument
            doc.Load(xml)
            ' Every field of the first entry in the section becomes "x", and CaricaXml must return
            ' False; the section name is the assertion's message.
            For Each campo As Xml.XmlNode In doc.SelectSingleNode("/PLANT/CENTRALE/" & sezione).FirstChild.ChildNodes : campo.InnerText = "x" : Next
            Dim guasto = File(sezione & ".xml")
            doc.Save(guasto)
            Assert.False(New CCentrale With {.Numero = 3}.CaricaXml(pm, guasto), sezione)
        Next
    End Sub

    <Fact>
    Public Sub SenzaIlDatabaseDelReportLaStampaSegnalaIlFileMancanteSenzaComandiOleDb()
        'come frmMain.BackgroundWorker1_DoWork dove manca Database\CE64TRPT.mdb: 53, file non trovato; un comando
        'OleDb costruito senza connessione (sotto Mono OleDb non c'è) ferma il programma dal suo finalizzatore
        Assert.Equal(53, InitDBReport())
    End Sub

    <Fact>
    Public Sub VerificaCodiceRifiutaUnCodiceGiaInUso()
        Dim c = NuovoImpianto(PanelModel.DEFENDER_64)
        Dim u2 = Utente(c, "XU02")
        ' Results traced here: 1 when XU02 would take XU01's "9876", the same digits reordered,
        ' its first three digits, or "1111112", which begins with XM1's "111111"; 0 for XU01
        ' keeping its own code and for a free "5555"; 2 for a dot, a letter or a single digit.
        Assert.Equal(1S, c.VerificaCodice(u2, "9876"))
        Assert.Equal(1S, c.VerificaCodice(u2, "9867"))
        Assert.Equal(1S, c.VerificaCodice(u2, "987"))
        Assert.Equal(1S, c.VerificaCodice(u2, "1111112"))
        Assert.Equal(0S, c.VerificaCodice(Utente(c, "XU01"), "9876"))
        Assert.Equal(0S, c.VerificaCodice(u2, "5555"))
        Assert.Equal(2S, c.VerificaCodice(u2, "12.4"))
        Assert.Equal(2S, c.VerificaCodice(u2, "7"))
        Assert.Equal(2S, c.VerificaCodice(u2, "12a4"))
    End Sub
End Class
