Imports System.Windows.Forms
Imports System.Runtime.InteropServices
Imports System.Xml
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6

''' <summary>
''' One user code of the panel: ordinary users "XU01".., the master "XM1" and the installer "XTI".
''' Settings are kept in mUtente and copied through the fixed 215-byte rkUtente record.
''' The partition and output lists are 1-based and end at the first 255 entry.
''' </summary>
Friend Class CUtente

    ''' <summary>
    ''' Binary record for one user, laid out with Pack 1 so no padding is added between fields. The
    ''' sizes add up to 215 bytes: 1+2+25+50+8, then 4 single bytes, 2 for Attivo, 9 single bytes, 3
    ''' Shorts (6), 8 time and date bytes, 2 Shorts for the years (4), 2 for ToBeSend, 3 lists of
    ''' 14, 34 and 18. The constructor checks that total through Len.
    ''' </summary>
    <StructLayout(LayoutKind.Sequential, Pack:=1)>
    Private Structure rkUtente
        ''' <summary>
        ''' VBFixedArray(n) gives bounds 0..n, so this is one byte, Nome 25, Descrizione 50 and
        ''' Codice 8 bytes in the file.
        ''' </summary>
        <VBFixedArray(0), MarshalAs(UnmanagedType.ByValArray, SizeConst:=1)> Public IDChar() As Byte
        Public Numero As Short
        <VBFixedArray(24), MarshalAs(UnmanagedType.ByValArray, SizeConst:=25)> Public Nome() As Byte
        <VBFixedArray(49), MarshalAs(UnmanagedType.ByValArray, SizeConst:=50)> Public Descrizione() As Byte
        <VBFixedArray(7), MarshalAs(UnmanagedType.ByValArray, SizeConst:=8)> Public Codice() As Byte
        Public Tipo As Byte
        Public Area As Byte
        Public Abilitato As Byte
        Public AbiSet As Byte
        ''' <summary>
        ''' Booleans are stored in the record as 2-byte Shorts, through BooleanToUInt16 and
        ''' UInt16ToBoolean in the two init methods.
        ''' </summary>
        Public Attivo As Short
        Public NUsciteRem As Byte
        Public MaskAttivazioni As Byte
        Public MaskDisattivazioni As Byte
        Public NAttParziali As Byte
        Public NAttParzialiDTMF As Byte
        Public ResettaEventi As Byte
        Public Festivi As Byte
        Public Scadenza As Byte
        Public Validità As Byte
        Public AscoltoRemoto As Short
        Public Ritardare As Short
        Public UsciteManuali As Short
        Public OraInizio As Byte
        Public MinutiInizio As Byte
        Public OraFine As Byte
        Public MinutiFine As Byte
        Public GiornoScadenza As Byte
        Public MeseScadenza As Byte
        Public GiornoScadenzaInizio As Byte
        Public MeseScadenzaInizio As Byte
        Public AnnoScadenza As Short
        Public AnnoScadenzaInizio As Short
        Public ToBeSend As Short
        ''' <summary>
        ''' VBFixedArray(13) means 14 slots (0..13). UsciteControllabili below has 34 slots. These
        ''' sizes must match the arrays built by rkUtenteVO.Initialize.
        ''' </summary>
        <VBFixedArray(13)> Public Partizioni() As Byte
        <VBFixedArray(13)> Public OrdinePartizioni() As Byte
        <VBFixedArray(13)> Public PartizioniDisinseribili() As Byte
        <VBFixedArray(33)> Public UsciteControllabili() As Byte
        ''' <summary>
        ''' Eighteen trailing bytes that bring the record to 215. Neither init method assigns them.
        ''' </summary>
        <VBFixedArray(17), MarshalAs(UnmanagedType.ByValArray, SizeConst:=18)> Public [Void]() As Byte

        ''' <summary>
        ''' Builds the record from the in-memory form just before FilePut. The lists are cloned, so
        ''' the record does not share arrays with mUtente. Codice is assigned as the same array
        ''' reference.
        ''' </summary>
        Public Sub init(ByVal v As rkUtenteVO)
            IDChar = StringToBytesArray(v.IDChar)
            Numero = v.Numero
            Nome = StringToBytesArray(v.Nome)
            Descrizione = StringToBytesArray(v.Descrizione)
            Codice = v.Codice
            Tipo = v.Tipo : Area = v.Area : Abilitato = v.Abilitato : AbiSet = v.AbiSet
            Attivo = BooleanToUInt16(v.Attivo)
            NUsciteRem = v.NUsciteRem : MaskAttivazioni = v.MaskAttivazioni : MaskDisattivazioni = v.MaskDisattivazioni
            NAttParziali = v.NAttParziali : NAttParzialiDTMF = v.NAttParzialiDTMF : ResettaEventi = v.ResettaEventi
            Festivi = v.Festivi : Scadenza = v.Scadenza : Validità = v.Validità
            AscoltoRemoto = BooleanToUInt16(v.AscoltoRemoto)
            Ritardare = BooleanToUInt16(v.Ritardare)
            UsciteManuali = BooleanToUInt16(v.UsciteManuali)
            OraInizio = v.OraInizio : MinutiInizio = v.MinutiInizio : OraFine = v.OraFine : MinutiFine = v.MinutiFine
            GiornoScadenza = v.GiornoScadenza : MeseScadenza = v.MeseScadenza
            GiornoScadenzaInizio = v.GiornoScadenzaInizio : MeseScadenzaInizio = v.MeseScadenzaInizio
            AnnoScadenza = v.AnnoScadenza : AnnoScadenzaInizio = v.AnnoScadenzaInizio
            ToBeSend = BooleanToUInt16(v.ToBeSend)
            Partizioni = v.Partizioni.Clone
            OrdinePartizioni = v.OrdinePartizioni.Clone
            PartizioniDisinseribili = v.PartizioniDisinseribili.Clone
            UsciteControllabili = v.UsciteControllabili.Clone
        End Sub
    End Structure

    ''' <summary>
    ''' In-memory, editable form of a user that the CUtente properties read and write: strings
    ''' instead of byte buffers and Booleans instead of Shorts. It converts to and from rkUtente,
    ''' XML and profile text.
    ''' </summary>
    Private Structure rkUtenteVO
        Public IDChar As String
        Public Numero As Short
        Public Nome As String
        Public Descrizione As String
        Public Codice() As Byte
        Public Tipo As Byte
        Public Area As Byte
        Public Abilitato As Byte
        Public AbiSet As Byte
        Public Attivo As Boolean
        Public NUsciteRem As Byte
        Public MaskAttivazioni As Byte
        Public MaskDisattivazioni As Byte
        Public NAttParziali As Byte
        Public NAttParzialiDTMF As Byte
        Public ResettaEventi As Byte
        Public Festivi As Byte
        Public Scadenza As Byte
        Public Validità As Byte
        Public AscoltoRemoto As Boolean
        Public Ritardare As Boolean
        Public UsciteManuali As Boolean
        Public OraInizio As Byte
        Public MinutiInizio As Byte
        Public OraFine As Byte
        Public MinutiFine As Byte
        Public GiornoScadenza As Byte
        Public MeseScadenza As Byte
        Public GiornoScadenzaInizio As Byte
        Public MeseScadenzaInizio As Byte
        Public AnnoScadenza As Short
        Public AnnoScadenzaInizio As Short
        Public ToBeSend As Boolean
        Public Partizioni() As Byte
        Public OrdinePartizioni() As Byte
        Public PartizioniDisinseribili() As Byte
        Public UsciteControllabili() As Byte

        ''' <summary>
        ''' Every list starts empty (all 255). Index 0 is not used by the callers.
        ''' </summary>
        Public Sub Initialize()
            ' The lengths 14 and 34 match the fixed arrays of rkUtente, so init(v) clones arrays
            ' of the size the record expects.
            Partizioni = Enumerable.Repeat(CByte(255), 14).ToArray
            OrdinePartizioni = Enumerable.Repeat(CByte(255), 14).ToArray
            PartizioniDisinseribili = Enumerable.Repeat(CByte(255), 14).ToArray
            UsciteControllabili = Enumerable.Repeat(CByte(255), 34).ToArray
            ' Seven filler characters for the code, while the record field holds 8 bytes.
            Codice = StringToBytesArray(New String(Chr(255), 7))
        End Sub

        ''' <summary>
        ''' Fills every field from a record read by FileGet, including ToBeSend. Loading a file
        ''' therefore restores the stored flag instead of marking the user. The list arrays are
        ''' taken by reference from the record, which Carica creates locally.
        ''' </summary>
        Public Sub init(ByVal r As rkUtente)
            IDChar = BytesArrayToString(r.IDChar)
            Numero = r.Numero
            Nome = BytesArrayToString(r.Nome)
            Descrizione = BytesArrayToString(r.Descrizione)
            ' Unused code bytes are zero in the record and are dropped here.
            Codice = StringToBytesArray(BytesArrayToString(r.Codice))
            Tipo = r.Tipo : Area = r.Area : Abilitato = r.Abilitato : AbiSet = r.AbiSet
            Attivo = UInt16ToBoolean(r.Attivo)
            NUsciteRem = r.NUsciteRem : MaskAttivazioni = r.MaskAttivazioni : MaskDisattivazioni = r.MaskDisattivazioni
            NAttParziali = r.NAttParziali : NAttParzialiDTMF = r.NAttParzialiDTMF : ResettaEventi = r.ResettaEventi
            Festivi = r.Festivi : Scadenza = r.Scadenza : Validità = r.Validità
            AscoltoRemoto = UInt16ToBoolean(r.AscoltoRemoto)
            Ritardare = UInt16ToBoolean(r.Ritardare)
            UsciteManuali = UInt16ToBoolean(r.UsciteManuali)
            OraInizio = r.OraInizio : MinutiInizio = r.MinutiInizio : OraFine = r.OraFine : MinutiFine = r.MinutiFine
            GiornoScadenza = r.GiornoScadenza : MeseScadenza = r.MeseScadenza
            GiornoScadenzaInizio = r.GiornoScadenzaInizio : MeseScadenzaInizio = r.MeseScadenzaInizio
            AnnoScadenza = r.AnnoScadenza : AnnoScadenzaInizio = r.AnnoScadenzaInizio
            ToBeSend = UInt16ToBoolean(r.ToBeSend)
            Partizioni = r.Partizioni
            OrdinePartizioni = r.OrdinePartizioni
            PartizioniDisinseribili = r.PartizioniDisinseribili
            UsciteControllabili = r.UsciteControllabili
        End Sub

        ''' <summary>
        ''' The values must stay in the same positions as NomiCampi, because Testi, SaveXml and
        ''' Esporta pair them by index. A new field needs an entry here, in NomiCampi and in
        ''' Imposta. ToBeSend is in none of them, so it never reaches XML or profile files.
        ''' </summary>
        Private Function Campi() As Object()
            Return New Object() {IDChar, Numero, Nome, Descrizione, Convert.ToBase64String(Codice), Tipo, Area, Abilitato, AbiSet, Attivo,
                NUsciteRem, MaskAttivazioni, MaskDisattivazioni, NAttParziali, NAttParzialiDTMF, ResettaEventi, Festivi, Scadenza, Validità,
                AscoltoRemoto, Ritardare, UsciteManuali, OraInizio, MinutiInizio, OraFine, MinutiFine, GiornoScadenza, MeseScadenza,
                GiornoScadenzaInizio, MeseScadenzaInizio, AnnoScadenza, AnnoScadenzaInizio,
                String.Join(",", Partizioni), String.Join(",", OrdinePartizioni), String.Join(",", PartizioniDisinseribili), String.Join(",", UsciteControllabili)}
        End Function
        ''' <summary>
        ''' Thirty-six names, used both as XML element names and as profile keys. Esporta and
        ''' Importa start at index 1, so IDChar is never written to or read from a profile.
        ''' </summary>
        Public Shared ReadOnly NomiCampi() As String = {"IDChar", "Numero", "Nome", "Descrizione", "Codice", "Tipo", "Area", "Abilitato", "AbiSet", "Attivo",
                "NUsciteRem", "MaskAttivazioni", "MaskDisattivazioni", "NAttParziali", "NAttParzialiDTMF", "ResettaEventi", "Festivi", "Scadenza", "Validità",
                "AscoltoRemoto", "Ritardare", "UsciteManuali", "OraInizio", "MinutiInizio", "OraFine", "MinutiFine", "GiornoScadenza", "MeseScadenza",
                "GiornoScadenzaInizio", "MeseScadenzaInizio", "AnnoScadenza", "AnnoScadenzaInizio",
                "Partizioni", "OrdinePartizioni", "PartizioniDisinseribili", "UsciteControllabili"}

        ''' <summary>
        ''' Field values as text, in NomiCampi order; the code is Base64, the lists comma separated.
        ''' </summary>
        Public Function Testi() As String()
            ' Booleans become "True" or "False" and numbers become decimal digits. For example,
            ' Partizioni holding 0 and 2 followed by twelve 255 entries gives "0,2,255,...,255"
            ' with 14 values.
            Return Array.ConvertAll(Campi(), Function(o) o.ToString)
        End Function

        ''' <summary>
        ''' Sets one field from its text form; unknown names are ignored. Throws on a bad value.
        ''' </summary>
        Public Sub Imposta(ByVal nome As String, ByVal testo As String)
            ' The name must match an entry of NomiCampi. Fields set before a throwing case keep
            ' their new values, because nothing is rolled back.
            Select Case nome
                Case "IDChar" : IDChar = testo
                Case "Numero" : Numero = Convert.ToInt16(testo)
                Case "Nome" : Nome = testo
                Case "Descrizione" : Descrizione = testo
                ' The code takes whatever length the Base64 text decodes to. Seven encoded bytes
                ' come back as a 7-byte array that replaces the current one.
                Case "Codice" : Codice = Convert.FromBase64String(testo)
                Case "Tipo" : Tipo = Convert.ToByte(testo)
                Case "Area" : Area = Convert.ToByte(testo)
                Case "Abilitato" : Abilitato = Convert.ToByte(testo)
                Case "AbiSet" : AbiSet = Convert.ToByte(testo)
                ' Convert.ToBoolean accepts only "True" or "False" (case-insensitive). Text such
                ' as "1" throws a FormatException.
                Case "Attivo" : Attivo = Convert.ToBoolean(testo)
                Case "NUsciteRem" : NUsciteRem = Convert.ToByte(testo)
                Case "MaskAttivazioni" : MaskAttivazioni = Convert.ToByte(testo)
                Case "MaskDisattivazioni" : MaskDisattivazioni = Convert.ToByte(testo)
                Case "NAttParziali" : NAttParziali = Convert.ToByte(testo)
                Case "NAttParzialiDTMF" : NAttParzialiDTMF = Convert.ToByte(testo)
                Case "ResettaEventi" : ResettaEventi = Convert.ToByte(testo)
                Case "Festivi" : Festivi = Convert.ToByte(testo)
                Case "Scadenza" : Scadenza = Convert.ToByte(testo)
                Case "Validità" : Validità = Convert.ToByte(testo)
                Case "AscoltoRemoto" : AscoltoRemoto = Convert.ToBoolean(testo)
                Case "Ritardare" : Ritardare = Convert.ToBoolean(testo)
                Case "UsciteManuali" : UsciteManuali = Convert.ToBoolean(testo)
                Case "OraInizio" : OraInizio = Convert.ToByte(testo)
                Case "MinutiInizio" : MinutiInizio = Convert.ToByte(testo)
                Case "OraFine" : OraFine = Convert.ToByte(testo)
                Case "MinutiFine" : MinutiFine = Convert.ToByte(testo)
                Case "GiornoScadenza" : GiornoScadenza = Convert.ToByte(testo)
                Case "MeseScadenza" : MeseScadenza = Convert.ToByte(testo)
                Case "GiornoScadenzaInizio" : GiornoScadenzaInizio = Convert.ToByte(testo)
                Case "MeseScadenzaInizio" : MeseScadenzaInizio = Convert.ToByte(testo)
                Case "AnnoScadenza" : AnnoScadenza = Convert.ToInt16(testo)
                Case "AnnoScadenzaInizio" : AnnoScadenzaInizio = Convert.ToInt16(testo)
                ' The lists are filled in place by LeggiLista, so their length stays the one set
                ' by Initialize or by the file record.
                Case "Partizioni" : LeggiLista(Partizioni, testo)
                Case "OrdinePartizioni" : LeggiLista(OrdinePartizioni, testo)
                Case "PartizioniDisinseribili" : LeggiLista(PartizioniDisinseribili, testo)
                Case "UsciteControllabili" : LeggiLista(UsciteControllabili, testo)
            End Select
        End Sub
        ''' <summary>
        ''' The array is a reference, so the writes land in the structure's own list even though it
        ''' is passed ByVal. Math.Min guards both directions. "3,7" into 14 slots sets slots 0 and 1
        ''' and leaves the rest unchanged. Twenty values into 14 slots drop the last six. Empty text
        ''' gives one empty item, and Convert.ToByte throws on it, as it does on values above 255.
        ''' </summary>
        Private Shared Sub LeggiLista(ByVal lista() As Byte, ByVal testo As String)
            Dim v() As String = testo.Split(","c)
            For i As Integer = 0 To Math.Min(v.Length, lista.Length) - 1
                lista(i) = Convert.ToByte(v(i))
            Next
        End Sub

        ''' <summary>
        ''' Appends one UTENTE element with one child per field.
        ''' </summary>
        Public Sub SaveXml(ByVal xparent As XmlNode)
            ' With no parent node, nothing is written and no error is raised.
            If xparent Is Nothing Then Exit Sub
            Dim xUtente As XmlNode = xparent.OwnerDocument.CreateNode(XmlNodeType.Element, "UTENTE", "")
            xparent.AppendChild(xUtente)
            Dim valori() As String = Testi()
            ' Child elements follow NomiCampi order. LoadFromXml, however, matches by element
            ' name, so order does not matter when reading.
            For i As Integer = 0 To NomiCampi.Length - 1
                Dim xTemp As XmlNode = xUtente.OwnerDocument.CreateNode(XmlNodeType.Element, NomiCampi(i), "")
                xTemp.InnerText = valori(i)
                xUtente.AppendChild(xTemp)
            Next
        End Sub

        ''' <summary>
        ''' Checks only the element name. The node must not be Nothing, since its Name is read
        ''' directly.
        ''' </summary>
        Public Shared Function IsValidNode(ByVal node As XmlNode) As Boolean
            If node.Name = "UTENTE" Then Return True
            Return False
        End Function

        ''' <summary>
        ''' Each child element goes through Imposta. Unknown names are skipped, and missing children
        ''' leave the current values in place. On the first bad value it returns False, but children
        ''' already applied stay applied.
        ''' </summary>
        Public Function LoadFromXml(ByVal root As XmlNode) As Boolean
            Try
                For Each inode As XmlNode In root.ChildNodes
                    Imposta(inode.Name, inode.InnerText)
                Next
                Return True
            Catch ex As Exception
                Return False
            End Try
        End Function
    End Structure

    ''' <summary>
    ''' Stored and returned by XNode only. Salva writes XML under its own parameter of the same
    ''' name, which hides this field inside that method.
    ''' </summary>
    Private xmlParentNode As XmlNode
    ''' <summary>
    ''' Nothing when the parameterless constructor is used, so every use checks it first.
    ''' </summary>
    Private mParent As CCentrale
    ''' <summary>
    ''' Profile section name for Esporta and Importa. It is set only as a side effect of reading or
    ''' writing Numero.
    ''' </summary>
    Private strSezione As String
    ''' <summary>
    ''' A structure held in a field, so calls such as mUtente.Imposta or mUtente.LoadFromXml change
    ''' this user's data in place rather than a copy.
    ''' </summary>
    Private mUtente As rkUtenteVO

    ''' <summary>
    ''' A wrong record size is reported but construction continues. The user starts with Numero 0,
    ''' all lists empty (255), a filler code, blank texts and ToBeSend False.
    ''' </summary>
    Private Sub Class_Initialize_Renamed(ByVal parent As CCentrale)
        Dim l_rec As New rkUtente
        If Len(l_rec) <> 215 Then MessageBox.Show(Me.ToString & " record size invalid " & Len(l_rec))
        mParent = parent
        mUtente.Initialize()
        mUtente.IDChar = "X"
        mUtente.Nome = ""
        mUtente.Descrizione = ""
        mUtente.ToBeSend = False
    End Sub
    ''' <summary>
    ''' With a parent, setters can reset CRCs and name flags on it while editing is enabled.
    ''' </summary>
    Public Sub New(ByVal parent As CCentrale)
        Class_Initialize_Renamed(parent)
    End Sub
    ''' <summary>
    ''' Without a parent, changes only set ToBeSend and never notify anything else.
    ''' </summary>
    Public Sub New()
        Class_Initialize_Renamed(Nothing)
    End Sub

    ''' <summary>
    ''' Marks the user and, while editing is enabled, resets the users CRC of the parent.
    ''' </summary>
    Private Sub SetToBeSent()
        ' The flag is set even when there is no parent, so stand-alone users still record that
        ' they changed.
        mUtente.ToBeSend = True
        If mParent Is Nothing Then Exit Sub
        ' The CRC reset happens only while the parent is in edit mode. The number 45 is passed as
        ' is.
        If mParent.EditEnabled Then mParent.AzzeraCRC(45)
    End Sub

    ''' <summary>
    ''' Collection key of this user: "XU" and two digits, "XM1" for the master, "XTI" for the
    ''' installer, as the file loader builds it.
    ''' </summary>
    Private Function Chiave() As String
        ' Example with NMAX_UTENTI_PROTOCOLLO as N: Numero N+1 gives "XM1", because N+1−N formats
        ' as "1". Numero N+2 gives "XTI". Any other number gives "XU" with at least two digits, so
        ' 5 becomes "XU05".
        Select Case mUtente.Numero
            Case Costanti.NMAX_UTENTI_PROTOCOLLO + 1
                Return "XM" & VB6.Format(mUtente.Numero - Costanti.NMAX_UTENTI_PROTOCOLLO, "0")
            Case Costanti.NMAX_UTENTI_PROTOCOLLO + 2
                Return "XTI"
        End Select
        Return "XU" & VB6.Format(mUtente.Numero, "00")
    End Function

    ''' <summary>
    ''' Only stores the node. Salva and LoadFromXml take their node as a parameter instead of
    ''' reading this one.
    ''' </summary>
    Public Property XNode() As XmlNode
        Get
            Return xmlParentNode
        End Get
        Set(ByVal value As XmlNode)
            xmlParentNode = value
        End Set
    End Property
    ''' <summary>
    ''' Read-only here. It is "X" after construction and changes only through Carica, LoadFromXml or
    ''' Importa.
    ''' </summary>
    Public ReadOnly Property IDChar() As String
        Get
            Return mUtente.IDChar
        End Get
    End Property
    ''' <summary>
    ''' Writes the flag directly without calling SetToBeSent, so setting or clearing it never
    ''' touches the parent's CRC.
    ''' </summary>
    Public Property ToBeSend() As Boolean
        Get
            Return mUtente.ToBeSend
        End Get
        Set(ByVal Value As Boolean)
            mUtente.ToBeSend = Value
        End Set
    End Property
    Public Property Numero() As Short
        Get
            ' Reading the number also rebuilds strSezione from the localized text "str1289" plus
            ' the number, for example that text followed by " 5". Esporta and Importa depend on
            ' this.
            Numero = mUtente.Numero
            strSezione = GetLocaleString(IDLingua, "str1289") & " " & mUtente.Numero
        End Get
        Set(ByVal Value As Short)
            ' The comparison runs before the assignment, so SetToBeSent fires only on a real
            ' change.
            If mUtente.Numero <> Value Then SetToBeSent()
            mUtente.Numero = Value
            strSezione = GetLocaleString(IDLingua, "str1289") & " " & mUtente.Numero
        End Set
    End Property
    Public Property Nome() As String
        Get
            ' The stored name may keep trailing or leading spaces. Only the returned value is
            ' trimmed.
            Return Trim(mUtente.Nome)
        End Get
        Set(ByVal Value As String)
            ' A name change flags the user names (group 16) and the names CRC, not ToBeSend.
            If StrComp(Trim(mUtente.Nome), Trim(Value)) <> 0 Then
                If Not mParent Is Nothing Then
                    If mParent.EditEnabled Then
                        mParent.ToBeSent_Nomi(16) = True
                        mParent.AzzeraCRC(47)
                    End If
                End If
            End If
            ' Stored as given. A value that differs only in surrounding spaces, such as "Anna "
            ' after "Anna", raises no flag but is still stored.
            mUtente.Nome = Value
        End Set
    End Property
    Public Property Descrizione() As String
        Get
            Return Trim(mUtente.Descrizione)
        End Get
        Set(ByVal Value As String)
            ' A description change never marks the user or the parent.
            mUtente.Descrizione = Value
        End Set
    End Property
    ''' <summary>
    ''' The panel code as bytes: digits followed by Chr(255) fillers.
    ''' </summary>
    Public Property Codice() As Byte()
        Get
            Return mUtente.Codice
        End Get
        Set(ByVal Value As Byte())
            ' Compares the string forms, so two different arrays with the same content count as
            ' unchanged.
            If BytesArrayToString(mUtente.Codice) <> BytesArrayToString(Value) Then SetToBeSent()
            ' Keeps the caller's array itself. Later edits to that array change the code without
            ' going through this setter.
            mUtente.Codice = Value
        End Set
    End Property
    Public Property Tipo() As Byte
        Get
            Return mUtente.Tipo
        End Get
        Set(ByVal Value As Byte)
            ' Same pattern for every scalar setter below: SetToBeSent runs only when the new value
            ' differs, so writing the current value leaves ToBeSend and the parent CRC untouched.
            If mUtente.Tipo <> Value Then SetToBeSent()
            mUtente.Tipo = Value
        End Set
    End Property
    Public Property Area() As Byte
        Get
            Return mUtente.Area
        End Get
        Set(ByVal Value As Byte)
            If mUtente.Area <> Value Then SetToBeSent()
            mUtente.Area = Value
        End Set
    End Property
    Public Property Abilitato() As Byte
        Get
            Return mUtente.Abilitato
        End Get
        Set(ByVal Value As Byte)
            If mUtente.Abilitato <> Value Then SetToBeSent()
            mUtente.Abilitato = Value
        End Set
    End Property
    Public Property AbiSet() As Byte
        Get
            Return mUtente.AbiSet
        End Get
        Set(ByVal Value As Byte)
            If mUtente.AbiSet <> Value Then SetToBeSent()
            mUtente.AbiSet = Value
        End Set
    End Property
    Public Property Attivo() As Boolean
        Get
            Return mUtente.Attivo
        End Get
        Set(ByVal Value As Boolean)
            ' Attivo also decides whether AggiungiNodo shows this user in the tree.
            If mUtente.Attivo <> Value Then SetToBeSent()
            mUtente.Attivo = Value
        End Set
    End Property
    Public Property NUsciteRem() As Byte
        Get
            Return mUtente.NUsciteRem
        End Get
        Set(ByVal Value As Byte)
            If mUtente.NUsciteRem <> Value Then SetToBeSent()
            mUtente.NUsciteRem = Value
        End Set
    End Property
    Public Property MaskAttivazioni() As Byte
        Get
            Return mUtente.MaskAttivazioni
        End Get
        Set(ByVal Value As Byte)
            If mUtente.MaskAttivazioni <> Value Then SetToBeSent()
            mUtente.MaskAttivazioni = Value
        End Set
    End Property
    Public Property MaskDisattivazioni() As Byte
        Get
            Return mUtente.MaskDisattivazioni
        End Get
        Set(ByVal Value As Byte)
            If mUtente.MaskDisattivazioni <> Value Then SetToBeSent()
            mUtente.MaskDisattivazioni = Value
        End Set
    End Property
    Public Property NAttParziali() As Byte
        Get
            Return mUtente.NAttParziali
        End Get
        Set(ByVal Value As Byte)
            If mUtente.NAttParziali <> Value Then SetToBeSent()
            mUtente.NAttParziali = Value
        End Set
    End Property
    Public Property NAttParzialiDTMF() As Byte
        Get
            Return mUtente.NAttParzialiDTMF
        End Get
        Set(ByVal Value As Byte)
            If mUtente.NAttParzialiDTMF <> Value Then SetToBeSent()
            mUtente.NAttParzialiDTMF = Value
        End Set
    End Property
    Public Property ResettaEventi() As Byte
        Get
            Return mUtente.ResettaEventi
        End Get
        Set(ByVal Value As Byte)
            If mUtente.ResettaEventi <> Value Then SetToBeSent()
            mUtente.ResettaEventi = Value
        End Set
    End Property
    Public Property Festivi() As Byte
        Get
            Return mUtente.Festivi
        End Get
        Set(ByVal Value As Byte)
            If mUtente.Festivi <> Value Then SetToBeSent()
            mUtente.Festivi = Value
        End Set
    End Property
    Public Property Scadenza() As Byte
        Get
            Return mUtente.Scadenza
        End Get
        Set(ByVal Value As Byte)
            If mUtente.Scadenza <> Value Then SetToBeSent()
            mUtente.Scadenza = Value
        End Set
    End Property
    Public Property Validità() As Byte
        Get
            Return mUtente.Validità
        End Get
        Set(ByVal Value As Byte)
            If mUtente.Validità <> Value Then SetToBeSent()
            mUtente.Validità = Value
        End Set
    End Property
    Public Property AscoltoRemoto() As Boolean
        Get
            Return mUtente.AscoltoRemoto
        End Get
        Set(ByVal Value As Boolean)
            If mUtente.AscoltoRemoto <> Value Then SetToBeSent()
            mUtente.AscoltoRemoto = Value
        End Set
    End Property
    Public Property Ritardare() As Boolean
        Get
            Return mUtente.Ritardare
        End Get
        Set(ByVal Value As Boolean)
            If mUtente.Ritardare <> Value Then SetToBeSent()
            mUtente.Ritardare = Value
        End Set
    End Property
    Public Property UsciteManuali() As Boolean
        Get
            Return mUtente.UsciteManuali
        End Get
        Set(ByVal Value As Boolean)
            If mUtente.UsciteManuali <> Value Then SetToBeSent()
            mUtente.UsciteManuali = Value
        End Set
    End Property
    Public Property OraInizio() As Byte
        Get
            Return mUtente.OraInizio
        End Get
        Set(ByVal Value As Byte)
            ' Hours and minutes are accepted over the whole byte range, with no check. Each
            ' differing field marks the user once more, which only repeats the same flag.
            If mUtente.OraInizio <> Value Then SetToBeSent()
            mUtente.OraInizio = Value
        End Set
    End Property
    Public Property MinutiInizio() As Byte
        Get
            Return mUtente.MinutiInizio
        End Get
        Set(ByVal Value As Byte)
            If mUtente.MinutiInizio <> Value Then SetToBeSent()
            mUtente.MinutiInizio = Value
        End Set
    End Property
    Public Property OraFine() As Byte
        Get
            Return mUtente.OraFine
        End Get
        Set(ByVal Value As Byte)
            If mUtente.OraFine <> Value Then SetToBeSent()
            mUtente.OraFine = Value
        End Set
    End Property
    Public Property MinutiFine() As Byte
        Get
            Return mUtente.MinutiFine
        End Get
        Set(ByVal Value As Byte)
            If mUtente.MinutiFine <> Value Then SetToBeSent()
            mUtente.MinutiFine = Value
        End Set
    End Property
    Public Property GiornoScadenza() As Byte
        Get
            Return mUtente.GiornoScadenza
        End Get
        Set(ByVal Value As Byte)
            ' Day, month and year are separate fields with no check that they form a real date
            ' together.
            If mUtente.GiornoScadenza <> Value Then SetToBeSent()
            mUtente.GiornoScadenza = Value
        End Set
    End Property
    Public Property MeseScadenza() As Byte
        Get
            Return mUtente.MeseScadenza
        End Get
        Set(ByVal Value As Byte)
            If mUtente.MeseScadenza <> Value Then SetToBeSent()
            mUtente.MeseScadenza = Value
        End Set
    End Property
    Public Property AnnoScadenza() As Short
        Get
            Return mUtente.AnnoScadenza
        End Get
        Set(ByVal Value As Short)
            If mUtente.AnnoScadenza <> Value Then SetToBeSent()
            mUtente.AnnoScadenza = Value
        End Set
    End Property
    Public Property GiornoScadenzaInizio() As Byte
        Get
            Return mUtente.GiornoScadenzaInizio
        End Get
        Set(ByVal Value As Byte)
            If mUtente.GiornoScadenzaInizio <> Value Then SetToBeSent()
            mUtente.GiornoScadenzaInizio = Value
        End Set
    End Property
    Public Property MeseScadenzaInizio() As Byte
        Get
            Return mUtente.MeseScadenzaInizio
        End Get
        Set(ByVal Value As Byte)
            If mUtente.MeseScadenzaInizio <> Value Then SetToBeSent()
            mUtente.MeseScadenzaInizio = Value
        End Set
    End Property
    Public Property AnnoScadenzaInizio() As Short
        Get
            Return mUtente.AnnoScadenzaInizio
        End Get
        Set(ByVal Value As Short)
            If mUtente.AnnoScadenzaInizio <> Value Then SetToBeSent()
            mUtente.AnnoScadenzaInizio = Value
        End Set
    End Property
    ''' <summary>
    ''' Partitions the user manages (zero-based partition numbers, 255 ends the list). Partizione,
    ''' Abi, OldPartizioni and the default Item are the same list under the names callers use.
    ''' </summary>
    Default Public Property Partizioni(ByVal Indice As Short) As Byte
        Get
            ' Indice must be 0..13, or the array access throws IndexOutOfRangeException.
            Return mUtente.Partizioni(Indice)
        End Get
        Set(ByVal Value As Byte)
            ' Writing 255 into a slot ends the list there for readers, even if later slots still
            ' hold partitions.
            If mUtente.Partizioni(Indice) <> Value Then SetToBeSent()
            mUtente.Partizioni(Indice) = Value
        End Set
    End Property
    Public Property Partizione(ByVal Indice As Short) As Byte
        Get
            ' Goes through the Partizioni property rather than the array, so change detection and
            ' SetToBeSent still apply. Abi and OldPartizioni do the same.
            Return Partizioni(Indice)
        End Get
        Set(ByVal Value As Byte)
            Partizioni(Indice) = Value
        End Set
    End Property
    Public WriteOnly Property Abi(ByVal Indice As Short) As Byte
        Set(ByVal Value As Byte)
            Partizioni(Indice) = Value
        End Set
    End Property
    Public WriteOnly Property OldPartizioni(ByVal Indice As Short) As Byte
        Set(ByVal Value As Byte)
            Partizioni(Indice) = Value
        End Set
    End Property
    Public Property OrdinePartizioni(ByVal Indice As Short) As Byte
        Get
            Return mUtente.OrdinePartizioni(Indice)
        End Get
        Set(ByVal Value As Byte)
            ' Same 0..13 index range and same change detection as Partizioni.
            If mUtente.OrdinePartizioni(Indice) <> Value Then SetToBeSent()
            mUtente.OrdinePartizioni(Indice) = Value
        End Set
    End Property
    Public Property PartizioniDisinseribili(ByVal Indice As Short) As Byte
        Get
            Return mUtente.PartizioniDisinseribili(Indice)
        End Get
        Set(ByVal Value As Byte)
            If mUtente.PartizioniDisinseribili(Indice) <> Value Then SetToBeSent()
            mUtente.PartizioniDisinseribili(Indice) = Value
        End Set
    End Property
    Public Property UsciteControllabili(ByVal Indice As Short) As Byte
        Get
            Return mUtente.UsciteControllabili(Indice)
        End Get
        Set(ByVal Value As Byte)
            ' UsciteControllabili has 34 slots, so Indice must be 0..33.
            If mUtente.UsciteControllabili(Indice) <> Value Then SetToBeSent()
            mUtente.UsciteControllabili(Indice) = Value
        End Set
    End Property

    Public Function Salva(ByVal FileNr As Short, ByVal pos As Integer, ByVal xmlParentNode As XmlNode) As Integer
        Dim l_rec As New rkUtente
        ' The record is rebuilt from mUtente on every save. ToBeSend goes into the file as a
        ' Short, and Salva does not clear it.
        l_rec.init(mUtente)
        ' pos is passed straight to FilePut, so its meaning follows the mode the caller used to
        ' open the file.
        FilePut(FileNr, l_rec, pos)
        ' The XML copy goes under the node passed in. If that node is Nothing, only the binary
        ' file is written.
        mUtente.SaveXml(xmlParentNode)
        ' Returns the record length (215) so the caller can move to the next position.
        Return Len(l_rec)
    End Function
    Public Function Carica(ByVal FileNr As Short, ByVal RkNr As Integer) As Integer
        Dim l_rec As New rkUtente
        ' Reads one whole record at RkNr. mUtente.init then replaces every field, without calling
        ' SetToBeSent.
        FileGet(FileNr, l_rec, RkNr)
        mUtente.init(l_rec)
        ' Returns the record length, the same 215 as Salva.
        Return Len(l_rec)
    End Function
    Public Function LoadFromXml(ByVal root As XmlNode) As Boolean
        ' Applies the XML directly to mUtente, bypassing the property setters, so neither ToBeSend
        ' nor the parent CRCs change.
        Return mUtente.LoadFromXml(root)
    End Function
    Public Shared Function IsValidNode(ByVal root As XmlNode) As Boolean
        ' Lets callers check the element name before calling LoadFromXml, which does not check it
        ' itself.
        Return rkUtenteVO.IsValidNode(root)
    End Function

    ''' <summary>
    ''' Only active users get a node, keyed as in the users collection ("XU05", "XM1", "XTI").
    ''' </summary>
    Public Sub AggiungiNodo(ByRef tvwCorr As TreeView, ByRef Radice As TreeNode)
        ' Inactive users are skipped, as is a missing parent node.
        If mUtente.Attivo And Not Radice Is Nothing Then
            ' Text is the key, a colon and the trimmed name, for example "XU05: Anna". The image
            ' index is 29 for the installer, 27 for the master and 21 for anyone else.
            Radice.Nodes.Add(Chiave(), Chiave() & ": " & Trim(mUtente.Nome), CInt(IIf(Chiave() = "XTI", 29, IIf(Chiave() = "XM1", 27, 21))))
        End If
    End Sub
    Public Sub EliminaNodo(ByRef tvwCorr As TreeView, ByRef Radice As TreeNode)
        If Radice Is Nothing Then Exit Sub
        ' The selection is cleared first when the selected node has the same Name as the node
        ' being removed, so the tree is not left with that node selected. Names are compared, not
        ' node references.
        If tvwCorr.SelectedNode IsNot Nothing AndAlso tvwCorr.SelectedNode.Name.Equals(Radice.Name) Then
            tvwCorr.SelectedNode = Nothing
        End If
        ' Removes the node passed in, together with its children, from whatever collection holds
        ' it.
        Radice.Remove()
    End Sub
    ''' <summary>
    ''' Writes straight into the fields, so nothing is marked for sending.
    ''' </summary>
    Public Sub SganciaAreaComune()
        ' After this, AggiungiNodo will skip the user, because Attivo is False.
        mUtente.Area = 0
        mUtente.Attivo = False
    End Sub

    ''' <summary>
    ''' strSezione must already be set through Numero. One key per field, as in the XML.
    ''' </summary>
    Public Sub Esporta(ByRef NomeProFile As String)
        Dim testi() As String = mUtente.Testi()
        ' Starts at 1, so IDChar is never exported. Each field is written as a key in section
        ' strSezione, holding the same text form as the XML.
        For i As Integer = 1 To rkUtenteVO.NomiCampi.Length - 1
            WritePrivateProfileString(strSezione, rkUtenteVO.NomiCampi(i), testi(i), NomeProFile)
        Next
    End Sub
    Public Sub Importa(ByRef NomeProFile As String)
        Dim testi() As String = mUtente.Testi()
        Dim valore As String = ""
        For i As Integer = 1 To rkUtenteVO.NomiCampi.Length - 1
            ' The current text of each field is passed as the default for its key.
            GetPrivateProfileString(strSezione, rkUtenteVO.NomiCampi(i), testi(i), valore, 0, NomeProFile)
            ' Each value goes through Imposta, so a malformed entry throws midway and fields
            ' already read stay changed. Nothing here marks the user for sending.
            mUtente.Imposta(rkUtenteVO.NomiCampi(i), valore)
        Next
    End Sub

    ''' <summary>
    ''' Keeps one report row per Numero in rkUtenti.
    ''' </summary>
    Public Sub CreaDBReport()
        Dim NewRecord As Boolean = False
        Dim l_row As DataRow
        With rkUtenti.Table
            ' The key is set again on every call so that Rows.Find can search by Numero. If the
            ' table already holds two rows with the same Numero, setting the key throws.
            .PrimaryKey = New DataColumn() {.Columns("Numero")}
            ' Find looks up the row by number. When no row has this number, the row is built new
            ' and added only after its fields are filled.
            l_row = .Rows.Find(mUtente.Numero)
            If l_row Is Nothing Then
                l_row = .NewRow()
                NewRecord = True
            End If
            ' IDChar and IdCentrale are always written as the constants "X" and "Y", whatever the
            ' user's own IDChar is.
            l_row.Item("IDChar") = "X"
            l_row.Item("Numero") = mUtente.Numero
            l_row.Item("IdCentrale") = "Y"
            l_row.Item("Nome") = Trim(mUtente.Nome)
            l_row.Item("Descrizione") = Trim(mUtente.Descrizione)
            l_row.Item("Area") = mUtente.Area
            l_row.Item("Attivo") = mUtente.Attivo
            l_row.Item("Tipo") = mUtente.Tipo
            ' An existing row is edited in place, so it must not be added a second time.
            If NewRecord Then .Rows.Add(l_row)
            ' Called after every single user, whether the row was added or only changed.
            rkUtenti.UpdateData()
        End With
    End Sub

End Class
