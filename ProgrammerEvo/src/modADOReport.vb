''' <summary>
''' Holds module-wide references to the shared table recordsets so report code can reach each table
''' through a field. InitDBReport must run first, because it fills every field from Recordsets and
''' reports a nonzero code on failure. WipeDatabases then empties the tables through those same
''' fields, and rkCentrale is the one field it leaves alone.
''' </summary>
Module modADOReport

    'password accesso al database
    Public Const DB_PASSWORD As String = "<DB_PASSWORD>"

    ''' <summary>
    ''' Filled by InitDBReport but never cleared by WipeDatabases, so its rows survive a wipe.
    ''' </summary>
    Public rkCentrale As DbRecordset
    Public rkAree As DbRecordset
    Public rkPartizioni As DbRecordset
    Public rkLinee As DbRecordset
    Public rkLineePartizioni As DbRecordset
    Public rkUscite As DbRecordset
    Public rkUsciteEventi As DbRecordset
    Public rkModuliInput As DbRecordset
    Public rkModuliOutput As DbRecordset
    Public rkTastiere As DbRecordset
    Public rkInseritori As DbRecordset
    Public rkUtenti As DbRecordset
    Public rkUtentiOggetti As DbRecordset
    Public rkAscolto As DbRecordset
    Public rkProgOrario As DbRecordset
    Public rkFestività As DbRecordset
    Public rkAzioni As DbRecordset
    Public rkConnessioni As DbRecordset
    Public rkCanali As DbRecordset
    Public rkCanaleEventi As DbRecordset
    Public rkDialler As DbRecordset
    Public rkModAux As DbRecordset
    Public rkModLan As DbRecordset
    Public rkModWL As DbRecordset
    Public rkWLDevice As DbRecordset
    Public rkWLEventiUscita As DbRecordset
    Public rkWLTastiTelecomando As DbRecordset

    ''' <summary>
    ''' Copies the recordset references from Recordsets. Each field points at the same object as its
    ''' Recordsets member. Without the report database nothing is built and 53 (file not found) is
    ''' returned.
    ''' </summary>
    Public Function InitDBReport() As Integer
        ' Any assignment that raises lets the rest still run, and the error surfaces through
        ' Err.Number in the return value.
        On Error Resume Next
        ' Without a connection none of the fields is assigned and they keep their earlier values,
        ' Nothing on first use.
        If DBConnection.Connection Is Nothing Then Return 53

        ' Plain reference copies, so a change made through rkCentrale is seen through
        ' Recordsets.Centrale and the reverse.
        rkCentrale = Recordsets.Centrale
        rkAree = Recordsets.Aree
        rkPartizioni = Recordsets.Partizioni
        rkLinee = Recordsets.Linee
        rkLineePartizioni = Recordsets.LineePartizioni
        rkUscite = Recordsets.Uscite
        rkUsciteEventi = Recordsets.UsciteEventi
        rkModuliInput = Recordsets.ModuliInput
        rkModuliOutput = Recordsets.ModuliOutput
        rkTastiere = Recordsets.Tastiere
        rkInseritori = Recordsets.Inseritori
        rkUtenti = Recordsets.Utenti
        rkUtentiOggetti = Recordsets.UtentiOggetti
        rkAscolto = Recordsets.Ascolto
        rkProgOrario = Recordsets.ProgOrario
        rkFestività = Recordsets.Festività
        rkAzioni = Recordsets.Azioni
        rkConnessioni = Recordsets.Connessioni
        rkCanali = Recordsets.Canali
        rkCanaleEventi = Recordsets.CanaleEventi
        rkDialler = Recordsets.Dialler
        rkModLan = Recordsets.ModLan
        rkModAux = Recordsets.ModAux
        rkModWL = Recordsets.ModWL
        ' The source member is plural, WLDevices, while the field is singular.
        rkWLDevice = Recordsets.WLDevices
        rkWLEventiUscita = Recordsets.WLEventiUscita
        rkWLTastiTelecomando = Recordsets.WLTastiTelecomando

        ' Gives 0 when every assignment succeeded and a nonzero error number otherwise, so callers
        ' can test for 0.
        Return Err.Number
    End Function


    ''' <summary>
    ''' Needs a successful InitDBReport first, since a field still Nothing makes the first call on
    ''' it raise. With no error handler, such a failure stops the remaining tables from being
    ''' handled.
    ''' </summary>
    Public Sub WipeDatabases()
        'Cancella tutti i dati dai database
        rkAree.ClearAllData()
        ' Each ClearAllData is followed by its UpdateData before the next table, so a failure
        ' midway leaves the earlier tables already processed.
        rkAree.UpdateData()

        rkPartizioni.ClearAllData()
        rkPartizioni.UpdateData()

        rkLinee.ClearAllData()
        rkLinee.UpdateData()

        rkLineePartizioni.ClearAllData()
        rkLineePartizioni.UpdateData()

        rkUscite.ClearAllData()
        rkUscite.UpdateData()

        rkUsciteEventi.ClearAllData()
        rkUsciteEventi.UpdateData()

        rkModuliInput.ClearAllData()
        rkModuliInput.UpdateData()

        rkModuliOutput.ClearAllData()
        rkModuliOutput.UpdateData()

        rkTastiere.ClearAllData()
        rkTastiere.UpdateData()

        rkInseritori.ClearAllData()
        rkInseritori.UpdateData()

        rkUtenti.ClearAllData()
        rkUtenti.UpdateData()

        rkUtentiOggetti.ClearAllData()
        rkUtentiOggetti.UpdateData()

        rkAscolto.ClearAllData()
        rkAscolto.UpdateData()

        rkProgOrario.ClearAllData()
        rkProgOrario.UpdateData()

        rkFestività.ClearAllData()
        rkFestività.UpdateData()

        rkAzioni.ClearAllData()
        rkAzioni.UpdateData()

        rkConnessioni.ClearAllData()
        rkConnessioni.UpdateData()

        rkCanali.ClearAllData()
        rkCanali.UpdateData()

        rkCanaleEventi.ClearAllData()
        rkCanaleEventi.UpdateData()

        rkDialler.ClearAllData()
        rkDialler.UpdateData()

        rkModAux.ClearAllData()
        rkModAux.UpdateData()

        rkModLan.ClearAllData()
        rkModLan.UpdateData()

        ' The wireless tables come last, so they are the ones left untouched if an earlier table
        ' fails.
        rkModWL.ClearAllData()
        rkModWL.UpdateData()

        rkWLDevice.ClearAllData()
        rkWLDevice.UpdateData()

        rkWLEventiUscita.ClearAllData()
        rkWLEventiUscita.UpdateData()

        ' Last table in the sequence, and the wipe is complete once this UpdateData returns.
        rkWLTastiTelecomando.ClearAllData()
        rkWLTastiTelecomando.UpdateData()

    End Sub

End Module
