' Holds the in-memory configuration of a panel: a private record of text and option fields, one
' Collection per kind of item (areas, partitions, lines, outputs, users, input and output modules,
' keypads, inserters, audio modules, holidays, actions, channels, connections, tags, serials,
' external modules), and scheduler and dialler helpers built with a reference to this instance.
' The constructor fills the record with defaults and clears the ToBeSent flags. Text setters raise
' Modificato, while the Suoni, SchedaRTC and Opzioni setters raise ToBeSend only when the value
' actually changes, so the two flags track different things. The Prima/Primo properties scan one
' collection in enumeration order and return the first free item, or Nothing when none is free,
' giving callers the next slot to fill.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports ProgrammerEvo.CGestioneFileException

Partial Friend Class CCentrale
	
	Private Const OLD_FILE_STR As Integer = 240
	Private Const NEW_FILE_STR As Integer = 243
	Private Const EVO_FILE_STR As Integer = 245
	
	Private Const NomeSessione As String = "Centrale"
	Private Const OffSet_Anno As Short = 2000
	
	'in rk magari sbagliate nell'Evo
	'ma l'id dipend dalla modalità operativa
	Private LclStr As String
	
	Public ModelloCentrale As Byte
	Public SerialeCentrale As Long
	Private xmlParentNode As System.Xml.XmlNode
	Private xmlNode As System.Xml.XmlNode
	Public lastReadFirmware As String
	''' <summary>
	''' Backing record for the panel's scalar properties. Text fields are stored as given and
	''' trimmed only when read. Its ToBeSend member is the flag raised by the numeric option
	''' setters.
	''' </summary>
	Private Structure rkPanelVO
		Dim IDChar As String
		Dim Nome As String
		Dim Descrizione As String
		Dim Indirizzo As String
		Dim Città As String
		Dim TelCliente As String
		Dim TelCentrale As String
		Dim FirmWare As String
		Dim DataModifica As Date
		Dim SchedaRTC As Byte
		Dim mSuoni As Short
		Dim Opzioni As Byte
		Dim ToBeSend As Boolean
		Dim NumeroRevisione As Byte
	End Structure
	
	''' <summary>
	''' Because rkPanelVO is a Structure, the properties change this field in place. Copying it into
	''' a local variable and editing the copy would leave the panel unchanged.
	''' </summary>
	Private mPanel As rkPanelVO
	
	Private mProgrammer As rkProgrammerVO
	
	Private mNomeFile As String
	Private mNomeExpFile As String
	Private mModificato As Boolean
	Private mConnessa As Boolean
	
	''' <summary>
	''' Each collection is created with the instance. The read-only properties below return these
	''' same objects, so callers add and remove items directly in the panel's own collections.
	''' </summary>
	Private mAree As New Collection
	Private mPartizioni As New Collection
	Private mLinee As New Collection
	Private mUscite As New Collection
	Private mUtenti As New Collection
	Private mModuliInput As New Collection
	Private mModuliOutput As New Collection
	Private mTastiere As New Collection
	Private mInseritori As New Collection
	Private mModuliAudio As New Collection
	
	''' <summary>
	''' Field initializers run before the constructor body, so these helpers receive Me while mPanel
	''' still holds default values and Class_Initialize_Renamed has not yet run.
	''' </summary>
	Private mProgrammatoreOrario As New CProgOrario(Me)
	Private mDialler As New CDialler(Me)
	Private mFeste As New Collection
	Private mAzioni As New Collection
	Private mCanali As New Collection
	Private mConnessioni As New Collection
	Private mTags As New Collection
	Private mSerials As New Collection
	Private mModPro As New Collection

	''' <summary>
	''' Assigning Nothing to a Boolean yields False, so these flags, and the ToBeSent booleans
	''' below, start out False.
	''' </summary>
	Private bEditEnabled As Boolean = Nothing
	Private bIsEvoPlant As Boolean = Nothing
	
	Public Rilevato_ModuloSconosciuto As Boolean = Nothing

	'******************************************************************
	'array di variabili, ciascuna indica se la rispettiva variabile
	'va inviata o no al RIC
	'es. RICfgB.Nome = ToBeSent(2)
	'******************************************************************
	Public ToBeSent_Nomi() As Boolean
	Public ToBeSent_ENABLE_ADMIN As Boolean = Nothing
	Public ToBeSent_Festivita As Boolean = Nothing
	Public ToBeSent_StatoLinee As Boolean = Nothing
	Public ToBeSent_Serials As Boolean = Nothing
	Public ToBeSent_Tags As Boolean = Nothing
	''' <summary>
	''' Sized to 11 entries, 0 to 10, by the constructor. It stays Nothing until the constructor has
	''' run.
	''' </summary>
	Public ToBeSent_Modules() As Boolean

	Dim strSezione As String
	
	''' <summary>
	''' Scratch object variables kept at class level. PrimaAreaLibera uses LclArea as its loop
	''' variable, so each call leaves LclArea pointing at the last area it examined.
	''' </summary>
	Dim LclArea As CArea
	Dim LclUscita As CUscita
	Dim LclLinea As CLinea
	Dim LclModuloIN As CModuloInOut
	Dim LclModuloOUT As CModuloInOut
	Dim LclTastiera As CTastiera
	Dim LclInseritore As CInseritore
	Dim LclModuloAudio As CMicrofono
	Dim LclUtente As CUtente
	Dim LclFesta As CFeste
	Dim LclAzione As CAzione
	Dim LclDialler As CDialler
	Dim LclCanale As CCanale
	Dim LclConnessione As CConnessione
	Dim lclTag As CTags
	Dim lclserials As CSerials
	Dim LclModuloEsterno As CModuloEsterno
	
	Public Numero As Short
	Dim NumRK As Short
	Dim CodOp As Byte
    Public Nuovo As Boolean
	
	'******************************************************************
	'restituisce la proprietà IDChar, da non usare
    Public ReadOnly Property IDChar() As String
        Get
            IDChar = mPanel.IDChar
        End Get
    End Property
	
	'******************************************************************
    Public ReadOnly Property Aree() As Collection
        Get
            Aree = mAree
        End Get
    End Property
	
	'******************************************************************
	
    Public ReadOnly Property Partizioni() As Collection
        Get
            Partizioni = mPartizioni
        End Get
    End Property

    Public ReadOnly Property Linee() As Collection
        Get
            Linee = mLinee
        End Get
    End Property

    Public ReadOnly Property Utenti() As Collection
        Get
            Utenti = mUtenti
        End Get
    End Property

    Public ReadOnly Property Uscite() As Collection
        Get
            Uscite = mUscite
        End Get
    End Property

    Public ReadOnly Property ModuliInput() As Collection
        Get
            ModuliInput = mModuliInput
        End Get
    End Property

    Public ReadOnly Property ModuliOutput() As Collection
        Get
            ModuliOutput = mModuliOutput
        End Get
    End Property

    Public ReadOnly Property Tastiere() As Collection
        Get
            Tastiere = mTastiere
        End Get
    End Property

    Public ReadOnly Property Inseritori() As Collection
        Get
            Inseritori = mInseritori
        End Get
    End Property

    Public ReadOnly Property ModuliAudio() As Collection
        Get
            ModuliAudio = mModuliAudio
        End Get
    End Property

    Public ReadOnly Property ChiaviInseritori As Collection
        Get
            ChiaviInseritori = mTags
        End Get
    End Property


    Public ReadOnly Property Feste() As Collection
        Get
            Feste = mFeste
        End Get
    End Property

    Public ReadOnly Property Azioni() As Collection
        Get
            Azioni = mAzioni
        End Get
    End Property

    Public ReadOnly Property Canali() As Collection
        Get
            Canali = mCanali
        End Get
    End Property

    ''' <summary>
    ''' Returns the channel collection of one external module. It returns Nothing when modulo is not
    ''' below NMAX_MPE, when GetMPE finds no module, or when the module is not a combinator. Only in
    ''' the last case is the module cast to CCTBUS and its own Canali returned.
    ''' </summary>
    Public ReadOnly Property Canali(ByVal modulo As Integer) As Collection
        Get
            Dim lclmod As CModuloEsterno
            If modulo < Costanti.NMAX_MPE Then
                lclmod = GetMPE(modulo)
                If lclmod Is Nothing Then
                    Canali = Nothing
                Else
                    If Not lclmod.IsCombinatore() Then
                        Canali = Nothing
                    Else
                        Canali = CType(lclmod, CCTBUS).Canali
                    End If
                End If
            Else
                Canali = Nothing
            End If
        End Get
    End Property


    Public ReadOnly Property Connessioni() As Collection
        Get
            Connessioni = mConnessioni
        End Get
    End Property

    ''' <summary>
    ''' Follows the same rules as the Canali overload: Nothing unless modulo is below NMAX_MPE and
    ''' GetMPE returns a combinator module, which is then cast to CCTBUS for its Connessioni.
    ''' </summary>
    Public ReadOnly Property Connessioni(ByVal modulo As Integer) As Collection
        Get
            Dim lclmod As CModuloEsterno
            If modulo < Costanti.NMAX_MPE Then
                lclmod = GetMPE(modulo)
                If lclmod Is Nothing Then
                    Connessioni = Nothing
                Else
                    If Not lclmod.IsCombinatore() Then
                        Connessioni = Nothing
                    Else
                        Connessioni = CType(lclmod, CCTBUS).Connessioni
                    End If
                End If
            Else
                Connessioni = Nothing
            End If
        End Get
    End Property


    Public ReadOnly Property ModuliEsterni() As Collection
        Get
            ModuliEsterni = mModPro
        End Get
    End Property

    '******************************************************************
    Public Property Descrizione() As String
        Get
            ' Leading and trailing spaces are removed only on read. The stored value keeps
            ' whatever the setter received.
            Descrizione = Trim(mPanel.Descrizione)
        End Get
        Set(ByVal Value As String)
            mPanel.Descrizione = Value
            ' The flag depends on Err.Number at this moment. With Err.Number at 0 the panel is
            ' marked modified, and with any other pending error number the flag is set to False.
            If Err.Number = 0 Then
                mModificato = True
            Else
                mModificato = False
            End If
        End Set
    End Property
	
	'******************************************************************
	Public Property NomeFile() As String
		Get
			NomeFile = mNomeFile
		End Get
		Set(ByVal Value As String)
			mNomeFile = Value
		End Set
	End Property
	
	'******************************************************************
	Public Property Modificato() As Boolean
		Get
			Modificato = mModificato
		End Get
		Set(ByVal Value As Boolean)
			mModificato = Value
		End Set
	End Property

    ''' <summary>
    ''' The loop variable is the class field LclArea rather than a local. The result is the first
    ''' area whose Definita is False, or Nothing if every area is defined.
    ''' </summary>
    Public ReadOnly Property PrimaAreaLibera() As CArea
        Get
            PrimaAreaLibera = Nothing

            For Each LclArea In mAree
                If Not LclArea.Definita Then
                    PrimaAreaLibera = LclArea
                    Exit For
                End If
            Next

        End Get
    End Property

    ''' <summary>
    ''' Partitions are free when Assegnata is False, unlike areas, which use Definita.
    ''' </summary>
    Public ReadOnly Property PrimaPartizioneLibera() As CPartizione
        Get
            PrimaPartizioneLibera = Nothing

            Dim Partizione As CPartizione

            For Each Partizione In mPartizioni
                If Not Partizione.Assegnata Then
                    PrimaPartizioneLibera = Partizione
                    Exit For
                End If
            Next

        End Get
    End Property

    Public ReadOnly Property PrimaLineaNonDefinita() As CLinea
        Get
            PrimaLineaNonDefinita = Nothing
            Dim Linea As CLinea

            For Each Linea In mLinee
                If Not Linea.Definita Then
                    PrimaLineaNonDefinita = Linea
                    Exit For
                End If
            Next
        End Get
    End Property

	
	''' <summary>
	''' Counts every line in mLinee whose Definita is False, with no upper limit on line number. For
	''' example, 3 undefined lines among 10 give 3.
	''' </summary>
	Public ReadOnly Property NumeroLineeNonDefinite() As Short
		Get
            Dim lineadef As CLinea
            Dim numerodef As Short
            NumeroLineeNonDefinite = 0
            For Each lineadef In mLinee
                If Not lineadef.Definita Then numerodef = numerodef + 1
            Next
            NumeroLineeNonDefinite = numerodef
		End Get
	End Property


    ''' <summary>
    ''' Looks only at lines that are already defined, and returns the first of those that is not yet
    ''' assigned. Undefined lines are skipped even when they are unassigned.
    ''' </summary>
    Public ReadOnly Property PrimaLineaNonAssegnata() As CLinea
        Get
            PrimaLineaNonAssegnata = Nothing

            Dim Linea As CLinea
            For Each Linea In mLinee
                If Linea.Definita = True Then
                    If Not Linea.Assegnata Then
                        PrimaLineaNonAssegnata = Linea
                        Exit For
                    End If
                End If
            Next

        End Get
    End Property


    ''' <summary>
    ''' Outputs whose Numero exceeds NMAX_USCITE are skipped, so an undefined output above that
    ''' limit is never returned here.
    ''' </summary>
    Public ReadOnly Property PrimaUscitaNonDefinita() As CUscita
        Get
            PrimaUscitaNonDefinita = Nothing

            Dim Uscita As CUscita
            For Each Uscita In mUscite
                If Not Uscita.Numero > Costanti.NMAX_USCITE Then
                    If Not Uscita.Definita Then
                        PrimaUscitaNonDefinita = Uscita
                        Exit For
                    End If
                End If
            Next

        End Get
    End Property

    ''' <summary>
    ''' Counts undefined outputs with no NMAX_USCITE check. The count can therefore be non-zero
    ''' while PrimaUscitaNonDefinita returns Nothing.
    ''' </summary>
    Public ReadOnly Property NumeroUsciteNonDefinite() As Short
        Get
            Dim uscitadef As CUscita
            Dim numerodef As Short
            NumeroUsciteNonDefinite = 0
            For Each uscitadef In mUscite
                If Not uscitadef.Definita Then numerodef = numerodef + 1
            Next
            NumeroUsciteNonDefinite = numerodef
        End Get
    End Property


    ''' <summary>
    ''' Users above NMAX_UTENTI are skipped. A user counts as free when Attivo is False, not through
    ''' a Definita flag.
    ''' </summary>
    Public ReadOnly Property PrimoUtenteNonDefinito() As CUtente
        Get
            PrimoUtenteNonDefinito = Nothing

            Dim Utente As CUtente
            For Each Utente In mUtenti
                If Not Utente.Numero > Costanti.NMAX_UTENTI Then
                    If Not Utente.Attivo Then
                        PrimoUtenteNonDefinito = Utente
                        Exit For
                    End If
                End If
            Next

        End Get
    End Property

    ''' <summary>
    ''' Returns the first output that is defined but not assigned. Unlike PrimaUscitaNonDefinita, it
    ''' applies no NMAX_USCITE limit.
    ''' </summary>
    Public ReadOnly Property PrimaUscitaNonAssegnata() As CUscita
        Get
            PrimaUscitaNonAssegnata = Nothing

            Dim Uscita As CUscita
            For Each Uscita In mUscite
                If Uscita.Definita Then
                    If Not Uscita.Assegnata Then
                        PrimaUscitaNonAssegnata = Uscita
                        Exit For
                    End If
                End If
            Next

        End Get
    End Property

    ''' <summary>
    ''' Modules, keypads, inserters, audio modules and external modules are all free when Presente
    ''' is False.
    ''' </summary>
    Public ReadOnly Property PrimoModuloINLibero() As CModuloInOut
        Get
            PrimoModuloINLibero = Nothing

            Dim Modulo As CModuloInOut
            For Each Modulo In mModuliInput
                If Not Modulo.Presente Then
                    PrimoModuloINLibero = Modulo
                    Exit For
                End If
            Next

        End Get
    End Property

    Public ReadOnly Property PrimoModuloOutLibero() As CModuloInOut
        Get
            PrimoModuloOutLibero = Nothing

            Dim Modulo As CModuloInOut
            For Each Modulo In mModuliOutput
                If Not Modulo.Presente Then
                    PrimoModuloOutLibero = Modulo
                    Exit For
                End If
            Next

        End Get
    End Property

    Public ReadOnly Property PrimaTastieraLibera() As CTastiera
        Get
            PrimaTastieraLibera = Nothing

            Dim Tastiera As CTastiera
            For Each Tastiera In mTastiere
                If Not Tastiera.Presente Then
                    PrimaTastieraLibera = Tastiera
                    Exit For
                End If
            Next

        End Get
    End Property

    Public ReadOnly Property PrimoInseritoreLibero() As CInseritore
        Get
            PrimoInseritoreLibero = Nothing

            Dim Inseritore As CInseritore
            For Each Inseritore In mInseritori
                If Not Inseritore.Presente Then
                    PrimoInseritoreLibero = Inseritore
                    Exit For
                End If
            Next

        End Get
    End Property

    Public ReadOnly Property PrimoModuloAudioLibero() As CMicrofono
        Get
            PrimoModuloAudioLibero = Nothing

            Dim MicroFono As CMicrofono
            For Each MicroFono In mModuliAudio
                If Not MicroFono.Presente Then
                    PrimoModuloAudioLibero = MicroFono
                    Exit For
                End If
            Next

        End Get
    End Property


    Public ReadOnly Property PrimoModuloEsternoLibero() As CModuloEsterno
        Get
            PrimoModuloEsternoLibero = Nothing

            Dim Modulo As CModuloEsterno
            For Each Modulo In mModPro
                If Not Modulo.Presente Then
                    PrimoModuloEsternoLibero = Modulo
                    Exit For
                End If
            Next

        End Get
    End Property

    ''' <summary>
    ''' Channels are compared numerically, and a Presente value of 0 marks a channel as inactive.
    ''' </summary>
    Public ReadOnly Property PrimoCanaleNonAttivo() As CCanale
        Get
            PrimoCanaleNonAttivo = Nothing

            Dim Canale As CCanale
            For Each Canale In mCanali
                If Canale.Presente = 0 Then
                    PrimoCanaleNonAttivo = Canale
                    Exit For
                End If
            Next

        End Get
    End Property
	
	Public ReadOnly Property PrimaAzioneNonDefinita(ByVal NumArea As Short) As CAzione
		Get
			PrimaAzioneNonDefinita = Nothing
			
			Dim Azione As CAzione
            For Each Azione In mAzioni
                ' In VB, Not binds tighter than And, so the test reads as (not defined) And (Area
                ' equals NumArea). And does not short-circuit, so both sides are always evaluated.
                If Not Azione.Definita And Azione.Area = NumArea Then
                    PrimaAzioneNonDefinita = Azione
                    Exit For
                End If
            Next
			
		End Get
	End Property
	
	'******************************************************************
	Public Property Nome() As String
		Get
			Nome = Trim(mPanel.Nome)
		End Get
		Set(ByVal Value As String)
			mPanel.Nome = Value
			If Err.Number = 0 Then
				mModificato = True
			Else
				mModificato = False
			End If
		End Set
	End Property
	
	'******************************************************************
	Public Property Indirizzo() As String
		Get
			Indirizzo = Trim(mPanel.Indirizzo)
		End Get
		Set(ByVal Value As String)
			mPanel.Indirizzo = Value
			If Err.Number = 0 Then
				mModificato = True
			Else
				mModificato = False
			End If
		End Set
	End Property
	
	'******************************************************************
	Public Property Città() As String
		Get
			Città = Trim(mPanel.Città)
		End Get
		Set(ByVal Value As String)
			mPanel.Città = Value
			If Err.Number = 0 Then
				mModificato = True
			Else
				mModificato = False
			End If
		End Set
	End Property
	
	'******************************************************************
	Public Property TelCliente() As String
		Get
			TelCliente = Trim(mPanel.TelCliente)
		End Get
		Set(ByVal Value As String)
			mPanel.TelCliente = Value
			If Err.Number = 0 Then
				mModificato = True
			Else
				mModificato = False
			End If
		End Set
	End Property
	
	'******************************************************************
	Public Property TelCentrale() As String
		Get
			TelCentrale = Trim(mPanel.TelCentrale)
		End Get
		Set(ByVal Value As String)
			mPanel.TelCentrale = Value
			If Err.Number = 0 Then
				mModificato = True
			Else
				mModificato = False
			End If
		End Set
	End Property
	
	'******************************************************************
	Public Property FirmWare() As String
		Get
			FirmWare = Trim(mPanel.FirmWare)
		End Get
		Set(ByVal Value As String)
			' An empty value still clears the stored firmware, but it leaves
			' LastFirwareVersionRead holding the previous non-empty value.
			If Value <> "" Then
				LastFirwareVersionRead = Value
			End If
			mPanel.FirmWare = Value
			If Err.Number = 0 Then
				mModificato = True
			Else
				mModificato = False
			End If
		End Set
	End Property
	
	'******************************************************************
	Public Property DataModifica() As Date
		Get
			' Converts the date to text and back with the current culture. A value carrying
			' fractions of a second comes back without them, because CStr does not write
			' milliseconds.
			DataModifica = CDate(Trim(CStr(mPanel.DataModifica)))
		End Get
		Set(ByVal Value As Date)
			mPanel.DataModifica = Value
			If Err.Number = 0 Then
				mModificato = True
			Else
				mModificato = False
			End If
		End Set
	End Property
	
	'******************************************************************
	Public Property NomeExpFile() As String
		Get
			NomeExpFile = mNomeExpFile
		End Get
		Set(ByVal Value As String)
			mNomeExpFile = Value
		End Set
	End Property
	
	'******************************************************************
	Public Property Connessa() As Boolean
		Get
			Connessa = mConnessa
		End Get
		Set(ByVal Value As Boolean)
			mConnessa = Value
		End Set
	End Property
	
	'******************************************************************
	Public ReadOnly Property ProgrammatoreOrario() As CProgOrario
		Get
			ProgrammatoreOrario = mProgrammatoreOrario
		End Get
	End Property
	
	'******************************************************************
    Public ReadOnly Property Dialler() As CDialler
        Get
            Dialler = mDialler
        End Get
    End Property

    ''' <summary>
    ''' A connection whose Area is 0 counts as available. The scan covers the panel-level
    ''' mConnessioni collection.
    ''' </summary>
    Public ReadOnly Property PrimaConnessioneDisponibile() As CConnessione
        Get
            PrimaConnessioneDisponibile = Nothing

            Dim Connessione As CConnessione
            For Each Connessione In mConnessioni
                If Connessione.Area = 0 Then
                    PrimaConnessioneDisponibile = Connessione
                    Exit For
                End If
            Next

        End Get
    End Property


    ''' <summary>
    ''' Scans the connections of one external module rather than the panel-level collection.
    ''' </summary>
    Public ReadOnly Property PrimaConnessioneDisponibileNew(ByVal Modulo As Byte) As CConnessione
        Get
            PrimaConnessioneDisponibileNew = Nothing

            Dim Connessione As CConnessione
            ' For Each over Nothing throws. Modulo must therefore name a present combinator module
            ' below NMAX_MPE, or the Connessioni overload returns Nothing and this line fails.
            For Each Connessione In Connessioni(Modulo)
                If Connessione.Area = 0 Then
                    PrimaConnessioneDisponibileNew = Connessione
                    Exit For
                End If
            Next

        End Get
    End Property


	
    Public Property CodiceCRC() As Byte()
        Get
            Return mDialler.CodiceCRC_Centrale
        End Get
        Set(ByVal value As Byte())
            ' Copies only as many bytes as both arrays hold and leaves the rest of the stored
            ' array unchanged. For example, if the stored array holds 8 bytes and value holds 10,
            ' only the first 8 are copied. A value of Nothing throws on value.Length.
            System.Array.Copy(value, Me.mDialler.CodiceCRC_Centrale, System.Math.Min(value.Length, Me.mDialler.CodiceCRC_Centrale.Length))
        End Set
    End Property

	Public Property Suoni() As Short
		Get
			Suoni = mPanel.mSuoni
		End Get
		Set(ByVal Value As Short)
			' ToBeSend is raised only on a real change, so re-assigning the current value leaves
			' it as it was. For example, setting 983 over 983 leaves the flag alone, while setting
			' 982 raises it. These setters do not touch Modificato.
			If mPanel.mSuoni <> Value Then
				mPanel.ToBeSend = True
			End If
			mPanel.mSuoni = Value
		End Set
	End Property
	
	'******************************************************************
	Public Property SchedaRTC() As Byte
		Get
			SchedaRTC = mPanel.SchedaRTC
		End Get
		Set(ByVal Value As Byte)
			If mPanel.SchedaRTC <> Value Then
				mPanel.ToBeSend = True
			End If
			mPanel.SchedaRTC = Value
		End Set
	End Property
	
    '******************************************************************
    Public Property Opzioni() As Byte
        Get
            Opzioni = mPanel.Opzioni
        End Get
        Set(ByVal Value As Byte)
            If mPanel.Opzioni <> Value Then
                mPanel.ToBeSend = True
            End If
            mPanel.Opzioni = Value
        End Set
    End Property

	'=========================================================
	' vero se dobbiamo inviare almeno un dato della centrale
	'=========================================================
	Public Property ToBeSend() As Boolean
		Get
			ToBeSend = mPanel.ToBeSend
		End Get
		Set(ByVal Value As Boolean)
			mPanel.ToBeSend = Value
		End Set
    End Property
    '=========================================================
    Public Property XNode() As System.Xml.XmlNode
        Get
            XNode = xmlParentNode
        End Get
        Set(ByVal value As System.Xml.XmlNode)
            xmlParentNode = value
        End Set
    End Property

	Private Sub Class_Initialize_Renamed()
		' A freshly built panel is flagged both as new and as modified, with no file name yet.
		Nuovo = True
		mNomeFile = ""
		mModificato = True
		
		mPanel.Nome = ""
		mPanel.Descrizione = ""
		mPanel.Indirizzo = ""
		mPanel.Città = ""
		mPanel.TelCliente = ""
		mPanel.TelCentrale = ""
		mPanel.FirmWare = ""
		mPanel.IDChar = "Y"
		' Defaults are written straight into mPanel rather than through the setters, so ToBeSend
		' is not raised by construction.
		mPanel.SchedaRTC = 129
		mPanel.mSuoni = 983
		
		' Loads the localized text with id "str1050" for the language in IDLingua.
		strSezione = GetLocaleString(IDLingua, "str" & 1050)
		
		mConnessa = False
		
		xmlParentNode = Nothing
		bEditEnabled = False
		
		' non siamo in grado di riconoscere i moduli non presenti o
		' non elencati nel files ini...
		Rilevato_ModuloSconosciuto = False
		' ReDim with upper bound 18 gives 19 entries, indexed 0 to 18. The loop sets each one to
		' False explicitly.
		ReDim ToBeSent_Nomi(18)
		For i As Integer = 0 To 18
			ToBeSent_Nomi(i) = False
		Next i
		ToBeSent_ENABLE_ADMIN = False
		ToBeSent_Festivita = False
		ToBeSent_StatoLinee = False
		ToBeSent_Serials = False
		ToBeSent_Tags = False
		' Upper bound 10 gives 11 module flags, indexed 0 to 10.
		ReDim ToBeSent_Modules(10)
		For i As Integer = 0 To 10
			ToBeSent_Modules(i) = False
		Next
	End Sub
	
	Public Sub New()
		MyBase.New()
		' Initialization runs here, after the field initializers have already created the
		' collections and the helper objects.
		Class_Initialize_Renamed()
	End Sub
	
	''' <summary>
	''' Sets only the first six collections to Nothing. After it runs, Aree, Partizioni, Linee,
	''' Uscite, ModuliInput and ModuliOutput return Nothing, and the Prima/Primo scans over those
	''' collections throw on For Each.
	''' </summary>
	Private Sub Class_Terminate_Renamed()
		mAree = Nothing
		mPartizioni = Nothing
        mLinee = Nothing
		mUscite = Nothing
		mModuliInput = Nothing
		mModuliOutput = Nothing
	End Sub

End Class
