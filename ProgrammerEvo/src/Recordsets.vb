''' <summary>
''' Gives the rest of the program one shared DbRecordset per database table, each built from a
''' "Select * from" query the first time its property is read. Every property follows the same
''' pattern: it tests its private Shared field for Nothing, constructs the recordset if needed,
''' stores it in that field and returns the stored object. Later reads hand every caller that same
''' object, and nothing in the class clears a field, so a recordset is never rebuilt once created.
''' The class has no instance members, so all of its state lives in the 27 Shared fields, one behind
''' each property.
''' </summary>
Public Class Recordsets

    ''' <summary>
    ''' Each field starts as Nothing, which means its table has not been opened yet; after the first
    ''' read of the matching property it holds the recordset for the rest of the run.
    ''' </summary>
    Private Shared m_Aree As DbRecordset
    Private Shared m_Centrale As DbRecordset
    Private Shared m_Partizioni As DbRecordset
    Private Shared m_Linee As DbRecordset
    Private Shared m_LineePartizioni As DbRecordset
    Private Shared m_Uscite As DbRecordset
    Private Shared m_UsciteEventi As DbRecordset
    Private Shared m_ModuliInput As DbRecordset
    Private Shared m_ModuliOutput As DbRecordset
    Private Shared m_Tastiere As DbRecordset
    Private Shared m_Inseritori As DbRecordset
    Private Shared m_Utenti As DbRecordset
    Private Shared m_UtentiOggetti As DbRecordset
    Private Shared m_Ascolto As DbRecordset
    Private Shared m_ProgOrario As DbRecordset
    Private Shared m_Festività As DbRecordset
    Private Shared m_Azioni As DbRecordset
    Private Shared m_Connessioni As DbRecordset
    Private Shared m_Canali As DbRecordset
    Private Shared m_CanaleEventi As DbRecordset
    Private Shared m_Dialler As DbRecordset
    Private Shared m_ModLan As DbRecordset
    Private Shared m_ModAux As DbRecordset
    Private Shared m_ModWL As DbRecordset
    Private Shared m_WLDevices As DbRecordset
    Private Shared m_WLTastiTelecomando As DbRecordset
    Private Shared m_WLEventiUscita As DbRecordset
    Public Shared ReadOnly Property Aree() As DbRecordset
        Get
            ' Only the first read constructs the recordset; without the Nothing test every read
            ' would create a separate DbRecordset and callers would stop sharing one object.
            If m_Aree Is Nothing Then m_Aree = New DbRecordset("Select * from Aree")
            Return m_Aree
        End Get
    End Property
    Public Shared ReadOnly Property ModLan() As DbRecordset
        Get
            ' Property names do not always match table names: ModLan reads the table ModuloLan, so
            ' search by the query text when tracing a table.
            If m_ModLan Is Nothing Then m_ModLan = New DbRecordset("Select * from ModuloLan")
            Return m_ModLan
        End Get
    End Property
    Public Shared ReadOnly Property ModAux() As DbRecordset
        Get
            ' The square brackets quote the table name, which is needed here because the name
            ' contains a space.
            If m_ModAux Is Nothing Then m_ModAux = New DbRecordset("Select * from [Moduli Ausiliari]")
            Return m_ModAux
        End Get
    End Property
    Public Shared ReadOnly Property ModWL() As DbRecordset
        Get
            ' The brackets quote the name even though it has no space; they do not change which
            ' table is read.
            If m_ModWL Is Nothing Then m_ModWL = New DbRecordset("Select * from [ModuloWL]")
            Return m_ModWL
        End Get
    End Property
    Public Shared ReadOnly Property WLDevices() As DbRecordset
        Get
            If m_WLDevices Is Nothing Then m_WLDevices = New DbRecordset("Select * from [DeviceWL]")
            Return m_WLDevices
        End Get
    End Property
    Public Shared ReadOnly Property WLEventiUscita() As DbRecordset
        Get
            If m_WLEventiUscita Is Nothing Then m_WLEventiUscita = New DbRecordset("Select * from [EventiUscitaWL]")
            Return m_WLEventiUscita
        End Get
    End Property
    Public Shared ReadOnly Property WLTastiTelecomando() As DbRecordset
        Get
            If m_WLTastiTelecomando Is Nothing Then m_WLTastiTelecomando = New DbRecordset("Select * from [TastiTelecomando]")
            Return m_WLTastiTelecomando
        End Get
    End Property

    Public Shared ReadOnly Property Centrale() As DbRecordset
        Get
            ' It is built lazily like the others, so the Centrale recordset does not exist until
            ' something first reads this property.
            If m_Centrale Is Nothing Then m_Centrale = New DbRecordset("Select * from Centrale")
            Return m_Centrale
        End Get
    End Property
    Public Shared ReadOnly Property Partizioni() As DbRecordset
        Get
            If m_Partizioni Is Nothing Then m_Partizioni = New DbRecordset("Select * from Partizioni")
            Return m_Partizioni
        End Get
    End Property
    Public Shared ReadOnly Property Linee() As DbRecordset
        Get
            If m_Linee Is Nothing Then m_Linee = New DbRecordset("Select * from Linee")
            Return m_Linee
        End Get
    End Property
    Public Shared ReadOnly Property LineePartizioni() As DbRecordset
        Get
            ' This recordset is separate from both Linee and Partizioni; each of the three is
            ' opened independently on its own first read.
            If m_LineePartizioni Is Nothing Then m_LineePartizioni = New DbRecordset("Select * from LineePartizioni")
            Return m_LineePartizioni
        End Get
    End Property

    Public Shared ReadOnly Property Uscite() As DbRecordset
        Get
            If m_Uscite Is Nothing Then m_Uscite = New DbRecordset("Select * from Uscite")
            Return m_Uscite
        End Get
    End Property
    Public Shared ReadOnly Property UsciteEventi() As DbRecordset
        Get
            If m_UsciteEventi Is Nothing Then m_UsciteEventi = New DbRecordset("Select * from UsciteEventi")
            Return m_UsciteEventi
        End Get
    End Property

    Public Shared ReadOnly Property ModuliInput() As DbRecordset
        Get
            ' Brackets are needed because the table name contains a space, as with Moduli Uscite
            ' and Moduli Ausiliari.
            If m_ModuliInput Is Nothing Then m_ModuliInput = New DbRecordset("Select * from [Moduli Ingressi]")
            Return m_ModuliInput
        End Get
    End Property
    Public Shared ReadOnly Property ModuliOutput() As DbRecordset
        Get
            If m_ModuliOutput Is Nothing Then m_ModuliOutput = New DbRecordset("Select * from [Moduli Uscite]")
            Return m_ModuliOutput
        End Get
    End Property
    Public Shared ReadOnly Property Tastiere() As DbRecordset
        Get
            If m_Tastiere Is Nothing Then m_Tastiere = New DbRecordset("Select * from Tastiere")
            Return m_Tastiere
        End Get
    End Property
    Public Shared ReadOnly Property Inseritori() As DbRecordset
        Get
            If m_Inseritori Is Nothing Then m_Inseritori = New DbRecordset("Select * from Inseritori")
            Return m_Inseritori
        End Get
    End Property

    Public Shared ReadOnly Property Utenti() As DbRecordset
        Get
            If m_Utenti Is Nothing Then m_Utenti = New DbRecordset("Select * from Utenti")
            Return m_Utenti
        End Get
    End Property

    Public Shared ReadOnly Property UtentiOggetti() As DbRecordset
        Get
            ' The property is named UtentiOggetti, but the table it reads is
            ' UtentiOggettiAssociati.
            If m_UtentiOggetti Is Nothing Then m_UtentiOggetti = New DbRecordset("Select * from UtentiOggettiAssociati")
            Return m_UtentiOggetti
        End Get
    End Property
    Public Shared ReadOnly Property Ascolto() As DbRecordset
        Get
            If m_Ascolto Is Nothing Then m_Ascolto = New DbRecordset("Select * from Ascolto")
            Return m_Ascolto
        End Get
    End Property

    Public Shared ReadOnly Property ProgOrario() As DbRecordset
        Get
            ' ProgOrario reads the table ProgrammatoreOrario.
            If m_ProgOrario Is Nothing Then m_ProgOrario = New DbRecordset("Select * from ProgrammatoreOrario")
            Return m_ProgOrario
        End Get
    End Property
    Public Shared ReadOnly Property Festività() As DbRecordset
        Get
            ' The accented letter is part of both the identifier and the table name, so a rename
            ' of the property must leave the query text as it is.
            If m_Festività Is Nothing Then m_Festività = New DbRecordset("Select * from Festività")
            Return m_Festività
        End Get
    End Property
    Public Shared ReadOnly Property Azioni() As DbRecordset
        Get
            If m_Azioni Is Nothing Then m_Azioni = New DbRecordset("Select * from Azioni")
            Return m_Azioni
        End Get
    End Property

    Public Shared ReadOnly Property Connessioni() As DbRecordset
        Get
            ' Connessioni reads the table Rubrica, one of the clearest cases where the property
            ' name gives no hint of the table.
            If m_Connessioni Is Nothing Then m_Connessioni = New DbRecordset("Select * from Rubrica")
            Return m_Connessioni
        End Get
    End Property
    Public Shared ReadOnly Property Canali() As DbRecordset
        Get
            If m_Canali Is Nothing Then m_Canali = New DbRecordset("Select * from Canali")
            Return m_Canali
        End Get
    End Property
    Public Shared ReadOnly Property CanaleEventi() As DbRecordset
        Get
            If m_CanaleEventi Is Nothing Then m_CanaleEventi = New DbRecordset("Select * from CanaliEventi")
            ' The property is singular, CanaleEventi, but the table it reads is CanaliEventi.
            Return m_CanaleEventi
        End Get
    End Property

    Public Shared ReadOnly Property Dialler() As DbRecordset
        Get
            ' Like every property here, it returns the cached object, so any state a caller leaves
            ' in this recordset is seen by the next caller.
            If m_Dialler Is Nothing Then m_Dialler = New DbRecordset("Select * from Dialler")
            Return m_Dialler
        End Get
    End Property

End Class
