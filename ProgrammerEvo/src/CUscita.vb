Imports System.Windows.Forms
Imports System.Runtime.InteropServices
Imports System.Xml
Imports Pelromex.Utils
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6

''' <summary>
''' One output of the panel (keypad LED outputs follow the NMAX_USCITE panel outputs). Settings are
''' kept in mUscita and copied through the fixed 215-byte rkUscita record for the .dat file; each
''' linked event follows the record as an 8-byte block: "e", index, "U", output number, code.
''' </summary>
Friend Class CUscita

    ''' <summary>
    ''' Pack:=1 removes alignment padding, so the fields add up to exactly 215 bytes. That is 78
    ''' bytes of IDChar, Numero, Nome and Descrizione, 26 bytes of scalars from Area to ToBeSend, 8
    ''' + 16 bytes of byte arrays, 32 bytes for sixteen Shorts and 55 bytes of Void. Adding,
    ''' removing or resizing a field changes the .dat layout and trips the size check in the
    ''' constructor.
    ''' </summary>
    <StructLayout(LayoutKind.Sequential, Pack:=1)>
    Private Structure rkUscita
        ''' <summary>
        ''' VBFixedArray(n) gives an upper bound of n, so n + 1 elements, and Len, FilePut and
        ''' FileGet use that size. The MarshalAs SizeConst states the same count for marshalling.
        ''' </summary>
        <VBFixedArray(0), MarshalAs(UnmanagedType.ByValArray, SizeConst:=1)> Public IDChar() As Byte
        Public Numero As Short
        <VBFixedArray(24), MarshalAs(UnmanagedType.ByValArray, SizeConst:=25)> Public Nome() As Byte
        <VBFixedArray(49), MarshalAs(UnmanagedType.ByValArray, SizeConst:=50)> Public Descrizione() As Byte
        Public Area As Byte
        Public Definita As Short
        Public Assegnata As Short
        Public Tipo As Byte
        Public Stato As Byte
        Public Sicurezza As Byte
        Public ModuloUscite As Short
        Public Morsetto As Short
        Public RitardoAttivazione As Short
        Public UMRitardoAttivazione As Byte
        Public Durata As Short
        Public UMDurata As Byte
        Public Manuale As Short
        Public Esclusa As Short
        Public IngnoraPartSet As Short
        Public ToBeSend As Short
        ''' <summary>
        ''' These three arrays carry only VBFixedArray, which is what Len and the file functions
        ''' read: 8 bytes, 16 bytes and 16 Shorts (32 bytes).
        ''' </summary>
        <VBFixedArray(7)> Public EvLinee() As Byte
        <VBFixedArray(15)> Public Assegnazioni() As Byte
        ''' <summary>
        ''' Slot 0 is the number of linked events and slot 5 the MoreEvents flag, as in CCanale.
        ''' </summary>
        <VBFixedArray(15)> Public EventiUscita() As Short
        ''' <summary>
        ''' Void only pads the record to 215 bytes, and no value-object field maps to it.
        ''' </summary>
        <VBFixedArray(54), MarshalAs(UnmanagedType.ByValArray, SizeConst:=55)> Public [Void]() As Byte

        ''' <summary>
        ''' Converts the editable value object to the file form. Booleans become Shorts through
        ''' BooleanToUInt16 and strings become byte arrays through StringToBytesArray. The three
        ''' arrays must already exist in valueObject, as Initialize makes them.
        ''' </summary>
        Public Sub init(ByVal valueObject As rkUscitaVO)
            IDChar = StringToBytesArray(valueObject.IDChar)
            Numero = valueObject.Numero
            Nome = StringToBytesArray(valueObject.Nome)
            Descrizione = StringToBytesArray(valueObject.Descrizione)
            Area = valueObject.Area
            Definita = BooleanToUInt16(valueObject.Definita)
            Assegnata = BooleanToUInt16(valueObject.Assegnata)
            Tipo = valueObject.Tipo
            Stato = valueObject.Stato
            Sicurezza = valueObject.Sicurezza
            ModuloUscite = valueObject.ModuloUscite
            Morsetto = valueObject.Morsetto
            RitardoAttivazione = valueObject.RitardoAttivazione
            UMRitardoAttivazione = valueObject.UMRitardoAttivazione
            Durata = valueObject.Durata
            UMDurata = valueObject.UMDurata
            Manuale = BooleanToUInt16(valueObject.Manuale)
            Esclusa = BooleanToUInt16(valueObject.Esclusa)
            IngnoraPartSet = BooleanToUInt16(valueObject.IngnoraPartSet)
            ToBeSend = BooleanToUInt16(valueObject.ToBeSend)
            ' Clone gives the record its own arrays, so later edits to mUscita do not reach a
            ' record that is already built.
            EvLinee = valueObject.EvLinee.Clone
            Assegnazioni = valueObject.Assegnazioni.Clone
            EventiUscita = valueObject.EventiUscita.Clone
        End Sub
    End Structure

    Private Structure rkUscitaVO
        Public IDChar As String
        Public Numero As Short
        Public Nome As String
        Public Descrizione As String
        Public Area As Byte
        Public Definita As Boolean
        Public Assegnata As Boolean
        Public Tipo As Byte
        Public Stato As Byte
        Public Sicurezza As Byte
        Public ModuloUscite As Short
        Public Morsetto As Short
        Public RitardoAttivazione As Short
        Public UMRitardoAttivazione As Byte
        Public Durata As Short
        Public UMDurata As Byte
        Public Manuale As Boolean
        Public Esclusa As Boolean
        Public IngnoraPartSet As Boolean
        Public ToBeSend As Boolean
        Public EvLinee() As Byte
        Public Assegnazioni() As Byte
        Public EventiUscita() As Short

        ''' <summary>
        ''' A structure cannot size its arrays in the field declarations, so this must run before
        ''' any element access and before init(record). Its Array.Copy writes into these arrays. The
        ''' sizes match the record: 8, 16 and 16 elements.
        ''' </summary>
        Public Sub Initialize()
            ReDim EvLinee(7)
            ReDim Assegnazioni(15)
            ReDim EventiUscita(15)
        End Sub

        ''' <summary>
        ''' The reverse of rkUscita.init: Shorts become Booleans through UInt16ToBoolean and byte
        ''' arrays become strings.
        ''' </summary>
        Public Sub init(ByVal record As rkUscita)
            IDChar = BytesArrayToString(record.IDChar)
            Numero = record.Numero
            Nome = BytesArrayToString(record.Nome)
            Descrizione = BytesArrayToString(record.Descrizione)
            Area = record.Area
            Definita = UInt16ToBoolean(record.Definita)
            Assegnata = UInt16ToBoolean(record.Assegnata)
            Tipo = record.Tipo
            Stato = record.Stato
            Sicurezza = record.Sicurezza
            ModuloUscite = record.ModuloUscite
            Morsetto = record.Morsetto
            RitardoAttivazione = record.RitardoAttivazione
            UMRitardoAttivazione = record.UMRitardoAttivazione
            Durata = record.Durata
            UMDurata = record.UMDurata
            Manuale = UInt16ToBoolean(record.Manuale)
            Esclusa = UInt16ToBoolean(record.Esclusa)
            IngnoraPartSet = UInt16ToBoolean(record.IngnoraPartSet)
            ToBeSend = UInt16ToBoolean(record.ToBeSend)
            ' Array.Copy fills the arrays already made by Initialize rather than taking the
            ' record's arrays, so the value object never shares storage with a record read from
            ' the file. It needs Initialize to have run first.
            Array.Copy(record.EvLinee, EvLinee, 8)
            Array.Copy(record.Assegnazioni, Assegnazioni, 16)
            Array.Copy(record.EventiUscita, EventiUscita, 16)
        End Sub

        ''' <summary>
        ''' Appends one USCITA element, in the form CE64Repository.CE64Output reads. The event codes
        ''' are written as EvUscita, two character codes per event ("193,0;195,0").
        ''' </summary>
        Public Sub SaveXml(ByVal xparent As XmlNode, ByVal eventi As String)
            If xparent Is Nothing Then Exit Sub
            ' The element is attached before its children are built, and each child is a plain
            ' element whose text is the value's ToString.
            Dim xUscita As XmlNode = xparent.OwnerDocument.CreateNode(XmlNodeType.Element, "USCITA", "")
            xparent.AppendChild(xUscita)
            ' valori and nomi are paired by position, so both arrays must change together.
            ' ToBeSend and Assegnazioni are not written, so an XML round trip leaves them at their
            ' current values. Booleans go out as "True" or "False", which Convert.ToBoolean reads
            ' back.
            Dim valori() As Object = {IDChar, Numero, Nome, Descrizione, Area, Definita, Assegnata, Tipo, Stato, Sicurezza, ModuloUscite, Morsetto,
                RitardoAttivazione, UMRitardoAttivazione, Durata, UMDurata, Manuale, Esclusa, IngnoraPartSet, eventi}
            Dim nomi() As String = {"IDChar", "Numero", "Nome", "Descrizione", "Area", "Definita", "Assegnata", "Tipo", "Stato", "Sicurezza", "ModuloUscite", "Morsetto",
                "RitardoAttivazione", "UMRitardoAttivazione", "Durata", "UMDurata", "Manuale", "Esclusa", "IngnoraPartSet", "EvUscita"}
            For i As Integer = 0 To nomi.Length - 1
                Dim xTemp As XmlNode = xUscita.OwnerDocument.CreateNode(XmlNodeType.Element, nomi(i), "")
                xTemp.InnerText = valori(i).ToString
                xUscita.AppendChild(xTemp)
            Next
            ' Both arrays are written in full as comma lists of 8 and 16 values. EventiUscita
            ' includes slot 0, the count, and slot 5.
            Dim xEv As XmlNode = xUscita.OwnerDocument.CreateNode(XmlNodeType.Element, "EvLinee", "")
            xEv.InnerText = String.Join(",", Array.ConvertAll(EvLinee, Function(b) b.ToString))
            xUscita.AppendChild(xEv)
            xEv = xUscita.OwnerDocument.CreateNode(XmlNodeType.Element, "EventiUscita", "")
            xEv.InnerText = String.Join(",", Array.ConvertAll(EventiUscita, Function(b) b.ToString))
            xUscita.AppendChild(xEv)
        End Sub

        ''' <summary>
        ''' Only the element name is checked, so any node named USCITA is accepted whatever its
        ''' children.
        ''' </summary>
        Public Shared Function IsValidNode(ByVal node As XmlNode) As Boolean
            If node.Name = "USCITA" Then Return True
            Return False
        End Function

        ''' <summary>
        ''' Unknown elements are ignored and missing ones keep their values. The event codes are
        ''' returned through eventi. A conversion error stops the load and returns False.
        ''' </summary>
        Public Function LoadFromXml(ByVal root As XmlNode, ByRef eventi As String) As Boolean
            Dim l_ret As Boolean = False
            Try
                ' Elements are applied in document order. If one fails to convert, the fields set
                ' from earlier elements keep their new values even though False is returned.
                For Each inode As XmlNode In root.ChildNodes
                    Select Case inode.Name
                        Case "IDChar" : IDChar = inode.InnerText
                        ' The Short fields take an Int32 here. A value outside the Short range
                        ' fails in the narrowing assignment and is caught like any other
                        ' conversion error.
                        Case "Numero" : Numero = Convert.ToInt32(inode.InnerText)
                        Case "Nome" : Nome = inode.InnerText
                        Case "Descrizione" : Descrizione = inode.InnerText
                        Case "Area" : Area = Convert.ToByte(inode.InnerText)
                        Case "Definita" : Definita = Convert.ToBoolean(inode.InnerText)
                        Case "Assegnata" : Assegnata = Convert.ToBoolean(inode.InnerText)
                        Case "Tipo" : Tipo = Convert.ToByte(inode.InnerText)
                        Case "Stato" : Stato = Convert.ToByte(inode.InnerText)
                        Case "Sicurezza" : Sicurezza = Convert.ToByte(inode.InnerText)
                        Case "ModuloUscite" : ModuloUscite = Convert.ToInt32(inode.InnerText)
                        Case "Morsetto" : Morsetto = Convert.ToInt32(inode.InnerText)
                        Case "RitardoAttivazione" : RitardoAttivazione = Convert.ToInt32(inode.InnerText)
                        Case "UMRitardoAttivazione" : UMRitardoAttivazione = Convert.ToByte(inode.InnerText)
                        Case "Durata" : Durata = Convert.ToInt32(inode.InnerText)
                        Case "UMDurata" : UMDurata = Convert.ToByte(inode.InnerText)
                        Case "Manuale" : Manuale = Convert.ToBoolean(inode.InnerText)
                        Case "Esclusa" : Esclusa = Convert.ToBoolean(inode.InnerText)
                        Case "IngnoraPartSet" : IngnoraPartSet = Convert.ToBoolean(inode.InnerText)
                        ' The event codes are only handed back to the caller; the structure itself
                        ' holds no event list.
                        Case "EvUscita" : eventi = inode.InnerText
                        Case "EvLinee"
                            Dim v() As String = inode.InnerText.Split(","c)
                            ' Math.Min caps the loop at the array size. Extra values are ignored
                            ' and a shorter list leaves the remaining elements unchanged, so
                            ' "1,2,3" sets elements 0 to 2 only. An empty element splits into one
                            ' empty piece, which fails Convert.ToByte.
                            For i As Integer = 0 To Math.Min(v.Length, 8) - 1
                                EvLinee(i) = Convert.ToByte(v(i))
                            Next
                        Case "EventiUscita"
                            Dim v() As String = inode.InnerText.Split(","c)
                            For i As Integer = 0 To Math.Min(v.Length, 16) - 1
                                EventiUscita(i) = Convert.ToInt16(v(i))
                            Next
                    End Select
                Next
                l_ret = True
            Catch ex As Exception
                l_ret = False
            End Try
            Return l_ret
        End Function
    End Structure

    Private xmlParentNode As XmlNode
    Private mParent As CCentrale
    Private strSezione As String
    ''' <summary>
    ''' Events are sent in groups of 60, like the channel events.
    ''' </summary>
    Private maxOutputEvents As Byte = 60
    ''' <summary>
    ''' One two-character code per linked event. Its length follows EventiUscita(0).
    ''' </summary>
    Private EvUscita() As String
    ''' <summary>
    ''' Holds every output setting. It is copied to and from rkUscita for the .dat file and written
    ''' to XML, while EvUscita holds the codes whose count is its EventiUscita(0).
    ''' </summary>
    Private mUscita As rkUscitaVO

    ''' <summary>
    ''' Shared by both constructors. A Nothing parent is allowed, and SetToBeSent and the Nome
    ''' setter check for it.
    ''' </summary>
    Private Sub Class_Initialize_Renamed(ByVal parent As CCentrale)
        Dim l_rec As New rkUscita
        ' Len follows the VBFixedArray sizes of the record. A mismatch with 215 only shows a
        ' message, and construction carries on.
        If Len(l_rec) <> 215 Then MessageBox.Show(Me.ToString & " record size invalid " & Len(l_rec))
        mParent = parent
        ' Initialize must come first so that the line, assignment and event arrays exist before
        ' any property, Carica or Importa touches them.
        mUscita.Initialize()
        mUscita.IDChar = "U"
        mUscita.Nome = ""
        mUscita.Descrizione = ""
        ' Morsetto 255, Stato 1 and Area 1 are also the fallbacks Importa uses for absent keys.
        mUscita.Morsetto = 255
        mUscita.Stato = 1
        mUscita.Area = 1
        mUscita.ToBeSend = False
    End Sub
    Public Sub New(ByVal parent As CCentrale)
        Class_Initialize_Renamed(parent)
    End Sub
    Public Sub New()
        Class_Initialize_Renamed(Nothing)
    End Sub

    ''' <summary>
    ''' Marks the output and, while editing is enabled, resets the outputs CRC of the parent.
    ''' </summary>
    Private Sub SetToBeSent()
        mUscita.ToBeSend = True
        If mParent Is Nothing Then Exit Sub
        If mParent.EditEnabled Then mParent.AzzeraCRC(CRC_USCITE_DATA)
    End Sub

    Public Property XNode() As XmlNode
        Get
            Return xmlParentNode
        End Get
        Set(ByVal value As XmlNode)
            xmlParentNode = value
        End Set
    End Property
    Public ReadOnly Property Parent() As CCentrale
        Get
            Return mParent
        End Get
    End Property
    Public ReadOnly Property IDChar() As String
        Get
            Return mUscita.IDChar
        End Get
    End Property
    Public Property ToBeSend() As Boolean
        Get
            Return mUscita.ToBeSend
        End Get
        Set(ByVal Value As Boolean)
            mUscita.ToBeSend = Value
        End Set
    End Property
    Public Property Numero() As Short
        Get
            Numero = mUscita.Numero
            ' Reading Numero also rebuilds strSezione, the INI section name: the str1160 text, a
            ' space and the number, so output 5 uses "<text> 5".
            strSezione = GetLocaleString(IDLingua, "str1160") & " " & mUscita.Numero
        End Get
        Set(ByVal Value As Short)
            ' The comparison runs before the assignment, so setting the same value leaves ToBeSend
            ' alone. Every flagged setter below follows this pattern.
            If mUscita.Numero <> Value Then SetToBeSent()
            mUscita.Numero = Value
            strSezione = GetLocaleString(IDLingua, "str1160") & " " & mUscita.Numero
        End Set
    End Property
    Public Property Nome() As String
        Get
            Return Trim(mUscita.Nome)
        End Get
        Set(ByVal Value As String)
            ' A name change flags the output names (group 1) and the names CRC, not ToBeSend.
            If StrComp(Trim(mUscita.Nome), Trim(Value)) <> 0 Then
                If Not mParent Is Nothing Then
                    If mParent.EditEnabled Then
                        mParent.ToBeSent_Nomi(1) = True
                        mParent.AzzeraCRC(47)
                    End If
                End If
            End If
            mUscita.Nome = Value
        End Set
    End Property
    Public Property Descrizione() As String
        Get
            Return Trim(mUscita.Descrizione)
        End Get
        Set(ByVal Value As String)
            ' A description change is stored without SetToBeSent, so it neither marks the output
            ' nor resets a CRC.
            mUscita.Descrizione = Value
        End Set
    End Property
    Public Property Area() As Byte
        Get
            Return mUscita.Area
        End Get
        Set(ByVal Value As Byte)
            If mUscita.Area <> Value Then SetToBeSent()
            mUscita.Area = Value
        End Set
    End Property
    Public Property Definita() As Boolean
        Get
            Return mUscita.Definita
        End Get
        Set(ByVal Value As Boolean)
            If mUscita.Definita <> Value Then SetToBeSent()
            mUscita.Definita = Value
        End Set
    End Property
    Public Property Assegnata() As Boolean
        Get
            Return mUscita.Assegnata
        End Get
        Set(ByVal Value As Boolean)
            If mUscita.Assegnata <> Value Then SetToBeSent()
            mUscita.Assegnata = Value
        End Set
    End Property
    Public Property Tipo() As Byte
        Get
            Return mUscita.Tipo
        End Get
        Set(ByVal Value As Byte)
            If mUscita.Tipo <> Value Then SetToBeSent()
            mUscita.Tipo = Value
        End Set
    End Property
    Public Property Stato() As Byte
        Get
            Return mUscita.Stato
        End Get
        Set(ByVal Value As Byte)
            If mUscita.Stato <> Value Then SetToBeSent()
            mUscita.Stato = Value
        End Set
    End Property
    Public Property Sicurezza() As Byte
        Get
            Return mUscita.Sicurezza
        End Get
        Set(ByVal Value As Byte)
            If mUscita.Sicurezza <> Value Then SetToBeSent()
            mUscita.Sicurezza = Value
        End Set
    End Property
    Public Property ModuloUscite() As Short
        Get
            Return mUscita.ModuloUscite
        End Get
        Set(ByVal Value As Short)
            If mUscita.ModuloUscite <> Value Then SetToBeSent()
            mUscita.ModuloUscite = Value
        End Set
    End Property
    Public Property Morsetto() As Short
        Get
            Return mUscita.Morsetto
        End Get
        Set(ByVal Value As Short)
            If mUscita.Morsetto <> Value Then SetToBeSent()
            mUscita.Morsetto = Value
        End Set
    End Property
    Public Property RitardoAttivazione() As Short
        Get
            Return mUscita.RitardoAttivazione
        End Get
        Set(ByVal Value As Short)
            If mUscita.RitardoAttivazione <> Value Then SetToBeSent()
            mUscita.RitardoAttivazione = Value
        End Set
    End Property
    Public Property UMRitardoAttivazione() As Byte
        Get
            Return mUscita.UMRitardoAttivazione
        End Get
        Set(ByVal Value As Byte)
            If mUscita.UMRitardoAttivazione <> Value Then SetToBeSent()
            mUscita.UMRitardoAttivazione = Value
        End Set
    End Property
    Public Property Durata() As Short
        Get
            Return mUscita.Durata
        End Get
        Set(ByVal Value As Short)
            If mUscita.Durata <> Value Then SetToBeSent()
            mUscita.Durata = Value
        End Set
    End Property
    Public Property UMDurata() As Byte
        Get
            Return mUscita.UMDurata
        End Get
        Set(ByVal Value As Byte)
            If mUscita.UMDurata <> Value Then SetToBeSent()
            mUscita.UMDurata = Value
        End Set
    End Property
    Public Property Manuale() As Boolean
        Get
            Return mUscita.Manuale
        End Get
        Set(ByVal Value As Boolean)
            If mUscita.Manuale <> Value Then SetToBeSent()
            mUscita.Manuale = Value
        End Set
    End Property
    Public Property Esclusa() As Boolean
        Get
            Return mUscita.Esclusa
        End Get
        Set(ByVal Value As Boolean)
            If mUscita.Esclusa <> Value Then SetToBeSent()
            mUscita.Esclusa = Value
        End Set
    End Property
    Public Property IngnoraPartSet() As Boolean
        Get
            Return mUscita.IngnoraPartSet
        End Get
        Set(ByVal Value As Boolean)
            If mUscita.IngnoraPartSet <> Value Then SetToBeSent()
            mUscita.IngnoraPartSet = Value
        End Set
    End Property
    Public Property EvLinee(ByVal Indice As Short) As Byte
        Get
            Return mUscita.EvLinee(Indice)
        End Get
        Set(ByVal Value As Byte)
            If mUscita.EvLinee(Indice) <> Value Then SetToBeSent()
            mUscita.EvLinee(Indice) = Value
        End Set
    End Property
    Public Property Assegnazioni(ByVal Indice As Short) As Byte
        Get
            Return mUscita.Assegnazioni(Indice)
        End Get
        Set(ByVal Value As Byte)
            If mUscita.Assegnazioni(Indice) <> Value Then SetToBeSent()
            mUscita.Assegnazioni(Indice) = Value
        End Set
    End Property
    ''' <summary>
    ''' Slot 0 is the number of linked events (the EvUscita length) and slot 5 the MoreEvents flag.
    ''' Clearing slot 0 also empties the event list.
    ''' </summary>
    Public Property EventiUscita(ByVal Indice As Short) As Short
        Get
            Return mUscita.EventiUscita(Indice)
        End Get
        Set(ByVal Value As Short)
            If mUscita.EventiUscita(Indice) <> Value Then SetToBeSent()
            mUscita.EventiUscita(Indice) = Value
            ' Slot 0 resizes EvUscita to Value entries with Preserve. Raising it adds Nothing
            ' codes at the end, and lowering it drops codes from the end. The comparison and
            ' SetToBeSent above run first.
            If Indice = 0 Then ReDim Preserve EvUscita(Value - 1)
        End Set
    End Property
    ''' <summary>
    ''' The default property returns any slot of EventiUscita rather than an event code; slot 0 is
    ''' the count.
    ''' </summary>
    Default Public ReadOnly Property Item(ByVal Indice As Short) As Short
        Get
            Return mUscita.EventiUscita(Indice)
        End Get
    End Property
    Public ReadOnly Property NEventi() As Short
        Get
            Return mUscita.EventiUscita(0)
        End Get
    End Property
    Public ReadOnly Property ID() As Short
        Get
            Return mUscita.EventiUscita(0)
        End Get
    End Property
    Public ReadOnly Property MaxOutputEv() As Byte
        Get
            Return maxOutputEvents
        End Get
    End Property
    ''' <summary>
    ''' Slot 5 is set on each add by LetEventiUscita and is restored from the record by Carica or
    ''' from the EventiUscita element by the XML load.
    ''' </summary>
    Public Function MoreEvents() As Boolean
        Return mUscita.EventiUscita(5) <> 0
    End Function
    ''' <summary>
    ''' Group nGruppo starts at event MaxOutputEv * nGruppo and is sent only if the count reaches it.
    ''' </summary>
    Public Function IsEventGroupToBeSent(ByVal nGruppo As Integer) As Boolean
        ' The Byte maxOutputEvents times the Integer nGruppo gives an Integer. With 130 events,
        ' group 2 gives 130 - 120 = 10 and is sent, while group 3 gives 130 - 180 and is not. With
        ' exactly 120 events, group 2 gives 0 and is not sent.
        Return mUscita.EventiUscita(0) - maxOutputEvents * nGruppo > 0
    End Function
    ''' <summary>
    ''' Returns Nothing when Index is past the end or no event is linked.
    ''' </summary>
    Public Function GetEventiUscita(ByVal Index As Short) As String
        Try
            GetEventiUscita = EvUscita(Index)
        Catch ex As Exception
            GetEventiUscita = Nothing
        End Try
    End Function
    ''' <summary>
    ''' Aggiungi True appends Valore; False removes the first equal entry. Either way the output is
    ''' marked for sending. An add stores MoreEvents in slot 5.
    ''' </summary>
    Public Sub LetEventiUscita(ByVal Valore As String, ByVal Aggiungi As Boolean, Optional ByVal MoreEvents As Integer = 0)
        Dim indice As Short
        If Aggiungi Then
            ' An add always appends at the end with no check for an equal code, so duplicates are
            ' kept.
            mUscita.EventiUscita(0) = mUscita.EventiUscita(0) + 1
            ReDim Preserve EvUscita(mUscita.EventiUscita(0) - 1)
            EvUscita(mUscita.EventiUscita(0) - 1) = Valore
            ' Slot 5 is overwritten on every add, so the last add decides MoreEvents, and an add
            ' without the argument sets it to 0.
            mUscita.EventiUscita(5) = MoreEvents
        ElseIf mUscita.EventiUscita(0) > 0 Then
            For indice = 0 To mUscita.EventiUscita(0) - 1
                If StrComp(EvUscita(indice), Valore) = 0 Then
                    ' Later codes shift left by one to close the gap: removing B from A, B, C
                    ' leaves A, C and a count of 2.
                    For i As Integer = indice To mUscita.EventiUscita(0) - 2
                        EvUscita(i) = EvUscita(i + 1)
                    Next
                    mUscita.EventiUscita(0) = mUscita.EventiUscita(0) - 1
                    If mUscita.EventiUscita(0) = 0 Then
                        ' The last removal sets EvUscita to Nothing rather than an empty array.
                        ' GetEventiUscita and SetEventoUscita both handle Nothing.
                        EvUscita = Nothing
                    Else
                        ReDim Preserve EvUscita(mUscita.EventiUscita(0) - 1)
                    End If
                    ' Exit For stops at the first match, so removing a duplicated code takes one
                    ' call per copy.
                    Exit For
                End If
            Next
        End If
        SetToBeSent()
    End Sub
    ''' <summary>
    ''' Puts an event read from the file at its stored index; the count only grows.
    ''' </summary>
    Private Sub SetEventoUscita(ByVal Valore As String, ByVal pos As Integer)
        ' With a count of 2 and pos 4 the count becomes 5, and slots 2 and 3 stay Nothing until
        ' their own events arrive. Salva writes such gaps as two null characters.
        If mUscita.EventiUscita(0) < pos + 1 Then mUscita.EventiUscita(0) = pos + 1
        ' After Carica the count comes from the record while EvUscita is Nothing, so the first
        ' event sizes the array to the full stored count at once, and later events reuse it.
        If EvUscita Is Nothing OrElse EvUscita.Length < mUscita.EventiUscita(0) Then ReDim Preserve EvUscita(mUscita.EventiUscita(0) - 1)
        EvUscita(pos) = Valore
    End Sub

    ''' <summary>
    ''' Numero 5 gives the str1160 text followed by " 05".
    ''' </summary>
    Public Function GetDefaultName(ByVal ModelloCentrale As Byte) As String
        Return GetLocaleString(IDLingua, "str" & 1160) & " " & mUscita.Numero.ToString("00")
    End Function

    ''' <summary>
    ''' Writes the record at pos, then one 8-byte block per linked event, and the XML under the
    ''' given node. Returns the bytes written.
    ''' </summary>
    Public Function Salva(ByVal FileNr As Short, ByVal pos As Integer, ByVal xmlParentNode As XmlNode) As Integer
        ' pos is used as a byte offset: the record goes at pos, and each later block starts right
        ' after the previous one.
        Dim l_rec As New rkUscita
        Dim R As Integer = pos
        l_rec.init(mUscita)
        FilePut(FileNr, l_rec, R)
        R = R + Len(l_rec)
        For indice As Short = 0 To mUscita.EventiUscita(0) - 1
            ' Block layout: "e" at +0, the Short index at +1, "U" at +3, the Short output number
            ' at +4 and the code at +6, 8 bytes in all.
            FilePut(FileNr, "e", R, False)
            FilePut(FileNr, indice, R + 1)
            FilePut(FileNr, "U", R + 3, False)
            FilePut(FileNr, mUscita.Numero, R + 4)
            ' Appending two nulls and taking two characters makes every code exactly two
            ' characters long. A Nothing code becomes two nulls and a one-character code gets one
            ' null, so each block stays 8 bytes.
            FilePut(FileNr, Left(GetEventiUscita(indice) & Chr(0) & Chr(0), 2), R + 6, False)
            R = R + 8
        Next
        mUscita.SaveXml(xmlParentNode, EventiXml())
        ' The result is 215 bytes for the record plus 8 per event, so 3 events give 215 + 24 =
        ' 239.
        Return R - pos
    End Function
    ''' <summary>
    ''' Reads only the record; the events arrive later through CaricaEvento. Returns 215.
    ''' </summary>
    Public Function Carica(ByVal FileNr As Short, ByVal RkNr As Integer) As Integer
        Dim l_rec As New rkUscita
        FileGet(FileNr, l_rec, RkNr)
        mUscita.init(l_rec)
        ' The record restores the count in EventiUscita(0) but no codes, so GetEventiUscita
        ' returns Nothing for every index until CaricaEvento fills them.
        EvUscita = Nothing
        Return Len(l_rec)
    End Function
    ''' <summary>
    ''' pos is the start of an 8-byte event block: index at +1, code at +6. Always returns 8.
    ''' </summary>
    Public Function CaricaEvento(ByVal FileNr As Short, ByVal pos As Integer) As Integer
        Dim Evento As Short
        Dim cod As New VB6.FixedLengthString(2)
        ' Only the index at +1 and the code at +6 are read. The "e", "U" and output-number bytes
        ' are skipped, so an event saved at index 3 returns to slot 3 of whichever output the
        ' caller loads it into.
        FileGet(FileNr, Evento, pos + 1)
        ' The two-character buffer receives exactly the stored code, including any null padding
        ' Salva wrote.
        FileGet(FileNr, cod.Value, pos + 6, False)
        SetEventoUscita(cod.Value, Evento)
        Return 8
    End Function

    Private Function EventiXml() As String
        Dim s As String = ""
        For indice As Short = 0 To mUscita.EventiUscita(0) - 1
            ' This uses the same two-character padding as Salva, so a Nothing code exports as
            ' "0,0".
            Dim ev As String = Left(GetEventiUscita(indice) & Chr(0) & Chr(0), 2)
            ' Each event becomes its two character codes joined by a comma. The ";" is placed only
            ' before the second and later events, so there is no leading or trailing separator.
            s = s & IIf(indice > 0, ";", "") & Asc(Left(ev, 1)) & "," & Asc(Right(ev, 1))
        Next
        Return s
    End Function
    Public Function LoadFromXml(ByVal root As XmlNode) As Boolean
        Dim eventi As String = ""
        ' On failure the event list is left as it was, though fields set from earlier elements
        ' have already changed.
        If Not mUscita.LoadFromXml(root, eventi) Then Return False
        EvUscita = Nothing
        ' The count is rebuilt from the EvUscita text, replacing the slot 0 value the EventiUscita
        ' element may have just set. Other slots, such as slot 5, keep the loaded values.
        mUscita.EventiUscita(0) = 0
        ' RemoveEmptyEntries turns an empty text into no events and ignores a trailing ";".
        ' Passing the current count as pos appends each code: "193,0;195,0" puts the first code at
        ' 0 (count 1) and the second at 1 (count 2).
        For Each ev As String In eventi.Split(New Char() {";"c}, StringSplitOptions.RemoveEmptyEntries)
            Dim c() As String = ev.Split(","c)
            ' Each piece needs two comma parts that CInt and Chr accept. This loop has no Try, so
            ' a malformed piece raises its exception to the caller instead of returning False.
            SetEventoUscita(Chr(CInt(c(0))) & Chr(CInt(c(1))), mUscita.EventiUscita(0))
        Next
        Return True
    End Function
    Public Shared Function IsValidNode(ByVal root As XmlNode) As Boolean
        Return rkUscitaVO.IsValidNode(root)
    End Function

    ''' <summary>
    ''' The panel tree shows assigned outputs keyed by number ("U05"); any other tree shows defined
    ''' outputs keyed by module and terminal ("U801"). The text ends with the output key.
    ''' </summary>
    Public Sub AggiungiNodo(ByRef tvwCorr As TreeView, ByRef Radice As TreeNode)
        If Radice Is Nothing Then Exit Sub
        Dim k As String, KV As String, bAdd As Boolean
        ' The tree is told apart only by its Name; only "trvwCentrale" uses the numbered key and
        ' the Assegnata filter.
        If tvwCorr.Name = "trvwCentrale" Then
            bAdd = mUscita.Assegnata
            ' Numero 5 gives the key "U05" and the text "U05: name - U05".
            k = mUscita.IDChar & VB6.Format(mUscita.Numero, "00")
            KV = k & ": " & Trim(mUscita.Nome) & " - " & k
        Else
            bAdd = mUscita.Definita
            ' The key folds module and terminal together: module 8, terminal 1 gives 8 * 100 + 1 =
            ' 801, so "U801". Module 0 with the default terminal 255 gives "U255". The text still
            ' ends with the numbered key, as in "<text> 01: name - U05".
            k = mUscita.IDChar & VB6.Format(mUscita.ModuloUscite * 100 + mUscita.Morsetto, "000")
            KV = GetLocaleString(IDLingua, "str" & 1160) & " " & VB6.Format(mUscita.Morsetto, "00") & ": " & Trim(mUscita.Nome) & " - " & mUscita.IDChar & VB6.Format(mUscita.Numero, "00")
        End If
        ' The image index is 9 + Tipo for Tipo 0 to 4 (9 to 13), and 9 for any higher Tipo. The
        ' key passed to Nodes.Add is how the node is found again.
        If bAdd Then Radice.Nodes.Add(k, KV, CInt(IIf(mUscita.Tipo <= 4, 9 + mUscita.Tipo, 9)))
    End Sub
    Public Sub EliminaNodo(ByRef tvwCorr As TreeView, ByRef Radice As TreeNode)
        If Radice Is Nothing Then Exit Sub
        ' The selection is compared by Name and cleared before the removal, so any selected node
        ' sharing Radice's Name is deselected.
        If tvwCorr.SelectedNode IsNot Nothing AndAlso tvwCorr.SelectedNode.Name.Equals(Radice.Name) Then
            tvwCorr.SelectedNode = Nothing
        End If
        Radice.Remove()
    End Sub
    ''' <summary>
    ''' Writes straight into the fields, so nothing is marked for sending.
    ''' </summary>
    Public Sub SganciaAreaComune()
        mUscita.Area = 0
    End Sub

    ''' <summary>
    ''' strSezione must already be set through Numero. Each event is written as two three-digit
    ''' character codes, as CCanale does.
    ''' </summary>
    Public Sub Esporta(ByRef NomeProFile As String)
        ' Numero, name and description use localized keys. The remaining fields use the fixed
        ' ChiaveIni keys, which are the same in every language.
        WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str1067"), CStr(mUscita.Numero), NomeProFile)
        WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str1271"), Trim(mUscita.Nome), NomeProFile)
        WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str1272"), Trim(mUscita.Descrizione), NomeProFile)
        ' valori must keep the order of ChiaveIni, because each value's key is looked up by its
        ' position. CStr writes Booleans as "True" or "False", and LeggiBooleano reads them with
        ' CBool.
        Dim valori() As Object = {mUscita.Area, mUscita.Definita, mUscita.Assegnata, mUscita.Tipo, mUscita.Stato, mUscita.Sicurezza, mUscita.ModuloUscite, mUscita.Morsetto,
            mUscita.RitardoAttivazione, mUscita.UMRitardoAttivazione, mUscita.Durata, mUscita.UMDurata, mUscita.Manuale, mUscita.Esclusa, mUscita.IngnoraPartSet}
        For i As Integer = 0 To valori.Length - 1
            WritePrivateProfileString(strSezione, ChiaveIni(i), CStr(valori(i)), NomeProFile)
        Next
        For i As Integer = 0 To 7
            WritePrivateProfileString(strSezione, "EvLinee" & i, CStr(mUscita.EvLinee(i)), NomeProFile)
        Next
        WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str1411"), CStr(mUscita.EventiUscita(0)), NomeProFile)
        For indice As Short = 0 To mUscita.EventiUscita(0) - 1
            Dim ev As String = Left(GetEventiUscita(indice) & Chr(0) & Chr(0), 2)
            ' Keys run "0 - <str1933 text> :", "1 - ..." and so on. The value is two three-digit
            ' codes, so codes 193 and 0 give "193000", which Importa splits back into two
            ' characters.
            WritePrivateProfileString(strSezione, VB6.Format(indice, "") & " - " & GetLocaleString(IDLingua, "str1933") & " :", VB6.Format(Asc(Left(ev, 1)), "000") & VB6.Format(Asc(Right(ev, 1)), "000"), NomeProFile)
        Next
    End Sub
    ''' <summary>
    ''' Indexes 0 to 14 give the key order shared by Esporta's valori and the reads in Importa.
    ''' </summary>
    Private Function ChiaveIni(ByVal i As Integer) As String
        Dim chiavi() As String = {"Area", "Definita", "Assegnata", "Tipo", "Stato", "Sicurezza", "ModuloUscite", "Morsetto",
            "RitardoAttivazione", "UMRitardoAttivazione", "Durata", "UMDurata", "Manuale", "Esclusa", "IngnoraPartSet"}
        Return chiavi(i)
    End Function
    Public Sub Importa(ByRef NomeProFile As String)
        Dim l_stringa As New VB6.FixedLengthString(6)
        Dim c As Short
        ' strSezione is not rebuilt here, so the section read is the one set by the last read or
        ' write of Numero, even if the file holds a different number.
        mUscita.Numero = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, "str1067"), 1, NomeProFile)
        GetPrivateProfileString(strSezione, GetLocaleString(IDLingua, "str1271"), "", mUscita.Nome, Len(mUscita.Nome) + 1, NomeProFile)
        GetPrivateProfileString(strSezione, GetLocaleString(IDLingua, "str1272"), "", mUscita.Descrizione, Len(mUscita.Descrizione) + 1, NomeProFile)
        ' Absent keys fall back to the constructor's defaults: Area 1, Stato 1, Morsetto 255, and
        ' 0 for the other numbers.
        mUscita.Area = GetPrivateProfileInt(strSezione, ChiaveIni(0), 1, NomeProFile)
        mUscita.Definita = LeggiBooleano(ChiaveIni(1), NomeProFile)
        mUscita.Assegnata = LeggiBooleano(ChiaveIni(2), NomeProFile)
        mUscita.Tipo = GetPrivateProfileInt(strSezione, ChiaveIni(3), 0, NomeProFile)
        mUscita.Stato = GetPrivateProfileInt(strSezione, ChiaveIni(4), 1, NomeProFile)
        mUscita.Sicurezza = GetPrivateProfileInt(strSezione, ChiaveIni(5), 0, NomeProFile)
        mUscita.ModuloUscite = GetPrivateProfileInt(strSezione, ChiaveIni(6), 0, NomeProFile)
        mUscita.Morsetto = GetPrivateProfileInt(strSezione, ChiaveIni(7), 255, NomeProFile)
        mUscita.RitardoAttivazione = GetPrivateProfileInt(strSezione, ChiaveIni(8), 0, NomeProFile)
        mUscita.UMRitardoAttivazione = GetPrivateProfileInt(strSezione, ChiaveIni(9), 0, NomeProFile)
        mUscita.Durata = GetPrivateProfileInt(strSezione, ChiaveIni(10), 0, NomeProFile)
        mUscita.UMDurata = GetPrivateProfileInt(strSezione, ChiaveIni(11), 0, NomeProFile)
        mUscita.Manuale = LeggiBooleano(ChiaveIni(12), NomeProFile)
        mUscita.Esclusa = LeggiBooleano(ChiaveIni(13), NomeProFile)
        mUscita.IngnoraPartSet = LeggiBooleano(ChiaveIni(14), NomeProFile)
        For i As Integer = 0 To 7
            mUscita.EvLinee(i) = GetPrivateProfileInt(strSezione, "EvLinee" & i, 0, NomeProFile)
        Next
        ' c is the count Esporta wrote under the str1411 key. It is 0 when the key is absent, so
        ' no events are read.
        c = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, "str1411"), 0, NomeProFile)
        ' The list is cleared first so that events from before the import do not remain. Each
        ' LetEventiUscita below appends one code and raises the count again.
        mUscita.EventiUscita(0) = 0
        EvUscita = Nothing
        For indice As Short = 0 To c - 1
            ' The six-character buffer takes the six digits. An absent key gives "000000", which
            ' becomes two Chr(0) characters.
            GetPrivateProfileString(strSezione, VB6.Format(indice, "") & " - " & GetLocaleString(IDLingua, "str1933") & " :", "000000", l_stringa.Value, Len(l_stringa.Value) + 1, NomeProFile)
            ' The left three and right three digits are the two codes, and each must fit a Byte
            ' for CByte. Adding through LetEventiUscita marks the output for sending and sets slot
            ' 5 to 0 on every event.
            LetEventiUscita(Chr(CByte(Left(l_stringa.Value, 3))) & Chr(CByte(Right(l_stringa.Value, 3))), True)
        Next
    End Sub
    Private Function LeggiBooleano(ByVal chiave As String, ByRef NomeProFile As String) As Boolean
        Dim valore As String = ""
        GetPrivateProfileString(strSezione, chiave, CStr(False), valore, 0, NomeProFile)
        Return CBool(valore)
    End Function

    ''' <summary>
    ''' Keeps one report row per Numero in rkUscite and one row per linked event in rkUsciteEventi
    ''' (key Numero * 1000 + position).
    ''' </summary>
    Public Sub CreaDBReport()
        Dim NewRecord As Boolean = False
        Dim l_row As DataRow
        With rkUscite.Table
            ' The key is set on every call so that Rows.Find can search by Numero. Calling again
            ' for the same output updates its row instead of adding another.
            .PrimaryKey = New DataColumn() {.Columns("Numero")}
            l_row = .Rows.Find(mUscita.Numero)
            If l_row Is Nothing Then
                l_row = .NewRow()
                NewRecord = True
            End If
            ' IDChar "U" and IdCentrale "Y" are fixed texts and are not taken from mUscita.
            l_row.Item("IDChar") = "U"
            l_row.Item("Numero") = mUscita.Numero
            l_row.Item("IdCentrale") = "Y"
            l_row.Item("Nome") = Trim(mUscita.Nome)
            l_row.Item("Descrizione") = Trim(mUscita.Descrizione)
            l_row.Item("Area") = mUscita.Area
            l_row.Item("Definita") = mUscita.Definita
            l_row.Item("Tipo") = mUscita.Tipo
            l_row.Item("Stato") = mUscita.Stato
            l_row.Item("RitardoAttivazione") = mUscita.RitardoAttivazione
            l_row.Item("Durata") = mUscita.Durata
            l_row.Item("Manuale") = mUscita.Manuale
            l_row.Item("Esclusa") = mUscita.Esclusa
            If NewRecord Then .Rows.Add(l_row)
            rkUscite.UpdateData()
        End With
        With rkUsciteEventi.Table
            .PrimaryKey = New DataColumn() {.Columns("UscitaCodice")}
            For indice As Short = 0 To mUscita.EventiUscita(0) - 1
                Dim ev As String = Left(GetEventiUscita(indice) & Chr(0) & Chr(0), 2)
                NewRecord = False
                ' The row key combines output and position: output 5, event 3 gives 5 * 1000 + 3 =
                ' 5003. Because 1000 is an Integer, the product is computed as an Integer rather
                ' than a Short.
                l_row = .Rows.Find(mUscita.Numero * 1000 + indice)
                If l_row Is Nothing Then
                    l_row = .NewRow()
                    NewRecord = True
                End If
                l_row.Item("UscitaCodice") = mUscita.Numero * 1000 + indice
                l_row.Item("Uscita") = mUscita.Numero
                ' Each character code is formatted with at least two digits and the two are
                ' joined, so codes 193 and 0 give "19300". The width depends on the codes, unlike
                ' Esporta's fixed three digits.
                l_row.Item("Codice") = VB6.Format(Asc(Left(ev, 1)), "00") & VB6.Format(Asc(Right(ev, 1)), "00")
                If NewRecord Then .Rows.Add(l_row)
            Next
            ' UpdateData runs once after all event rows are set, just as rkUscite is updated once
            ' for its single row above.
            rkUsciteEventi.UpdateData()
        End With
    End Sub

End Class
