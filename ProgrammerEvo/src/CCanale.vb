' Keeps one Canale configuration in the private value structure mCanale and converts it to and
' from several forms: a 215-byte binary record with trailing event and text blocks, an XML
' subtree, a profile-file section, report DataTables and a TreeView node. Most setters compare the
' new value with the stored one. On a change they call SetToBeSent, which raises ToBeSend and,
' when the parent CCentrale allows editing, clears the CRC of the module named by ModuloAssociato.
' Slot 0 of EventoAssociato counts the two-character event codes held in EvCanale, and
' LetEventiCanale and SetEventoCanale keep the two in step. Reading or writing Numero rebuilds
' strSezione, which Esporta and Importa need.
Imports System.Runtime.InteropServices
Imports System.Xml
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6

Friend Class CCanale

    ''' <summary>
    ''' XML node under which Salva appends this record's CANALE element. It is read and replaced
    ''' only through XNode, and Salva adds no XML while it is Nothing.
    ''' </summary>
    Private xmlParentNode As XmlNode             'Nodo Xml
    ''' <summary>
    ''' Owning CCentrale passed to the constructor. It may be Nothing and each use is guarded, so
    ''' without a parent no module CRC is cleared and report descriptions that need lines or outputs
    ''' stay unset or empty.
    ''' </summary>
    Private mparentpanel As CCentrale
    ''' <summary>
    ''' Group size used by IsEventGroupToBeSent: the events counted in slot 0 are split into
    ''' consecutive groups of this many.
    ''' </summary>
    Private maxChannelEvents As Byte = 60            'Serve a dividere in gruppi di max 60 eventi
    ''' <summary>
    ''' Section header for the profile file, built from a localized label, Numero as two digits and
    ''' ModuloAssociato as one digit. It stays Nothing until Numero is first read or written.
    ''' </summary>
    Private strSezione As String 'Contiene l'intestazione della sezione nei files .pro
    ''' <summary>
    ''' Two-character event codes, one per linked event. Its length tracks the count in
    ''' mCanale.EventoAssociato(0), and GetEventiCanale returns Nothing for any index outside it.
    ''' </summary>
    Private EvCanale() As String
    ''' <summary>
    ''' Live state of the record, which the data properties read and write. rkCanale is only the
    ''' transfer shape for the binary file.
    ''' </summary>
    Private mCanale As rkCanaleVO

    ''' <summary>
    ''' Sets the defaults a new record starts with. Fields are written directly rather than through
    ''' the properties, so nothing here calls SetToBeSent and the new record starts with ToBeSend
    ''' False.
    ''' </summary>
    Private Sub Class_Initialize_Renamed(ByVal parent As CCentrale)
        ' Only used to measure the file record. The size is 1 IDChar + 1 Numero + 16 Nome + 7
        ' single bytes (Area to VoiceMSG) + 84 Shorts of events (168) + 3 test bytes + 4
        ' CodiceImpianto + 9 CodiceRapporto + 2 ToBeSend + 3 bytes (module, unit, output) + 1
        ' Void. That totals 215, the size the check expects and that Carica returns.
        Dim rk As rkCanale

        'no default values possible, numbers will be overwritten from the central's structures
        If Len(rk) <> 215 Then MessageBox.Show(Me.ToString & " record size invalid " & Len(rk))
        mparentpanel = parent
        mCanale.Nome = ""
        mCanale.CodiceImpianto = ""
        ' Allocates the 160-character SMS buffer, 255 event slots and 9 reporting codes. It must
        ' run before any array slot or SMS.Value is touched, which is why it precedes the
        ' assignments below.
        mCanale.Initialize()
        mCanale.IDChar = "N"
        mCanale.Area = 0
        mCanale.Tipo = 1
        mCanale.RitardoAttivazione = 0
        mCanale.Opzioni = 233
        mCanale.OptCombExt = 0
        ' 105 is binary 01101001. As CreaDBReport reads it: bit 0 is set (unit h for Tipo 0), bits
        ' 1-2 are clear (Fast Format), bits 5-7 give 3 for Ciclichiamata, and the low three bits
        ' give 1 for RipOraTest on Tipo 1.
        mCanale.Opzioni = 105
        mCanale.VoiceMSG = 0
        mCanale.IntervalloTest = 0
        mCanale.Oratest = 0
        mCanale.MinutiTest = 0
        ' Four characters, matching the four bytes CodiceImpianto occupies in the file record.
        mCanale.CodiceImpianto = "0000"
        mCanale.ToBeSend = False
        mCanale.UMT_Attivazione = 0
        mCanale.SMS.Value = ""

    End Sub

    ''' <summary>
    ''' The only constructor. parent may be Nothing for a record not attached to a CCentrale.
    ''' </summary>
    Public Sub New(ByVal parent As CCentrale)
        Class_Initialize_Renamed(parent)
    End Sub

    ''' <summary>
    ''' Indica quanti eventi possono essere associati a questo canale prima di passare al un gruppo successivo (quello che finira nel centro remoto successivo)
    ''' </summary>
    ''' <value>maxChannelEvents = 60</value>
    ''' <returns>value = 60</returns>
    ''' <remarks>Proprietà in sola lettura</remarks>
    Public ReadOnly Property MaxChannelEv() As Byte
        Get
            Return maxChannelEvents
        End Get
    End Property

    ''' <summary>
    ''' Parent node for the XML that Salva writes; set it before Salva if XML output is wanted.
    ''' </summary>
    Public Property XNode() As XmlNode
        Get
            Return xmlParentNode
        End Get
        Set(ByVal value As XmlNode)
            xmlParentNode = value
        End Set
    End Property

    Public ReadOnly Property IDChar() As String
        Get
            Return mCanale.IDChar
        End Get
    End Property
    ''' <summary>
    ''' The getter trims padding, while the setter stores the value exactly as given.
    ''' </summary>
    Public Property Nome() As String
        Get
            Return Trim(mCanale.Nome)
        End Get
        Set(ByVal Value As String)
            ' Compared after trimming on both sides, so a change only in surrounding spaces does
            ' not notify the module.
            If StrComp(Trim(mCanale.Nome), Trim(Value)) <> 0 Then
                If Not (mparentpanel Is Nothing) Then
                    If mparentpanel.EditEnabled Then
                        Dim MP As CModuloEsterno
                        MP = mparentpanel.GetMPE(mCanale.ModuloAssociato)
                        If Not (MP Is Nothing) Then
                            ' Unlike the other setters this does not raise ToBeSend. It flags
                            ' entry 4 of the module's TobeSent_Nomi for sending and clears its
                            ' CRC. DirectCast requires the module returned by GetMPE to be a
                            ' CCTBUS.
                            DirectCast(MP, CCTBUS).TobeSent_Nomi(4) = True
                            MP.AzzeraCRC(0)
                        End If
                    End If
                End If
            End If
            ' Stored even when unchanged and even without a parent; the trimmed comparison above
            ' only decides whether the module is notified.
            mCanale.Nome = Value
        End Set
    End Property
    ''' <summary>
    ''' Shared change hook for the setters and LetEventiCanale. It always raises ToBeSend. It also
    ''' clears that module's CRC through AzzeraCRC(0), but only when the parent allows editing and
    ''' GetMPE finds the module in ModuloAssociato.
    ''' </summary>
    Private Sub SetToBeSent()
        mCanale.ToBeSend = True
        If Not (mparentpanel Is Nothing) Then
            If mparentpanel.EditEnabled Then
                Dim MP As CModuloEsterno
                MP = mparentpanel.GetMPE(mCanale.ModuloAssociato)
                If Not (MP Is Nothing) Then MP.AzzeraCRC(0)
            End If

        End If
    End Sub

    ''' <summary>
    ''' Record number. Both getter and setter rebuild strSezione, so at least one access must happen
    ''' before Esporta or Importa. Example: Numero 3 with ModuloAssociato 1 gives the localized
    ''' label followed by " 03-1".
    ''' </summary>
    Public Property Numero() As Byte
        Get
            Numero = mCanale.Numero
            strSezione = GetLocaleString(IDLingua, "str1346") & " " & VB6.Format(mCanale.Numero, "00") & "-" & VB6.Format(mCanale.ModuloAssociato, "0")
        End Get
        Set(ByVal Value As Byte)
            ' Change-detection pattern shared by the setters below: SetToBeSent runs only when the
            ' value differs, and the value is stored either way.
            If mCanale.Numero <> Value Then
                SetToBeSent()
            End If

            ' Uses the new Numero, so the header matches the stored value even when the number did
            ' not change.
            mCanale.Numero = Value
            strSezione = GetLocaleString(IDLingua, "str1346") & " " & VB6.Format(mCanale.Numero, "00") & "-" & VB6.Format(mCanale.ModuloAssociato, "0")
        End Set
    End Property

    ''' <summary>
    ''' Presente and Area are also zeroed by SganciaAreaComune, which bypasses these setters and so
    ''' leaves ToBeSend as it was.
    ''' </summary>
    Public Property Presente() As Byte
        Get
            Presente = mCanale.Presente
        End Get
        Set(ByVal Value As Byte)
            If mCanale.Presente <> Value Then
                SetToBeSent()
            End If
            mCanale.Presente = Value
        End Set
    End Property
    Public Property Area() As Byte
        Get
            Area = mCanale.Area
        End Get
        Set(ByVal Value As Byte)
            If mCanale.Area <> Value Then
                SetToBeSent()
            End If
            mCanale.Area = Value
        End Set
    End Property
    ''' <summary>
    ''' Tipo decides persistence and reporting. Tipo 1 and 2 get event blocks in Salva, and 2 also
    ''' gets the SMS block. Tipo 0 uses fixed event slots in CreaDBReport and ImpostaEventi. Tipo 3
    ''' is reported through an output.
    ''' </summary>
    Public Property Tipo() As Byte
        Get
            Tipo = mCanale.Tipo
        End Get
        Set(ByVal Value As Byte)
            If mCanale.Tipo <> Value Then
                SetToBeSent()
            End If
            mCanale.Tipo = Value
        End Set
    End Property
    ''' <summary>
    ''' Bit field read by CreaDBReport. For Tipo 0 it reads bit 0 and bits 1-2; for Tipo 1 the low
    ''' three bits; for Tipo 0 and 1 bits 5-7; and for Tipo 3 bits 0 and 1 as PSTN and GSM.
    ''' </summary>
    Public Property Opzioni() As Byte
        Get
            Opzioni = mCanale.Opzioni
        End Get
        Set(ByVal Value As Byte)
            If mCanale.Opzioni <> Value Then
                SetToBeSent()
            End If
            mCanale.Opzioni = Value
        End Set
    End Property

    ''' <summary>
    ''' Shown as RatTest for Tipo 1 and 2, with its unit chosen by UMT_Attivazione.
    ''' </summary>
    Public Property RitardoAttivazione() As Byte
        Get
            RitardoAttivazione = mCanale.RitardoAttivazione
        End Get
        Set(ByVal Value As Byte)
            If mCanale.RitardoAttivazione <> Value Then
                SetToBeSent()
            End If
            mCanale.RitardoAttivazione = Value
        End Set
    End Property

    Public Property OptCombExt() As Byte
        Get
            OptCombExt = mCanale.OptCombExt
        End Get
        Set(ByVal Value As Byte)
            If mCanale.OptCombExt <> Value Then
                SetToBeSent()
            End If
            mCanale.OptCombExt = Value
        End Set
    End Property
    ''' <summary>
    ''' For Tipo 1 a non-zero value n is shown as localized string 3542 + n - 1, so 1 selects
    ''' str3542; 0 leaves the report column empty.
    ''' </summary>
    Public Property VoiceMSG() As Byte
        Get
            VoiceMSG = mCanale.VoiceMSG
        End Get
        Set(ByVal Value As Byte)
            If mCanale.VoiceMSG <> Value Then
                SetToBeSent()
            End If
            mCanale.VoiceMSG = Value
        End Set
    End Property

    ''' <summary>
    ''' Default indexed property over all 255 in-memory slots (Byte index 0-254). Slot 0 is the
    ''' event count, and slots 2-5 are also read by CreaDBReport and MoreEvents. Only slots 0-83
    ''' reach the binary file. Writes go through the change check.
    ''' </summary>
    Default Public Property EventoAssociato(ByVal Indice As Byte) As Short
        Get
            EventoAssociato = mCanale.EventoAssociato(Indice)
        End Get
        Set(ByVal Value As Short)
            If mCanale.EventoAssociato(Indice) <> Value Then
                SetToBeSent()
            End If
            mCanale.EventoAssociato(Indice) = Value
        End Set
    End Property

    ''' <summary>
    ''' Names the callers use for EventoAssociato: t and Item read it, Evento writes it, Date (slots
    ''' 1 to 42) and Ore (43 to 84) are the test days and hours read from the panel, CanaliVocali the
    ''' voice messages. NEventi is slot 0, the number of linked events.
    ''' </summary>
    Public ReadOnly Property t(ByVal Indice As Byte) As Short
        Get
            Return EventoAssociato(Indice)
        End Get
    End Property
    Public ReadOnly Property Item(ByVal Indice As Byte) As Short
        Get
            Return EventoAssociato(Indice)
        End Get
    End Property
    Public ReadOnly Property CanaliVocali(ByVal Indice As Byte) As Short
        Get
            Return EventoAssociato(Indice)
        End Get
    End Property
    Public WriteOnly Property Evento(ByVal Indice As Byte) As Short
        Set(ByVal Value As Short)
            EventoAssociato(Indice) = Value
        End Set
    End Property
    Public WriteOnly Property [Date](ByVal Indice As Byte) As Short
        Set(ByVal Value As Short)
            EventoAssociato(Indice) = Value
        End Set
    End Property
    Public WriteOnly Property Ore(ByVal Indice As Byte) As Short
        Set(ByVal Value As Short)
            EventoAssociato(Indice) = Value
        End Set
    End Property
    Public ReadOnly Property NEventi() As Short
        Get
            Return mCanale.EventoAssociato(0)
        End Get
    End Property

    ''' <summary>
    ''' Shown as RatTest for Tipo 0, with unit g or h chosen by bit 0 of Opzioni.
    ''' </summary>
    Public Property IntervalloTest() As Byte
        Get
            IntervalloTest = mCanale.IntervalloTest
        End Get
        Set(ByVal Value As Byte)
            If mCanale.IntervalloTest <> Value Then
                SetToBeSent()
            End If
            mCanale.IntervalloTest = Value
        End Set
    End Property
    Public Property Oratest() As Byte
        Get
            Oratest = mCanale.Oratest
        End Get
        Set(ByVal Value As Byte)
            If mCanale.Oratest <> Value Then
                SetToBeSent()
            End If
            mCanale.Oratest = Value
        End Set
    End Property
    Public Property MinutiTest() As Byte
        Get
            MinutiTest = mCanale.MinutiTest
        End Get
        Set(ByVal Value As Byte)
            If mCanale.MinutiTest <> Value Then
                SetToBeSent()
            End If
            mCanale.MinutiTest = Value
        End Set
    End Property
    ''' <summary>
    ''' The getter trims, but the setter compares and stores the untrimmed value, so setting the
    ''' same code with different padding still counts as a change.
    ''' </summary>
    Public Property CodiceImpianto() As String
        Get
            CodiceImpianto = Trim(mCanale.CodiceImpianto)
        End Get
        Set(ByVal Value As String)
            If StrComp(mCanale.CodiceImpianto, Value) <> 0 Then
                SetToBeSent()
            End If
            mCanale.CodiceImpianto = Value
        End Set
    End Property

    ''' <summary>
    ''' Indices 0-8. CreaDBReport shows 1-8 for Tipo 0, and ImpostaEventi fills all nine.
    ''' </summary>
    Public Property CodiceRapporto(ByVal Indice As Byte) As Byte
        Get
            CodiceRapporto = mCanale.CodiceRapporto(Indice)
        End Get

        Set(ByVal Value As Byte)
            If mCanale.CodiceRapporto(Indice) <> Value Then
                SetToBeSent()
            End If
            mCanale.CodiceRapporto(Indice) = Value
        End Set
    End Property

    ''' <summary>
    ''' Writing here changes only the flag and touches no module CRC. In the file record the flag is
    ''' stored as a Short.
    ''' </summary>
    Public Property ToBeSend() As Boolean
        Get
            ToBeSend = mCanale.ToBeSend
        End Get
        Set(ByVal Value As Boolean)
            mCanale.ToBeSend = Value
        End Set
    End Property

    ''' <summary>
    ''' Changing the module does not mark the record for sending. It does redirect later SetToBeSent
    ''' calls to the new module and changes strSezione at the next Numero access.
    ''' </summary>
    Public Property ModuloEsterno() As Byte
        Get
            ModuloEsterno = mCanale.ModuloAssociato
        End Get
        Set(ByVal Value As Byte)
            mCanale.ModuloAssociato = Value
        End Set
    End Property
    ''' <summary>
    ''' Report unit for RitardoAttivazione: 0 gives "s", 1 gives "m", 2 gives "h". Other values
    ''' leave UMRatTest unset.
    ''' </summary>
    Public Property UMT_Attivazione() As Byte
        Get
            UMT_Attivazione = mCanale.UMT_Attivazione
        End Get
        Set(ByVal Value As Byte)
            If mCanale.UMT_Attivazione <> Value Then
                SetToBeSent()
            End If
            mCanale.UMT_Attivazione = Value
        End Set
    End Property
    ''' <summary>
    ''' Text kept in a 160-character fixed buffer, so the getter trims the padding.
    ''' </summary>
    Public Property SMS() As String
        Get
            SMS = Trim(mCanale.SMS.Value)
        End Get
        Set(ByVal Value As String)
            ' Both sides are trimmed, so padding differences do not mark the record for sending.
            If StrComp(Trim(mCanale.SMS.Value), Trim(Value)) <> 0 Then
                SetToBeSent()
            End If
            ' The fixed buffer pads shorter text and cuts longer text at 160 characters.
            mCanale.SMS.Value = Trim(Value)
        End Set
    End Property
    ''' <summary>
    ''' Used only for Tipo 3: CreaDBReport looks up "U" plus this number as two digits in the
    ''' parent's Uscite.
    ''' </summary>
    Public Property NumeroUscita() As Byte
        Get
            NumeroUscita = mCanale.NumeroUscita
        End Get
        Set(ByVal Value As Byte)
            If mCanale.NumeroUscita <> Value Then
                SetToBeSent()
            End If
            mCanale.NumeroUscita = Value
        End Set
    End Property
    ''' <summary>
    ''' Writes the record at position pos and returns the byte count written, so the caller can
    ''' place the next record. The layout is the 215-byte record, then one 11-byte block per event
    ''' for Tipo 1 or 2, then a 167-byte text block for Tipo 2. Example: Tipo 2 with 2 events
    ''' returns 215 + 22 + 167 = 404; Tipo 0 returns 215.
    ''' </summary>
    Public Function Salva(ByVal FileNr As Short, ByVal pos As Integer, ByVal xmlParentNode As XmlNode) As Integer

        Dim rk As rkCanale
        Dim R As Integer
        Dim Contatore As Integer
        Dim indice As Short


        ' Copies mCanale into the file layout. Only event slots 0-83 fit, so slots 84-254 are not
        ' written to the file.
        rk.init(mCanale)


        R = pos

        FilePut(FileNr, rk, R)
        ' R now points just past the fixed record, and all later offsets count from it.
        R = R + Len(rk)


        'Scrittura degli eventi
        If mCanale.EventoAssociato(0) > 0 And (mCanale.Tipo = 1 Or mCanale.Tipo = 2) Then
            ' Each event block is 11 bytes: tag 'e', the event index as a Short, tag 'N', Numero
            ' as a Short, tag 'd', ModuloAssociato as a Short, then the two-character code.
            ' CaricaEvento reads the index at +1 and the code at +9, so these offsets must stay in
            ' step.
            For indice = 0 To mCanale.EventoAssociato(0) - 1
                FilePut(FileNr, "e", R, 0)        'era identificatore evento
                FilePut(FileNr, indice, R + 1)     'Eventocodice
                FilePut(FileNr, "N", R + 3, 0)          'era TipoCanale
                FilePut(FileNr, CShort(mCanale.Numero), R + 4)       'canalecodice
                FilePut(FileNr, "d", R + 6, 0)          'era TipoDevice
                FilePut(FileNr, CShort(mCanale.ModuloAssociato), R + 7)    'era Devicecodice
                FilePut(FileNr, GetEventiCanale(indice), R + 9, 0)
                R = R + 11
            Next
        End If

        ' Text block for Tipo 2: tags and numbers fill 7 header bytes ('m', 'N', Numero, 'd',
        ' ModuloAssociato), then 160 bytes of text follow, which caricaTestoSMS reads back from
        ' +7.
        If Tipo = 2 Then
            FilePut(FileNr, "m", R, 0)          'era  identificatore testi
            FilePut(FileNr, "N", R + 1, 0)          'era  TipoCanale
            FilePut(FileNr, CShort(mCanale.Numero), R + 2)       'Canalecodice
            FilePut(FileNr, "d", R + 4, 0)          'era TipoDevice
            FilePut(FileNr, CShort(mCanale.ModuloAssociato), R + 5)    'era DeviceCodice

            ' SMS is trimmed, so only its characters are written and zeros fill the rest of the
            ' field. Example: a 10-character text occupies +7 to +16 and zeros start at +17.
            If SMS.Length > 0 Then
                FilePut(FileNr, SMS, R + 7, 0)      'Linea 01
            End If
            Dim ch As Byte = 0

            If SMS.Length < 160 Then
                For Contatore = R + SMS.Length + 7 To R + 160 + 7
                    FilePut(FileNr, ch, Contatore)
                Next
            End If
            ' Advances past the full 167-byte block whatever the text length.
            R = R + 7 + 160
        End If

        ' Appends a CANALE element under the node held in XNode; nothing is added when XNode is
        ' Nothing.
        mCanale.SaveXml(XNode)
        ' Example: Tipo 1 with 3 events gives 215 + 3 × 11 = 248 bytes.
        Return R - pos
    End Function
    ''' <summary>
    ''' Reads one 215-byte record at RkNr into mCanale and returns 215. Event codes and SMS text are
    ''' not in this record. They are loaded afterwards by CaricaEvento and caricaTestoSMS, which
    ''' rely on the count and Tipo set here.
    ''' </summary>
    Public Function Carica(ByVal FileNr As Short, ByVal RkNr As Integer) As Integer

        Dim rk As rkCanale

        FileGet(FileNr, rk, RkNr)

        ' Overwrites event slots 0-83 and clears the SMS text; slots 84-254 keep whatever they
        ' held before.
        mCanale.init(rk, "")

        Carica = Len(rk)


    End Function
    ''' <summary>
    ''' Reads one 11-byte event block at pos and returns 11 so the caller can step to the next
    ''' block. The index read from +1 says which EvCanale slot receives the code at +9.
    ''' </summary>
    Public Function CaricaEvento(ByVal FileNr As Short, ByVal pos As Integer) As Integer

        Dim Evento As Short

        FileGet(FileNr, Evento, pos + 1)
        'Caricamento eventi
        Dim cod As New VB6.FixedLengthString(2)
        ' The code is stored only when Carica left a non-zero count and Tipo is 1 or 2, the same
        ' condition under which Salva writes event blocks. Otherwise the block is skipped but
        ' still counted as read.
        If mCanale.EventoAssociato(0) > 0 And (mCanale.Tipo = 1 Or mCanale.Tipo = 2) Then 'Se ci sono eventi in canale
            FileGet(FileNr, cod.Value, pos + 9, 0)
            SetEventoCanale(cod.Value, Evento)
        End If
        Return 11

    End Function
    ''' <summary>
    ''' For Tipo 2, reads the 160-character text at pos + 7 of a 167-byte block. It returns 167
    ''' whatever the Tipo.
    ''' </summary>
    Public Function caricaTestoSMS(ByVal FileNr As Short, ByVal pos As Integer) As Integer
        Dim testo As New VB6.FixedLengthString(160)

        If mCanale.Tipo = 2 Then
            FileGet(FileNr, testo.Value, pos + 7)
            ' Goes through the SMS setter, so text that differs from the current value (cleared by
            ' Carica) raises ToBeSend and may clear the module CRC.
            SMS = testo.Value
        End If
        Return 167
    End Function

    ''' <summary>
    ''' Writes every field to section strSezione of the given profile file, so strSezione must
    ''' already be set through Numero. Keys are localized labels, and Importa builds the same keys
    ''' to read them back.
    ''' </summary>
    Public Sub Esporta(ByRef NomeProFile As String)
        Dim Indice As Short
        Dim codice As New VB6.FixedLengthString(5)


        'scrittura parametri
        WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str1067"), VB6.Format(mCanale.Numero, "00"), NomeProFile)
        WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str1400"), Trim(mCanale.Nome), NomeProFile)
        WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str1384"), Trim(CStr(mCanale.Tipo)), NomeProFile)
        WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str1402"), CStr(mCanale.Presente), NomeProFile)
        WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str1401"), CStr(mCanale.Area), NomeProFile)
        WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str1403"), CStr(mCanale.RitardoAttivazione), NomeProFile)
        WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str1404"), CStr(mCanale.Opzioni), NomeProFile)
        WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str1405"), CStr(mCanale.IntervalloTest), NomeProFile)
        WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str1406"), CStr(mCanale.Oratest), NomeProFile)
        WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str1407"), CStr(mCanale.MinutiTest), NomeProFile)
        WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str1410"), CStr(mCanale.VoiceMSG), NomeProFile)
        ' One key per reporting code, numbered from 1: index 0 goes under suffix 1: and index 8
        ' under 9:.
        For Indice = 0 To UBound(mCanale.CodiceRapporto)
            WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str1408") & CStr(Indice + 1) & ":", CStr(mCanale.CodiceRapporto(Indice)), NomeProFile)
        Next
        WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str1409"), mCanale.CodiceImpianto, NomeProFile)
        ' All 255 event slots are written, slot 0 (the count) included under suffix 1:.
        For Indice = 0 To UBound(mCanale.EventoAssociato)
            WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str1411") & CStr(Indice + 1) & ":", CStr(mCanale.EventoAssociato(Indice)), NomeProFile)
        Next

        WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str1768") & ":", CStr(mCanale.ModuloAssociato), NomeProFile)


        'NUOVI PARAMETRI PER CT-BUS
        WritePrivateProfileString(strSezione, "U.M. " & GetLocaleString(IDLingua, "str1403"), CStr(mCanale.UMT_Attivazione), NomeProFile)

        ' The key repeats the same localized label twice; Importa builds the identical key.
        WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str1780") & " " & GetLocaleString(IDLingua, "str1780") & " :", CStr(mCanale.NumeroUscita), NomeProFile)

        ' Each event code is written as six digits, three per character code: characters with
        ' codes 4 and 2 give 004002.
        If mCanale.EventoAssociato(0) > 0 Then
            For Indice = 0 To mCanale.EventoAssociato(0) - 1        'sottraggo perchè il decremento dell'indice arriva 1 ciclo prima
                WritePrivateProfileString(strSezione, VB6.Format(Indice, "") & " - " & GetLocaleString(IDLingua, "str1933") & " :", (VB6.Format(Asc(Left(GetEventiCanale(Indice), 1)), "000") & VB6.Format(Asc(Right(GetEventiCanale(Indice), 1)), "000")), NomeProFile)
            Next
        End If

    End Sub


    ''' <summary>
    ''' Reads the section written by Esporta back into mCanale. Fields are written directly, so no
    ''' setter logic runs, and strSezione must already name the right section. Missing numeric keys
    ''' fall back to 1 for Numero and Presente and 0 for the rest.
    ''' </summary>
    Public Sub Importa(ByRef NomeProFile As String)
        Dim Indice As Short, c As Short
        Dim codice As New VB6.FixedLengthString(5)
        Dim temp As New VB6.FixedLengthString(6)
        Dim cod As Byte
        Dim gruppo As Byte

        mCanale.Numero = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, "str1067"), 1, NomeProFile)
        mCanale.Presente = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, "str1402"), 1, NomeProFile)
        GetPrivateProfileString(strSezione, GetLocaleString(IDLingua, "str1400"), "", mCanale.Nome, Len(mCanale.Nome) + 1, NomeProFile)
        mCanale.Tipo = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, "str1384"), 0, NomeProFile)
        mCanale.Area = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, "str1401"), 0, NomeProFile)
        mCanale.RitardoAttivazione = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, "str1403"), 0, NomeProFile)
        mCanale.Opzioni = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, "str1404"), 0, NomeProFile)
        mCanale.IntervalloTest = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, "str1405"), 0, NomeProFile)
        mCanale.Oratest = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, "str1406"), 0, NomeProFile)
        mCanale.MinutiTest = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, "str1407"), 0, NomeProFile)
        mCanale.VoiceMSG = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, "str1410"), 0, NomeProFile)

        ' Nine reporting codes and 255 event slots, matching the key numbering of Esporta.
        For Indice = 0 To 8
            mCanale.CodiceRapporto(Indice) = CByte(GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, "str1408") & CStr(Indice + 1) & ":", 0, NomeProFile))
        Next

        GetPrivateProfileString(strSezione, GetLocaleString(IDLingua, "str1409"), "", mCanale.CodiceImpianto, Len(mCanale.CodiceImpianto) + 1, NomeProFile)

        For Indice = 0 To 254
            mCanale.EventoAssociato(Indice) = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, "str1411") & CStr(Indice + 1) & ":", 0, NomeProFile)
        Next

        mCanale.ModuloAssociato = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, "str1768") & ":", 0, NomeProFile)

        'NUOVI PARAMETRI PER CT-BUS
        mCanale.UMT_Attivazione = GetPrivateProfileInt(strSezione, "U.M. " & GetLocaleString(IDLingua, "str1403"), 0, NomeProFile)
        mCanale.NumeroUscita = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, "str1780") & " " & GetLocaleString(IDLingua, "str1780") & " :", 0, NomeProFile)


        ' Slot 0 was just read as the saved count. It is reset to 0 here and rebuilt by
        ' LetEventiCanale, which adds one per code read.
        If mCanale.EventoAssociato(0) > 0 Then
            c = mCanale.EventoAssociato(0) - 1
            mCanale.EventoAssociato(0) = 0
            For Indice = 0 To c
                GetPrivateProfileString(strSezione, VB6.Format(Indice, "") & " - " & GetLocaleString(IDLingua, "str1933") & " :", "000000", temp.Value, Len(temp.Value) + 1, NomeProFile)
                ' Splits the six-digit value into two three-digit character codes. A missing key
                ' yields 000000, meaning two characters with code 0.
                cod = CByte(Left(temp.Value, 3))
                gruppo = CByte(Right(temp.Value, 3))
                ' Each append also calls SetToBeSent and writes the MoreEvents argument, here its
                ' default 0, into slot 5.
                LetEventiCanale(Chr(cod) & Chr(gruppo), True)
            Next
        End If

    End Sub

    ''' <summary>
    ''' Writes this record into the report tables: one row in rkCanali keyed by Numero and rows in
    ''' rkCanaleEventi keyed by CanaleCodice. A row with the same key is updated in place; otherwise
    ''' a new row is added. The content of most columns depends on Tipo.
    ''' </summary>
    Public Sub CreaDBReport()
        Dim Nev As Short
        Dim indice As Short
        Dim l As CLinea
        Dim u As CUscita
        Dim EventDescription As String
        Dim Aggiungi As Boolean

        'Strutture dì modADO per la gestione dei report
        Dim rsCanali As DataTable
        Dim rsEventiCanale As DataTable



        Aggiungi = False        'True-->Aggiungi record al recordset False-->Modifica dati record presente 
        '****************************************************
        'Compilazione dati in Canali
        '****************************************************

        Aggiungi = False

        ' Reuses the shared report table, so on a found row any column not assigned for the
        ' current Tipo keeps its earlier value.
        rsCanali = rkCanali.Table
        'Setta la chiave primaria
        rsCanali.TableName = "popo"
        ' Numero is the primary key so Rows.Find can locate an earlier row for the same record.
        rsCanali.PrimaryKey = New DataColumn() {rsCanali.Columns("Numero")}


        Dim r As DataRow
        ' With an empty table Find is skipped and a new row is created.
        If rsCanali.Rows.Count = 0 Then
            r = rsCanali.NewRow()
            Aggiungi = True
        Else
            'Ricerca il record da modificare
            r = rsCanali.Rows.Find(mCanale.Numero)
            'Se non lo trova allora lo crea
            If r Is Nothing Then
                r = rsCanali.NewRow
                Aggiungi = True
            End If
        End If

        r("IDChar") = "N"

        r("Numero") = mCanale.Numero
        r("Nome") = Trim(mCanale.Nome)

        r("Area") = mCanale.Area

        r("Presente") = mCanale.Presente

        r("ModuloEsterno") = mCanale.ModuloAssociato

        ' Each branch fills the columns with Tipo-specific content and sets Nev, the number of
        ' event slots scanned afterwards.
        Select Case mCanale.Tipo
            Case 0
                ' Tipo 0 scans all 84 event slots the file record holds.
                Nev = 84

                r("Tipo") = GetLocaleString(IDLingua, "str1412")


                r("lblRatTest") = GetLocaleString(IDLingua, "str1405")
                r("RatTest") = mCanale.IntervalloTest
                ' Bit 0 of Opzioni: clear gives g, set gives h.
                r("UMRatTest") = IIf((mCanale.Opzioni And 1) = 0, "g", "h")

                ' Any bit set in bits 1-2 of Opzioni gives Contact ID.
                r("Formato") = IIf((mCanale.Opzioni And 6) = 0, "Fast Format", "Contact ID")
                r("IgnoraRitAtt") = ""

                ' Bits 5-7 of Opzioni as a value 0-7. Example: Opzioni 105 is &H69; &H69 And &HE0
                ' = &H60 = 96, and 96 integer-divided by 32 gives 3.
                r("Ciclichiamata") = (mCanale.Opzioni And &HE0) \ 32


                r("lblRipOraTest") = GetLocaleString(IDLingua, "str1406")
                r("CodiceImpianto") = mCanale.CodiceImpianto


                r("lblCodRapMsg") = GetLocaleString(IDLingua, "str1408")
                ' Reporting codes 1-8 are listed; code 0 does not appear in the report.
                r("CodRapMsg1") = GetLocaleString(IDLingua, "str1527") & " = " & CStr(mCanale.CodiceRapporto(1))
                r("CodRapMsg2") = GetLocaleString(IDLingua, "str1528") & " = " & CStr(mCanale.CodiceRapporto(2))
                r("CodRapMsg3") = GetLocaleString(IDLingua, "str1529") & " = " & CStr(mCanale.CodiceRapporto(3))
                r("CodRapMsg4") = GetLocaleString(IDLingua, "str1530") & " = " & CStr(mCanale.CodiceRapporto(4))
                r("CodRapMsg5") = GetLocaleString(IDLingua, "str1531") & " = " & CStr(mCanale.CodiceRapporto(5))
                r("CodRapMsg6") = GetLocaleString(IDLingua, "str1532") & " = " & CStr(mCanale.CodiceRapporto(6))
                r("CodRapMsg7") = GetLocaleString(IDLingua, "str1533") & " = " & CStr(mCanale.CodiceRapporto(7))
                r("CodRapMsg8") = GetLocaleString(IDLingua, "str1534") & " = " & CStr(mCanale.CodiceRapporto(8))
            Case 1
                ' Tipo 1 and 2 scan as many events as slot 0 counts.
                Nev = mCanale.EventoAssociato(0)

                r("Tipo") = GetLocaleString(IDLingua, "str1413")


                r("lblRatTest") = GetLocaleString(IDLingua, "str1403")
                r("RatTest") = mCanale.RitardoAttivazione
                Select Case (mCanale.UMT_Attivazione)
                    Case 0
                        r("UMRatTest") = "s"
                    Case 1
                        r("UMRatTest") = "m"
                    Case 2
                        r("UMRatTest") = "h"
                End Select
                r("Formato") = ""
                r("IgnoraRitAtt") = ""

                r("Ciclichiamata") = (mCanale.Opzioni And &HE0) \ 32


                r("lblRipOraTest") = GetLocaleString(IDLingua, "str1438")
                ' Low three bits of Opzioni; 105 gives 1.
                r("RipOraTest") = mCanale.Opzioni And &H7
                r("CodiceImpianto") = 0


                r("lblCodRapMsg") = GetLocaleString(IDLingua, "str1410")
                ' Voice message n maps to localized string 3542 + n - 1; 0 leaves the column
                ' empty.
                r("CodRapMsg1") = IIf(mCanale.VoiceMSG = 0, "", GetLocaleString(IDLingua, "str" & CStr(3542 + mCanale.VoiceMSG - 1)))

                ' Slots 3, 2, 5 and 4 are shown in columns 2, 4, 6 and 8 as localized string 5300
                ' + value. For example, a value of 7 selects str5307, and 0 leaves the column
                ' empty. The columns between them are blanked.
                r("CodRapMsg2") = IIf(mCanale.EventoAssociato(3) = 0, "", GetLocaleString(IDLingua, "str" & CStr(5300 + mCanale.EventoAssociato(3))))
                r("CodRapMsg3") = ""
                r("CodRapMsg4") = IIf(mCanale.EventoAssociato(2) = 0, "", GetLocaleString(IDLingua, "str" & CStr(5300 + mCanale.EventoAssociato(2))))
                r("CodRapMsg5") = ""
                r("CodRapMsg6") = IIf(mCanale.EventoAssociato(5) = 0, "", GetLocaleString(IDLingua, "str" & CStr(5300 + mCanale.EventoAssociato(5))))
                r("CodRapMsg7") = ""
                r("CodRapMsg8") = IIf(mCanale.EventoAssociato(4) = 0, "", GetLocaleString(IDLingua, "str" & CStr(5300 + mCanale.EventoAssociato(4))))
                r("CodRapMsg9") = ""

            Case 2
                Nev = mCanale.EventoAssociato(0)

                r("Tipo") = CStr("SMS")

                r("lblRatTest") = GetLocaleString(IDLingua, "str1403")
                r("RatTest") = mCanale.RitardoAttivazione
                Select Case (mCanale.UMT_Attivazione)
                    Case 0
                        r("UMRatTest") = "s"
                    Case 1
                        r("UMRatTest") = "m"
                    Case 2
                        r("UMRatTest") = "h"
                End Select
                r("lblCodRapMsg") = GetLocaleString(IDLingua, "str1774") & " :"
                r("Formato") = "SMS"
                r("IgnoraRitAtt") = ""

                r("TextSMS") = SMS
            Case 3
                r("Tipo") = GetLocaleString(IDLingua, "str1773")

                r("lblRatTest") = GetLocaleString(IDLingua, "str1403")
                r("RatTest") = 0

                r("Ciclichiamata") = 1


                r("lblRipOraTest") = GetLocaleString(IDLingua, "str1438")
                r("RipOraTest") = 0

                r("lblCodRapMsg") = GetLocaleString(IDLingua, "str1780") & ":"


                ' The output lookup needs the parent. A failed lookup is caught and leaves the
                ' column empty instead of stopping the report.
                If Not (mparentpanel Is Nothing) Then
                    Try
                        ' Key is U plus the two-digit NumeroUscita, e.g. 5 gives U05.
                        u = mparentpanel.Uscite("U" + VB6.Format(mCanale.NumeroUscita, "00"))
                    Catch ex As Exception
                        u = Nothing
                    End Try
                Else
                    u = Nothing
                End If

                If Not (u Is Nothing) Then
                    r("CodRapMsg1") = "U" & u.Numero & ":" & u.Nome
                Else
                    r("CodRapMsg1") = ""
                End If
                r("CodRapMsg4") = GetLocaleString(IDLingua, "str1776")
                ' Bit 0 and bit 1 of Opzioni mark PSTN and GSM with an x.
                r("CodRapMsg7") = IIf((mCanale.Opzioni And 1) = 1, "PSTN       x", "PSTN")
                r("CodRapMsg2") = GetLocaleString(IDLingua, "str1777")
                r("CodRapMsg5") = IIf((mCanale.Opzioni And 2) = 2, "GSM        x", "GSM")
        End Select


        'Aggiunge il record alla tabella (Necessario solo quando è un nuovo record)
        If Aggiungi Then
            ' Only new rows need adding; a found row was edited in place.
            rsCanali.Rows.Add(r)
        End If
        rkCanali.UpdateData()
        rsCanali = Nothing
        Aggiungi = False


        ' Event rows: Tipo 0 keys them by event value, Tipo 1 and 2 by position, and Tipo 3 adds
        ' none.
        Select Case mCanale.Tipo
            Case 0
                '****************************************************
                'Compilazione dati in Canali_Eventi
                '****************************************************
                rsEventiCanale = rkCanaleEventi.Table
                ' Same table and key column as the Tipo 1 and 2 branch.
                rsEventiCanale.PrimaryKey = New DataColumn() {rsEventiCanale.Columns("CanaleCodice")}

                ' Only non-zero slots become rows, slot 0 included. The key is Numero × 1000 +
                ' slot value, e.g. Numero 3 with value 140 gives 3140.
                For indice = 0 To Nev - 1
                    If mCanale.EventoAssociato(indice) > 0 Then
                        Dim q As DataRow
                        Aggiungi = False
                        If rsEventiCanale.Rows.Count = 0 Then
                            q = rsEventiCanale.NewRow
                            Aggiungi = True
                        Else
                            'Ricerca il record da modificare
                            q = rsEventiCanale.Rows.Find(mCanale.Numero * 1000 + mCanale.EventoAssociato(indice))
                            'Se non lo trova allora lo crea
                            If q Is Nothing Then
                                q = rsEventiCanale.NewRow
                                Aggiungi = True
                            End If
                        End If
                        ' The key is assigned on found rows too, where it is unchanged.
                        q("CanaleCodice") = mCanale.Numero * 1000 + mCanale.EventoAssociato(indice)
                        q("Canale") = mCanale.Numero
                        q("Codice") = mCanale.EventoAssociato(indice)

                        ' Slots up to 20 take localized string 3600 + slot - 1, so slot 1 gives
                        ' str3600. Higher slots are named after line L plus slot - 20; for
                        ' example, slot 21 gives L01, whose name comes from the parent's Linee.
                        If indice <= 20 Then
                            q("Descrizione") = GetLocaleString(IDLingua, "str" & (3600 + CInt(indice) - 1))
                        Else
                            EventDescription = "L" & VB6.Format(indice - 20, "00")
                            If Not (mparentpanel Is Nothing) Then q("Descrizione") = EventDescription & " - " & mparentpanel.Linee.Item(EventDescription).Nome
                        End If

                        If Aggiungi Then rsEventiCanale.Rows.Add(q)

                        rkCanaleEventi.UpdateData()
                    End If
                Next indice
                rsEventiCanale = Nothing

            Case 1, 2
                '****************************************************
                'Compilazione dati in CanaliEventi
                '****************************************************
                Aggiungi = False

                rsEventiCanale = rkCanaleEventi.Table
                rsEventiCanale.PrimaryKey = New DataColumn() {rsEventiCanale.Columns("CanaleCodice")}

                ' Loops over the counted events. The key is Numero × 1000 + position, so the third
                ' event of record 3 gives 3002.
                For indice = 0 To Nev - 1
                    Dim q As DataRow
                    Aggiungi = False
                    If rsEventiCanale.Rows.Count = 0 Then
                        q = rsEventiCanale.NewRow
                        Aggiungi = True
                    Else
                        'Ricerca il record da modificare
                        q = rsEventiCanale.Rows.Find(mCanale.Numero * 1000 + indice)
                        'Se non lo trova allora lo crea
                        If q Is Nothing Then
                            q = rsEventiCanale.NewRow
                            Aggiungi = True
                        End If
                    End If
                    q("CanaleCodice") = mCanale.Numero * 1000 + indice
                    q("Canale") = mCanale.Numero
                    ' Codice joins the two character codes as two-digit numbers: codes 2 and 5
                    ' give 0205.
                    q("Codice") = VB6.Format(Asc(Left(GetEventiCanale(indice), 1)), "00") + VB6.Format(Asc(Right(GetEventiCanale(indice), 1)), "00")
                    ' The first character chooses the description family and the second the item
                    ' within it; combinations not listed leave Descrizione unset.
                    Select Case Asc(Left(GetEventiCanale(indice), 1))
                        Case 2
                            If Not (mparentpanel Is Nothing) Then
                                ' For families 2 and 3 the second character is a zero-based line
                                ' index, so 0 refers to L01 in the parent's Linee.
                                l = mparentpanel.Linee.Item("L" + VB6.Format(Asc(Right(GetEventiCanale(indice), 1)) + 1, "00"))     'Cerca una sola linea che abbia un canale associato
                                q("Descrizione") = Trim(GetLocaleString(IDLingua, "str1607") & " (OFF)") & " - " & l.IDChar & VB6.Format(l.Numero, "00") & ":" & Trim(l.Nome)
                            End If
                        Case 3
                            If Not (mparentpanel Is Nothing) Then
                                l = mparentpanel.Linee.Item("L" + VB6.Format(Asc(Right(GetEventiCanale(indice), 1)) + 1, "00"))     'Cerca una sola linea che abbia un canale associato
                                q("Descrizione") = Trim(GetLocaleString(IDLingua, "str1607") & " (ON)") & " - " & l.IDChar & VB6.Format(l.Numero, "00") & ":" & Trim(l.Nome)
                            End If
                        ' Families 4 and 5 share eight items (0-7), labelled OFF and ON
                        ' respectively.
                        Case 4
                            Select Case Asc(Right(GetEventiCanale(indice), 1))
                                Case 0
                                    q("Descrizione") = Trim(GetLocaleString(IDLingua, "str1527") & " (OFF)") & " - " & GetLocaleString(IDLingua, "str3601")
                                Case 1
                                    q("Descrizione") = Trim(GetLocaleString(IDLingua, "str1527") & " (OFF)") & " - " & GetLocaleString(IDLingua, "str3606")
                                Case 2
                                    q("Descrizione") = Trim(GetLocaleString(IDLingua, "str1527") & " (OFF)") & " - " & GetLocaleString(IDLingua, "str1564")
                                Case 3
                                    q("Descrizione") = Trim(GetLocaleString(IDLingua, "str1527") & " (OFF)") & " - " & GetLocaleString(IDLingua, "str3604")
                                Case 4
                                    q("Descrizione") = Trim(GetLocaleString(IDLingua, "str1527") & " (OFF)") & " - " & GetLocaleString(IDLingua, "str3602")
                                Case 5
                                    q("Descrizione") = Trim(GetLocaleString(IDLingua, "str1527") & " (OFF)") & " - " & GetLocaleString(IDLingua, "str3605")
                                Case 6
                                    q("Descrizione") = Trim(GetLocaleString(IDLingua, "str1527") & " (OFF)") & " - " & GetLocaleString(IDLingua, "str3603")
                                Case 7
                                    q("Descrizione") = Trim(GetLocaleString(IDLingua, "str1527") & " (OFF)") & " - " & GetLocaleString(IDLingua, "str1527") & " " & GetLocaleString(IDLingua, "str1477")
                            End Select

                        Case 5
                            Select Case Asc(Right(GetEventiCanale(indice), 1))
                                Case 0
                                    q("Descrizione") = Trim(GetLocaleString(IDLingua, "str1527") & " (ON)") & " - " & GetLocaleString(IDLingua, "str3601")
                                Case 1
                                    q("Descrizione") = Trim(GetLocaleString(IDLingua, "str1527") & " (ON)") & " - " & GetLocaleString(IDLingua, "str3606")
                                Case 2
                                    q("Descrizione") = Trim(GetLocaleString(IDLingua, "str1527") & " (ON)") & " - " & GetLocaleString(IDLingua, "str1564")
                                Case 3
                                    q("Descrizione") = Trim(GetLocaleString(IDLingua, "str1527") & " (ON)") & " - " & GetLocaleString(IDLingua, "str3604")
                                Case 4
                                    q("Descrizione") = Trim(GetLocaleString(IDLingua, "str1527") & " (ON)") & " - " & GetLocaleString(IDLingua, "str3602")
                                Case 5
                                    q("Descrizione") = Trim(GetLocaleString(IDLingua, "str1527") & " (ON)") & " - " & GetLocaleString(IDLingua, "str3605")
                                Case 6
                                    q("Descrizione") = Trim(GetLocaleString(IDLingua, "str1527") & " (ON)") & " - " & GetLocaleString(IDLingua, "str3603")
                                Case 7
                                    q("Descrizione") = Trim(GetLocaleString(IDLingua, "str1527") & " (ON)") & " - " & GetLocaleString(IDLingua, "str1527") & " " & GetLocaleString(IDLingua, "str1477")
                            End Select
                        ' Families 6 and 7 share six items (0-5) under different headings.
                        Case 6
                            Select Case Asc(Right(GetEventiCanale(indice), 1))
                                Case 0
                                    q("Descrizione") = Trim(GetLocaleString(IDLingua, "str3492")) & " - " & GetLocaleString(IDLingua, "str1463")
                                Case 1
                                    q("Descrizione") = Trim(GetLocaleString(IDLingua, "str3492")) & " - " & GetLocaleString(IDLingua, "str1456")
                                Case 2
                                    q("Descrizione") = Trim(GetLocaleString(IDLingua, "str3492")) & " - " & GetLocaleString(IDLingua, "str1053") & " 24h"
                                Case 3
                                    q("Descrizione") = Trim(GetLocaleString(IDLingua, "str3492")) & " - " & GetLocaleString(IDLingua, "str3474")

                                Case 4
                                    q("Descrizione") = Trim(GetLocaleString(IDLingua, "str3492")) & " - " & GetLocaleString(IDLingua, "str5266")

                                Case 5
                                    q("Descrizione") = Trim(GetLocaleString(IDLingua, "str3492")) & " - " & GetLocaleString(IDLingua, "str1083")

                            End Select
                        Case 7
                            Select Case Asc(Right(GetEventiCanale(indice), 1))
                                Case 0
                                    q("Descrizione") = Trim(GetLocaleString(IDLingua, "str3484")) & " - " & GetLocaleString(IDLingua, "str1463")
                                Case 1
                                    q("Descrizione") = Trim(GetLocaleString(IDLingua, "str3484")) & " - " & GetLocaleString(IDLingua, "str1456")
                                Case 2
                                    q("Descrizione") = Trim(GetLocaleString(IDLingua, "str3484")) & " - " & GetLocaleString(IDLingua, "str1053") & " 24h"
                                Case 3
                                    q("Descrizione") = Trim(GetLocaleString(IDLingua, "str3484")) & " - " & GetLocaleString(IDLingua, "str3474")

                                Case 4
                                    q("Descrizione") = Trim(GetLocaleString(IDLingua, "str3484")) & " - " & GetLocaleString(IDLingua, "str5266")

                                Case 5
                                    q("Descrizione") = Trim(GetLocaleString(IDLingua, "str3484")) & " - " & GetLocaleString(IDLingua, "str1083")
                            End Select


                        ' Families 8 and 9 share eight items (0-7) under different headings.
                        Case 8
                            Select Case Asc(Right(GetEventiCanale(indice), 1))
                                Case 0
                                    q("Descrizione") = Trim(GetLocaleString(IDLingua, "str3491")) & " - " & GetLocaleString(IDLingua, "str5258")
                                Case 1
                                    q("Descrizione") = Trim(GetLocaleString(IDLingua, "str3491")) & " - " & GetLocaleString(IDLingua, "str5259")
                                Case 2
                                    q("Descrizione") = Trim(GetLocaleString(IDLingua, "str3491")) & " - " & GetLocaleString(IDLingua, "str5260")
                                Case 3
                                    q("Descrizione") = Trim(GetLocaleString(IDLingua, "str3491")) & " - " & GetLocaleString(IDLingua, "str5261")
                                Case 4
                                    q("Descrizione") = Trim(GetLocaleString(IDLingua, "str3491")) & " - " & GetLocaleString(IDLingua, "str5262")
                                Case 5
                                    q("Descrizione") = Trim(GetLocaleString(IDLingua, "str3491")) & " - " & GetLocaleString(IDLingua, "str5263")
                                Case 6
                                    q("Descrizione") = Trim(GetLocaleString(IDLingua, "str3491")) & " - " & GetLocaleString(IDLingua, "str5264")
                                Case 7
                                    q("Descrizione") = Trim(GetLocaleString(IDLingua, "str3491")) & " - " & GetLocaleString(IDLingua, "str5265")
                            End Select
                        Case 9
                            Select Case Asc(Right(GetEventiCanale(indice), 1))
                                Case 0
                                    q("Descrizione") = Trim(GetLocaleString(IDLingua, "str3482")) & " - " & GetLocaleString(IDLingua, "str5258")
                                Case 1
                                    q("Descrizione") = Trim(GetLocaleString(IDLingua, "str3482")) & " - " & GetLocaleString(IDLingua, "str5259")
                                Case 2
                                    q("Descrizione") = Trim(GetLocaleString(IDLingua, "str3482")) & " - " & GetLocaleString(IDLingua, "str5260")
                                Case 3
                                    q("Descrizione") = Trim(GetLocaleString(IDLingua, "str3482")) & " - " & GetLocaleString(IDLingua, "str5261")
                                Case 4
                                    q("Descrizione") = Trim(GetLocaleString(IDLingua, "str3482")) & " - " & GetLocaleString(IDLingua, "str5262")
                                Case 5
                                    q("Descrizione") = Trim(GetLocaleString(IDLingua, "str3482")) & " - " & GetLocaleString(IDLingua, "str5263")
                                Case 6
                                    q("Descrizione") = Trim(GetLocaleString(IDLingua, "str3482")) & " - " & GetLocaleString(IDLingua, "str5264")
                                Case 7
                                    q("Descrizione") = Trim(GetLocaleString(IDLingua, "str3482")) & " - " & GetLocaleString(IDLingua, "str5265")
                            End Select

                        ' Families 19 and 20 share four items (0-3), labelled OFF and ON.
                        Case 19
                            Select Case Asc(Right(GetEventiCanale(indice), 1))
                                Case 0
                                    q("Descrizione") = Trim(GetLocaleString(IDLingua, "str1135") & " (OFF)") & " - " & GetLocaleString(IDLingua, "str1580")
                                Case 1
                                    q("Descrizione") = Trim(GetLocaleString(IDLingua, "str1135") & " (OFF)") & " - " & GetLocaleString(IDLingua, "str9155")
                                Case 2
                                    q("Descrizione") = Trim(GetLocaleString(IDLingua, "str1135") & " (OFF)") & " - " & GetLocaleString(IDLingua, "str9156")
                                Case 3
                                    q("Descrizione") = Trim(GetLocaleString(IDLingua, "str1135") & " (OFF)") & " - " & GetLocaleString(IDLingua, "str5268")
                            End Select

                        Case 20
                            Select Case Asc(Right(GetEventiCanale(indice), 1))
                                Case 0
                                    q("Descrizione") = Trim(GetLocaleString(IDLingua, "str1135") & " (ON)") & " - " & GetLocaleString(IDLingua, "str1580")
                                Case 1
                                    q("Descrizione") = Trim(GetLocaleString(IDLingua, "str1135") & " (ON)") & " - " & GetLocaleString(IDLingua, "str9155")
                                Case 2
                                    q("Descrizione") = Trim(GetLocaleString(IDLingua, "str1135") & " (ON)") & " - " & GetLocaleString(IDLingua, "str9156")
                                Case 3
                                    q("Descrizione") = Trim(GetLocaleString(IDLingua, "str1135") & " (ON)") & " - " & GetLocaleString(IDLingua, "str5268")
                            End Select
                        ' Family 253 has seven items: 0 and 1 are one label ON and OFF, and 2-6
                        ' use a fixed heading.
                        Case 253
                            Select Case Asc(Right(GetEventiCanale(indice), 1))
                                Case 0
                                    q("Descrizione") = GetLocaleString(IDLingua, "str5104") & " (ON)"
                                Case 1
                                    q("Descrizione") = GetLocaleString(IDLingua, "str5104") & " (OFF)"

                                Case 2
                                    q("Descrizione") = Trim("Anomalie Combinatore telefonico ") & " - " & GetLocaleString(IDLingua, "str5105") & " (ON)"
                                Case 3
                                    q("Descrizione") = Trim("Anomalie Combinatore telefonico ") & " - " & GetLocaleString(IDLingua, "str5105") & " (OFF)"
                                Case 4
                                    q("Descrizione") = Trim("Anomalie Combinatore telefonico ") & " - " & GetLocaleString(IDLingua, "str5106")
                                Case 5
                                    q("Descrizione") = Trim("Anomalie Combinatore telefonico ") & " - " & GetLocaleString(IDLingua, "str5107")
                                Case 6
                                    q("Descrizione") = Trim("Anomalie Combinatore telefonico ") & " - " & GetLocaleString(IDLingua, "str1580")
                            End Select
                        ' Family 18 gets no description.
                        Case 18
                    End Select
                    If Aggiungi Then rsEventiCanale.Rows.Add(q)

                    ' Each event row is committed as soon as it is filled.
                    rkCanaleEventi.UpdateData()
                Next indice
                rsEventiCanale = Nothing


            Case 3

        End Select

    End Sub


    ''' <summary>
    ''' Adds a child node for this record under Radice, only in the tree named trvwCentrale and only
    ''' when Radice's name starts with N. The key is IDChar, Numero in two digits, a dash and the
    ''' last character of Radice's name, and the text adds the trimmed name. Example: IDChar N,
    ''' Numero 7 and parent N2 give key N07-2 and text "N07-2: " plus the name, with image index 25.
    ''' </summary>
    Public Sub AggiungiNodo(ByRef tvwCorr As TreeView, ByRef Radice As TreeNode)
        Dim nomeNodo As String = Nothing
        Dim strchiave As String = Nothing
        Dim nodx As TreeNode = Nothing

        If tvwCorr.Name = "trvwCentrale" Then
            If Left(Radice.Name, 1) = "N" Then 'Permette inclusione di canale in..
                nomeNodo = mCanale.IDChar & VB6.Format(mCanale.Numero, "00") & "-" & VB6.Format(Right(Radice.Name, 1), "0")
            End If
            strchiave = mCanale.IDChar & VB6.Format(mCanale.Numero, "00") & "-" & VB6.Format(Right(Radice.Name, 1), "0") & ": " & Trim(mCanale.Nome)
        End If
        ' Both strings are set only in the accepted case, so any other tree or parent adds
        ' nothing.
        If (nomeNodo IsNot Nothing) And (strchiave IsNot Nothing) Then
            nodx = Radice.Nodes.Add(nomeNodo, CStr(strchiave), 25)
        End If
    End Sub

    ''' <summary>
    ''' Removes Radice from its tree, first clearing the selection when the selected node has the
    ''' same name; the comparison is by node name, not by reference.
    ''' </summary>
    Public Sub EliminaNodo(ByRef tvwCorr As TreeView, ByRef Radice As TreeNode)
        If tvwCorr.SelectedNode.Name.Equals(Radice.Name) Then
            tvwCorr.SelectedNode = Nothing
        End If
        Radice.Remove()
    End Sub

    ''' <summary>
    ''' Zeros Presente and Area directly, so unlike the property setters this raises no ToBeSend and
    ''' touches no module CRC.
    ''' </summary>
    Public Sub SganciaAreaComune()
        mCanale.Presente = 0
        mCanale.Area = 0
    End Sub

    ''' <summary>
    ''' Loads default reporting codes and event slots depending on Tipo and Protocollo. Only Tipo 0
    ''' gets non-zero event values; any other Tipo ends with all 255 slots zero. Fields are written
    ''' directly, so SetToBeSent is not called.
    ''' </summary>
    Public Sub ImpostaEventi(ByVal Protocollo As Byte)

        ' Codes 0-2 are 1, 3 and 6 for every Tipo. Codes 3-8 are non-zero only for Tipo 0, with
        ' one set for Protocollo 0 and another for any other value, under which 5-8 are 0.
        mCanale.CodiceRapporto(0) = 1
        mCanale.CodiceRapporto(1) = 3
        mCanale.CodiceRapporto(2) = 6
        mCanale.CodiceRapporto(3) = IIf(mCanale.Tipo = 0, IIf(Protocollo = 0, 4, 3), 0)
        mCanale.CodiceRapporto(4) = IIf(mCanale.Tipo = 0, IIf(Protocollo = 0, 2, 1), 0)
        mCanale.CodiceRapporto(5) = IIf(mCanale.Tipo = 0, IIf(Protocollo = 0, 5, 0), 0)
        mCanale.CodiceRapporto(6) = IIf(mCanale.Tipo = 0, IIf(Protocollo = 0, 9, 0), 0)
        mCanale.CodiceRapporto(7) = IIf(mCanale.Tipo = 0, IIf(Protocollo = 0, 8, 0), 0)
        mCanale.CodiceRapporto(8) = IIf(mCanale.Tipo = 0, IIf(Protocollo = 0, 7, 0), 0)

        ' Slot 0, the event count, falls to Case Else and becomes 0, while EvCanale is left as it
        ' was.
        For Counter As Short = 0 To 254
            Select Case Counter
                Case 1
                    ' Slots 1-20 get one value for Protocollo 0 and a three-digit value otherwise,
                    ' e.g. slot 1 is 1 or 140. Under Protocollo 0 only slots 1, 3-7 and 20 are
                    ' non-zero.
                    mCanale.EventoAssociato(Counter) = IIf(mCanale.Tipo = 0, IIf(Protocollo = 0, 1, 140), 0)
                Case 2
                    mCanale.EventoAssociato(Counter) = IIf(mCanale.Tipo = 0, IIf(Protocollo = 0, 0, 130), 0)
                Case 3
                    mCanale.EventoAssociato(Counter) = IIf(mCanale.Tipo = 0, IIf(Protocollo = 0, 4, 120), 0)
                Case 4
                    mCanale.EventoAssociato(Counter) = IIf(mCanale.Tipo = 0, IIf(Protocollo = 0, 3, 146), 0)
                Case 5
                    mCanale.EventoAssociato(Counter) = IIf(mCanale.Tipo = 0, IIf(Protocollo = 0, 2, 110), 0)
                Case 6
                    mCanale.EventoAssociato(Counter) = IIf(mCanale.Tipo = 0, IIf(Protocollo = 0, 5, 100), 0)
                Case 7
                    mCanale.EventoAssociato(Counter) = IIf(mCanale.Tipo = 0, IIf(Protocollo = 0, 6, 137), 0)
                Case 8
                    mCanale.EventoAssociato(Counter) = IIf(mCanale.Tipo = 0, IIf(Protocollo = 0, 0, 134), 0)
                Case 9
                    mCanale.EventoAssociato(Counter) = IIf(mCanale.Tipo = 0, IIf(Protocollo = 0, 0, 300), 0)
                Case 10
                    mCanale.EventoAssociato(Counter) = IIf(mCanale.Tipo = 0, IIf(Protocollo = 0, 0, 301), 0)
                Case 11
                    mCanale.EventoAssociato(Counter) = IIf(mCanale.Tipo = 0, IIf(Protocollo = 0, 0, 302), 0)
                Case 12
                    mCanale.EventoAssociato(Counter) = IIf(mCanale.Tipo = 0, IIf(Protocollo = 0, 0, 350), 0)
                Case 13
                    mCanale.EventoAssociato(Counter) = IIf(mCanale.Tipo = 0, IIf(Protocollo = 0, 0, 551), 0)
                Case 14
                    mCanale.EventoAssociato(Counter) = IIf(mCanale.Tipo = 0, IIf(Protocollo = 0, 0, 461), 0)
                Case 15
                    mCanale.EventoAssociato(Counter) = IIf(mCanale.Tipo = 0, IIf(Protocollo = 0, 0, 401), 0)
                Case 16
                    mCanale.EventoAssociato(Counter) = IIf(mCanale.Tipo = 0, IIf(Protocollo = 0, 0, 456), 0)
                Case 17
                    mCanale.EventoAssociato(Counter) = IIf(mCanale.Tipo = 0, IIf(Protocollo = 0, 0, 403), 0)
                Case 18
                    mCanale.EventoAssociato(Counter) = IIf(mCanale.Tipo = 0, IIf(Protocollo = 0, 0, 464), 0)
                Case 19
                    mCanale.EventoAssociato(Counter) = IIf(mCanale.Tipo = 0, IIf(Protocollo = 0, 0, 462), 0)
                Case 20
                    mCanale.EventoAssociato(Counter) = IIf(mCanale.Tipo = 0, IIf(Protocollo = 0, 9, 600), 0)
                Case Else
                    mCanale.EventoAssociato(Counter) = 0
            End Select
        Next

    End Sub

    ''' <summary>
    ''' Returns the event code at Index. Any exception is swallowed, so it returns Nothing when
    ''' EvCanale is unallocated or Index is outside it.
    ''' </summary>
    Public Function GetEventiCanale(ByVal Index As Short) As String
        Try
            GetEventiCanale = (EvCanale(Index))
        Catch ex As Exception
            GetEventiCanale = Nothing
        End Try
    End Function
    ''' <summary>
    ''' True when slot 5 is non-zero; LetEventiCanale writes that slot on each append.
    ''' </summary>
    Public Function MoreEvents() As Boolean
        MoreEvents = mCanale.EventoAssociato(5) <> 0
    End Function

    ''' <summary>
    ''' Places a code read by CaricaEvento at position pos, growing the count and EvCanale when pos
    ''' lies beyond the current count. Example: Carica leaves count 3 and EvCanale unallocated, so
    ''' pos 0 allocates three slots and stores at 0. A later pos 5 raises the count to 6 and grows
    ''' the array, keeping earlier codes.
    ''' </summary>
    Private Sub SetEventoCanale(ByVal Valore As String, ByVal pos As Integer)
        'Compatibilità con i file vecchi

        If mCanale.EventoAssociato(0) < pos + 1 Then        'Quando cambia l'ultimo evento associato, il precedente contatore degli eventi va aggiornato
            mCanale.EventoAssociato(0) = pos + 1
            ReDim Preserve EvCanale(0 To mCanale.EventoAssociato(0) - 1)
        Else
            ' The count already covers pos, but the array may not exist yet after Carica, so it is
            ' allocated at the counted size.
            If IsNothing(EvCanale) Then ReDim Preserve EvCanale(0 To mCanale.EventoAssociato(0) - 1)
        End If
        ' Unlike LetEventiCanale, storing here does not call SetToBeSent.
        EvCanale(pos) = Valore

    End Sub

    ''' <summary>
    ''' Appends Valore when Aggiungi is True; otherwise removes its first matching occurrence,
    ''' keeping slot 0 equal to the number of codes in EvCanale. When the list is non-empty but
    ''' lacks the code, nothing changes and no SetToBeSent follows. Every other path ends in
    ''' SetToBeSent.
    ''' </summary>
    Public Sub LetEventiCanale(ByVal Valore As String, ByVal Aggiungi As Boolean, Optional ByVal MoreEvents As Integer = 0)

        Dim indice As Short
        Dim indc1 As Short
        Dim EvNew() As String = Nothing


        If Aggiungi Then        'Aggiunta evento a canale !!!
            ' Append path: count up, grow EvCanale by one, store at the new last index, and
            ' overwrite slot 5 with MoreEvents (0 when omitted).
            mCanale.EventoAssociato(0) = mCanale.EventoAssociato(0) + 1 'ev associato (0) è il counter dei canali associati al canale
            ReDim Preserve EvCanale(0 To mCanale.EventoAssociato(0) - 1)
            EvCanale(mCanale.EventoAssociato(0) - 1) = Valore
            mCanale.EventoAssociato(5) = MoreEvents 'MoreEvents --> Indica se ci sono altri gruppi canali associati ai quali l'ev è associato
        Else
            If mCanale.EventoAssociato(0) > 0 Then
                For indice = 0 To mCanale.EventoAssociato(0) - 1        'Se ci sono eventi associati
                    ' Matched with StrComp; the loop stops at the first occurrence, so duplicates
                    ' after it remain.
                    If (StrComp(EvCanale(indice), Valore) = 0) Then 'Se l'evento passato viene trovato
                        mCanale.EventoAssociato(0) = mCanale.EventoAssociato(0) - 1
                        ' Removing the only event leaves the count at 0 and EvCanale replaced from
                        ' the still-unallocated EvNew.
                        If mCanale.EventoAssociato(0) = 0 Then  'non erano previsti eventi associati per questo canale
                            EvCanale = CType(VB6.CopyArray(EvNew), String())
                            SetToBeSent()
                            Exit Sub
                        Else
                            ' EvNew is sized to the reduced count, and the loop exits with indice
                            ' at the match position.
                            ReDim Preserve EvNew(0 To mCanale.EventoAssociato(0) - 1)
                            Exit For
                        End If
                    End If
                Next

                ' Two cases land here. With no match, the loop ran past the end and EvNew was
                ' never allocated, so the method returns. With a match in the last position, the
                ' decremented count equals indice and copying the first indice codes is the whole
                ' result. Example: removing c from a, b, c leaves a, b.
                If indice = mCanale.EventoAssociato(0) Then 'Evento non trovato --> uscita dalla procedura
                    If EvNew Is Nothing Then Exit Sub
                    For indc1 = 0 To indice - 1
                        EvNew(indc1) = EvCanale(indc1)
                    Next
                    EvCanale = CType(VB6.CopyArray(EvNew), String())
                    SetToBeSent()
                    Exit Sub
                Else    'Copia della prima parte dell'istogramma eventi
                    ' Match before the end: copy the codes before it, then shift the rest down by
                    ' one. Example: removing b from a, b, c leaves a, c.
                    If indice <> 0 Then
                        For indc1 = 0 To indice - 1
                            EvNew(indc1) = EvCanale(indc1)
                        Next
                    End If
                    For indc1 = indice To mCanale.EventoAssociato(0) - 1
                        EvNew(indc1) = EvCanale(indc1 + 1)
                    Next
                End If
            End If
            ' Also reached when the count was already 0; EvCanale is then replaced from the
            ' unallocated EvNew and the record is still marked.
            EvCanale = CType(VB6.CopyArray(EvNew), String())
        End If
        SetToBeSent()
    End Sub

    ''' <summary>
    ''' Fills mCanale from a CANALE element. It returns False if reading stopped on an exception,
    ''' keeping fields read before the failure.
    ''' </summary>
    Public Function LoadFromXml(ByVal root As XmlNode) As Boolean
        Return mCanale.LoadFromXml(root)
    End Function

    ''' <summary>
    ''' True only for elements named CANALE.
    ''' </summary>
    Public Shared Function IsValidNode(ByVal root As XmlNode) As Boolean
        Return rkCanaleVO.IsValidNode(root)
    End Function
    ''' <summary>
    ''' True while events remain for zero-based group nGruppo of maxChannelEvents each. With 130
    ''' events, groups 0, 1 and 2 return True (130, 70 and 10 remaining) and group 3 returns False.
    ''' </summary>
    Public Function IsEventGroupToBeSent(ByVal nGruppo As Integer) As Boolean
        If mCanale.EventoAssociato(0) - maxChannelEvents * nGruppo > 0 Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' File layout for FilePut and FileGet. It is byte-packed, and VBFixedArray fixes each array's
    ''' length, so the record measures 215 bytes as the constructor checks.
    ''' </summary>
    <StructLayout(LayoutKind.Sequential, Pack:=1)>
    Private Structure rkCanale
        ''' <summary>
        ''' Single-byte text fields declared as arrays so they have a fixed size in the file; text
        ''' travels through StringToBytesArray and BytesArrayToString.
        ''' </summary>
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=1)> <VBFixedArray(0)> Public IDChar() As Byte
        Public Numero As Byte
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=16)> <VBFixedArray(15)> Public Nome() As Byte
        Public Area As Byte
        Public Tipo As Byte

        Public Presente As Byte
        Public RitardoAttivazione As Byte
        Public Opzioni As Byte
        Public OptCombExt As Byte
        Public VoiceMSG As Byte
        ''' <summary>
        ''' 84 Shorts (indices 0-83), fewer than the 255 slots in rkCanaleVO; only slots 0-83
        ''' survive a save to file.
        ''' </summary>
        <VBFixedArray(83)> Public EventoAssociato() As Short
        Public IntervalloTest As Byte
        Public Oratest As Byte
        Public MinutiTest As Byte
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=4)> <VBFixedArray(3)> Public CodiceImpianto() As Byte
        <VBFixedArray(8)> Public CodiceRapporto() As Byte
        ''' <summary>
        ''' Boolean kept as a Short, converted by BooleanToUInt16 and UInt16ToBoolean.
        ''' </summary>
        Public ToBeSend As Short
        Public ModuloAssociato As Byte
        'NUOVI Parametri accorpati
        Public UMT_Attivazione As Byte
        Public NumeroUscita As Byte
        ''' <summary>
        ''' Final byte of the 215.
        ''' </summary>
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=1)> <VBFixedArray(0)> Public Void() As Byte
        ''' <summary>
        ''' Builds the file record from the value structure. EventoAssociato is resized to 84 and
        ''' the first 84 slots copied. CodiceRapporto is assigned as the same array object, so the
        ''' record and the value structure share it.
        ''' </summary>
        Public Sub init(ByVal valueObject As rkCanaleVO)
            IDChar = StringToBytesArray(valueObject.IDChar)
            Nome = StringToBytesArray(valueObject.Nome)
            CodiceImpianto = StringToBytesArray(valueObject.CodiceImpianto)
            Numero = valueObject.Numero
            Area = valueObject.Area
            Tipo = valueObject.Tipo
            Presente = valueObject.Presente
            RitardoAttivazione = valueObject.RitardoAttivazione
            Opzioni = valueObject.Opzioni
            OptCombExt = valueObject.OptCombExt
            VoiceMSG = valueObject.VoiceMSG
            IntervalloTest = valueObject.IntervalloTest
            Oratest = valueObject.Oratest
            MinutiTest = valueObject.MinutiTest
            ModuloAssociato = valueObject.ModuloAssociato
            UMT_Attivazione = valueObject.UMT_Attivazione
            NumeroUscita = valueObject.NumeroUscita
            Array.Resize(EventoAssociato, 84)
            For i As Integer = 0 To 83
                EventoAssociato(i) = valueObject.EventoAssociato(i)
            Next i
            CodiceRapporto = valueObject.CodiceRapporto
            ToBeSend = BooleanToUInt16(valueObject.ToBeSend)
        End Sub

    End Structure
    ''' <summary>
    ''' In-memory form of the record, with 255 event slots, a 160-character SMS buffer and strings
    ''' in place of byte arrays. Initialize must run before its arrays or SMS are used.
    ''' </summary>
    Private Structure rkCanaleVO
        Public IDChar As String
        Public Numero As Byte
        Public Nome As String
        Public Area As Byte
        Public Tipo As Byte
        Public Presente As Byte
        Public RitardoAttivazione As Byte
        Public Opzioni As Byte
        Public OptCombExt As Byte
        Public VoiceMSG As Byte
        Public EventoAssociato() As Short
        Public IntervalloTest As Byte
        Public Oratest As Byte
        Public MinutiTest As Byte
        Public CodiceImpianto As String
        Public CodiceRapporto() As Byte
        Public ToBeSend As Boolean
        Public ModuloAssociato As Byte
        Public UMT_Attivazione As Byte
        Public NumeroUscita As Byte
        Public SMS As VB6.FixedLengthString
        Public Sub Initialize()
            SMS = New VB6.FixedLengthString(160)
            ReDim EventoAssociato(0 To 254)
            ReDim CodiceRapporto(0 To 8)


        End Sub

        ''' <summary>
        ''' Copies a file record in. EventoAssociato must already hold at least 84 slots, since only
        ''' the first 84 are overwritten. CodiceRapporto takes the record's array object, and SMS
        ''' receives smstxt, which Carica passes as empty.
        ''' </summary>
        Public Sub init(ByVal record As rkCanale, ByVal smstxt As String)
            IDChar = BytesArrayToString(record.IDChar)
            Nome = BytesArrayToString(record.Nome)
            CodiceImpianto = BytesArrayToString(record.CodiceImpianto)
            Numero = record.Numero
            Area = record.Area
            Tipo = record.Tipo
            Presente = record.Presente
            RitardoAttivazione = record.RitardoAttivazione
            Opzioni = record.Opzioni
            OptCombExt = record.OptCombExt
            VoiceMSG = record.VoiceMSG
            IntervalloTest = record.IntervalloTest
            Oratest = record.Oratest
            MinutiTest = record.MinutiTest
            ModuloAssociato = record.ModuloAssociato
            UMT_Attivazione = record.UMT_Attivazione
            NumeroUscita = record.NumeroUscita
            Array.Copy(record.EventoAssociato, 0, EventoAssociato, 0, 84)
            CodiceRapporto = record.CodiceRapporto
            SMS.Value = smstxt
            ToBeSend = UInt16ToBoolean(record.ToBeSend)
        End Sub

        ''' <summary>
        ''' Appends a CANALE element with one child per scalar field, then EventoAssociato and
        ''' CodiceRapporto containers whose children are numbered from 0 (EventoAssociato0 to
        ''' EventoAssociato254, CodiceRapporto0 to CodiceRapporto8). Returns without writing when
        ''' xarea is Nothing.
        ''' </summary>
        Public Sub SaveXml(ByVal xarea As XmlNode)
            If xarea Is Nothing Then Return

            Dim subnode As XmlNode, subsubnode As XmlNode
            subnode = xarea.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "CANALE", "")
            xarea.AppendChild(subnode)

            subsubnode = subnode.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "IDChar", "")
            subsubnode.InnerText = IDChar.ToString
            subnode.AppendChild(subsubnode)

            subsubnode = subnode.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "Nome", "")
            subsubnode.InnerText = Nome.ToString
            subnode.AppendChild(subsubnode)

            subsubnode = subnode.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "CodiceImpianto", "")
            subsubnode.InnerText = CodiceImpianto
            subnode.AppendChild(subsubnode)

            subsubnode = subnode.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "Numero", "")
            subsubnode.InnerText = Numero.ToString
            subnode.AppendChild(subsubnode)

            subsubnode = subnode.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "Area", "")
            subsubnode.InnerText = Area.ToString
            subnode.AppendChild(subsubnode)

            subsubnode = subnode.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "Tipo", "")
            subsubnode.InnerText = Tipo.ToString
            subnode.AppendChild(subsubnode)

            subsubnode = subnode.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "Presente", "")
            subsubnode.InnerText = Presente.ToString
            subnode.AppendChild(subsubnode)

            subsubnode = subnode.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "RitardoAttivazione", "")
            subsubnode.InnerText = RitardoAttivazione.ToString
            subnode.AppendChild(subsubnode)

            subsubnode = subnode.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "Opzioni", "")
            subsubnode.InnerText = Opzioni.ToString
            subnode.AppendChild(subsubnode)

            subsubnode = subnode.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "OptCombExt", "")
            subsubnode.InnerText = OptCombExt.ToString
            subnode.AppendChild(subsubnode)

            subsubnode = subnode.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "VoiceMSG", "")
            subsubnode.InnerText = VoiceMSG.ToString
            subnode.AppendChild(subsubnode)

            subsubnode = subnode.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "IntervalloTest", "")
            subsubnode.InnerText = IntervalloTest.ToString
            subnode.AppendChild(subsubnode)

            subsubnode = subnode.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "Oratest", "")
            subsubnode.InnerText = Oratest.ToString
            subnode.AppendChild(subsubnode)

            subsubnode = subnode.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "MinutiTest", "")
            subsubnode.InnerText = MinutiTest.ToString
            subnode.AppendChild(subsubnode)

            subsubnode = subnode.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "ModuloAssociato", "")
            subsubnode.InnerText = ModuloAssociato.ToString
            subnode.AppendChild(subsubnode)

            subsubnode = subnode.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "UMT_Attivazione", "")
            subsubnode.InnerText = UMT_Attivazione.ToString
            subnode.AppendChild(subsubnode)

            subsubnode = subnode.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "NumeroUscita", "")
            subsubnode.InnerText = NumeroUscita.ToString
            subnode.AppendChild(subsubnode)

            If EventoAssociato IsNot Nothing And EventoAssociato.Length > 0 Then
                subsubnode = subnode.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "EventoAssociato", "")
                subnode.AppendChild(subsubnode)

                'eventi
                For i As Integer = 0 To EventoAssociato.Length - 1
                    Dim subsubsubnode As XmlNode
                    ' Children are written in index order; LoadFromXml reads them back by
                    ' position, not by the numbered name.
                    subsubsubnode = subnode.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "EventoAssociato" & i.ToString, "")
                    subsubsubnode.InnerText = EventoAssociato(i).ToString
                    subsubnode.AppendChild(subsubsubnode)
                Next
            End If

            If Not CodiceRapporto Is Nothing And CodiceRapporto.Length > 0 Then
                subsubnode = subnode.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "CodiceRapporto", "")
                subnode.AppendChild(subsubnode)

                For i As Integer = 0 To CodiceRapporto.Length - 1
                    Dim subsubsubnode As XmlNode
                    subsubsubnode = subnode.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "CodiceRapporto" & i.ToString, "")
                    subsubsubnode.InnerText = CodiceRapporto(i).ToString
                    subsubnode.AppendChild(subsubsubnode)
                Next
            End If

        End Sub

        Public Shared Function IsValidNode(ByVal node As XmlNode) As Boolean
            If node.Name = "CANALE" Then
                Return True
            Else
                Return False
            End If
        End Function

        ''' <summary>
        ''' Walks the children of root and assigns each recognized element by name. Unknown names
        ''' are ignored, and any conversion error ends the walk with False while keeping fields
        ''' already set.
        ''' </summary>
        Public Function LoadFromXml(ByVal root As XmlNode) As Boolean
            Dim errMsg As String = String.Empty

            Dim success As Boolean = False

            Try
                For Each childItem As XmlNode In root.ChildNodes
                    errMsg = childItem.Name
                    Select Case childItem.Name
                        Case "IDChar"
                            IDChar = childItem.InnerText
                        Case "Nome"
                            Nome = childItem.InnerText

                        Case "CodiceImpianto"
                            CodiceImpianto = childItem.InnerText

                        Case "Numero"
                            ' Numeric text is converted and stored in Byte fields, so text that is
                            ' not a number or a value above 255 raises an exception and ends the
                            ' load.
                            Numero = Convert.ToInt32(childItem.InnerText)
                        Case "Area"
                            Area = Convert.ToInt16(childItem.InnerText)
                        Case "Tipo"
                            Tipo = Convert.ToByte(childItem.InnerText)
                        Case "Presente"
                            Presente = Convert.ToByte(childItem.InnerText)
                        Case "RitardoAttivazione"
                            RitardoAttivazione = Convert.ToByte(childItem.InnerText)
                        Case "Opzioni"
                            Opzioni = Convert.ToByte(childItem.InnerText)
                        Case "OptCombExt"
                            OptCombExt = Convert.ToByte(childItem.InnerText)
                        Case "VoiceMSG"
                            VoiceMSG = Convert.ToByte(childItem.InnerText)
                        Case "IntervalloTest"
                            IntervalloTest = Convert.ToByte(childItem.InnerText)
                        Case "Oratest"
                            Oratest = Convert.ToByte(childItem.InnerText)
                        Case "MinutiTest"
                            MinutiTest = Convert.ToByte(childItem.InnerText)
                        Case "ModuloAssociato"
                            ModuloAssociato = Convert.ToByte(childItem.InnerText)
                        Case "UMT_Attivazione"
                            UMT_Attivazione = Convert.ToByte(childItem.InnerText)
                        Case "NumeroUscita"
                            NumeroUscita = Convert.ToByte(childItem.InnerText)
                        Case "EventoAssociato"
                            ' Children are taken by position; the loop stops once the array is
                            ' full, so extra children are ignored.
                            For i As Integer = 0 To childItem.ChildNodes.Count
                                If i > EventoAssociato.Length - 1 Then Exit For
                                EventoAssociato(i) = Convert.ToInt16(childItem.ChildNodes(i).InnerText)
                            Next
                        Case "CodiceRapporto"
                            For i As Integer = 0 To childItem.ChildNodes.Count
                                If i > CodiceRapporto.Length - 1 Then Exit For
                                CodiceRapporto(i) = Convert.ToByte(childItem.ChildNodes(i).InnerText)
                            Next
                        Case "SMS"
                            ' Text is fitted to the 160-character buffer: longer text is cut at
                            ' 160 characters and shorter text ends up padded to the full length.
                            If childItem.InnerText.Length < SMS.Value.Length Then
                                SMS.Value = childItem.InnerText.PadRight(SMS.Value.Length - childItem.InnerText.Length, " "c)
                            Else
                                SMS.Value = childItem.InnerText.Substring(0, SMS.Value.Length)
                            End If
                    End Select
                Next
                ' Reached only when every child was processed without an exception.
                success = True
            Catch ex As Exception
                errMsg = ex.Message
            End Try
            Return success
        End Function

    End Structure

End Class
