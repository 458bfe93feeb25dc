' Holds one output of the control panel as a plain data object with no behaviour of its own. The
' constructor fills every field with neutral values, and LoadFromXml then overwrites the fields
' whose elements appear as children of an XML node. IsValidNode tells whether a node carries this
' object's element name, but LoadFromXml does not check the name of the node it is given. The
' properties only store and return their fields, with no range or consistency checks.
Imports System.Xml

Public Class CE64Output

    ''' <summary>
    ''' Fixed tag naming this kind of object; nothing inside this class reads it.
    ''' </summary>
    Public Const ObjectType As String = "OUTPUT"
    Private sIDChar As String
    Private iNumero As Integer
    Private sNome As String
    Private sDescrizione As String
    Private iModuloUscite As Integer 'solo lettura dalla centrale.
    Private iMorsetto As Integer    'solo lettura dalla centrale
    Private lPartizione As Long
    Private iArea As Integer
    Private bDefinita As Boolean 'solo lettura dalla centrale. Indica che il morsetto è previsto come scheda di espansione.
    Private bAssegnata As Boolean 'solo lettura dalla centrale. Indica che il morsetto è presente fisicamente. Se I Definita è True ed Assegnata è false, allora manca fisicamente la scheda di espansione sul BUS.
    Private btTipo As Byte
    Private btStato As Byte
    Private btSicurezza As Byte
    Private iRitardoAttivazione As Integer
    Private btUMRitardoAttivazione As Byte
    Private iDurata As Integer
    Private btUMDurata As Byte
    Private bManuale As Boolean
    Private bIgnoraTempoPartSet As Boolean
    ''' <summary>
    ''' One byte per line-event slot. Defaults sizes this array to 8 entries, but the setter stores
    ''' an array of any length, or Nothing, as given.
    ''' </summary>
    Private btEvLinee As Byte()
    ''' <summary>
    ''' One integer per anomaly-event slot. Defaults sizes this array to 16 entries, and the setter
    ''' places no limit on what is stored.
    ''' </summary>
    Private iEvAnomalie As Integer()
    'parametri calcolati in fase di aggiornamento stato/anomali
    Private bEsclusa As Boolean

    ''' <summary>
    ''' Calling Defaults here means a new instance never holds Nothing in its strings or arrays. Any
    ''' element missing from the XML therefore still reads as empty, zero or False after loading.
    ''' </summary>
    Public Sub New()
        Defaults()
    End Sub

    Public Property IDChar() As String
        Get
            Return sIDChar
        End Get
        Set(ByVal value As String)
            sIDChar = value
        End Set
    End Property


    Public Property Numero() As Integer
        Get
            Return iNumero
        End Get
        Set(ByVal value As Integer)
            iNumero = value
        End Set
    End Property

    Public Property Nome() As String
        Get
            Return sNome
        End Get
        Set(ByVal value As String)
            sNome = value
        End Set
    End Property

    Public Property Descrizione() As String
        Get
            Return sDescrizione
        End Get
        Set(ByVal value As String)
            sDescrizione = value
        End Set
    End Property
    Public Property Partizione() As Long
        Get
            Return lPartizione
        End Get
        Set(ByVal Value As Long)
            lPartizione = Value
        End Set
    End Property
    Public Property Area() As Integer
        Get
            Return iArea
        End Get
        Set(ByVal Value As Integer)
            iArea = Value
        End Set
    End Property
    Public Property Definita() As Boolean
        Get
            Return bDefinita
        End Get
        Set(ByVal Value As Boolean)
            bDefinita = Value
        End Set
    End Property
    Public Property Assegnata() As Boolean
        Get
            Return bAssegnata
        End Get
        Set(ByVal Value As Boolean)
            bAssegnata = Value
        End Set
    End Property
    Public Property Tipo() As Byte
        Get
            Return btTipo
        End Get
        Set(ByVal Value As Byte)
            btTipo = Value
        End Set
    End Property
    Public Property Morsetto() As Integer
        Get
            Return iMorsetto
        End Get
        Set(ByVal Value As Integer)
            iMorsetto = Value
        End Set
    End Property
    Public Property ModuloUscite() As Integer
        Get
            Return iModuloUscite
        End Get
        Set(ByVal Value As Integer)
            iModuloUscite = Value
        End Set
    End Property
    Public Property Stato() As Byte
        Get
            Return btStato
        End Get
        Set(ByVal Value As Byte)
            btStato = Value
        End Set
    End Property
    Public Property Sicurezza() As Byte
        Get
            Return btSicurezza
        End Get
        Set(ByVal Value As Byte)
            btSicurezza = Value
        End Set
    End Property
    Public Property RitardoAttivazione() As Integer
        Get
            Return iRitardoAttivazione
        End Get
        Set(ByVal Value As Integer)
            iRitardoAttivazione = Value
        End Set
    End Property
    Public Property UMRitardoAttivazione() As Byte
        Get
            Return btUMRitardoAttivazione
        End Get
        Set(ByVal Value As Byte)
            btUMRitardoAttivazione = Value
        End Set
    End Property
    Public Property Durata() As Integer
        Get
            Return iDurata
        End Get
        Set(ByVal Value As Integer)
            iDurata = Value
        End Set
    End Property
    Public Property UMDurata() As Byte
        Get
            Return btUMDurata
        End Get
        Set(ByVal Value As Byte)
            btUMDurata = Value
        End Set
    End Property
    Public Property Manuale() As Boolean
        Get
            Return bManuale
        End Get
        Set(ByVal Value As Boolean)
            bManuale = Value
        End Set
    End Property
    Public Property IgnoraTempoPartSet() As Boolean
        Get
            Return bIgnoraTempoPartSet
        End Get
        Set(ByVal Value As Boolean)
            bIgnoraTempoPartSet = Value
        End Set
    End Property
    ''' <summary>
    ''' Returns the stored array itself rather than a copy, so a caller writing into it changes this
    ''' object's state.
    ''' </summary>
    Public Property EvLinee() As Byte()
        Get
            Return btEvLinee
        End Get
        Set(ByVal Value As Byte())
            btEvLinee = Value
        End Set
    End Property
    Public Property EvAnomalie() As Integer()
        Get
            Return iEvAnomalie
        End Get
        Set(ByVal Value As Integer())
            iEvAnomalie = Value
        End Set
    End Property
    Public Property Esclusa() As Boolean 'Valore impostato in ESCL dopo impostazione degli STATI/ANOMALI
        Get
            Return bEsclusa
        End Get
        Set(ByVal Value As Boolean)
            bEsclusa = Value
        End Set
    End Property
    ''' <summary>
    ''' Resets every field, including Esclusa, to empty, zero or False, and replaces both event
    ''' arrays with new zero-filled ones.
    ''' </summary>
    Private Sub Defaults()

        sIDChar = String.Empty
        iNumero = 0
        sNome = String.Empty
        sDescrizione = String.Empty
        iModuloUscite = 0
        iMorsetto = 0
        lPartizione = 0
        iArea = 0
        bDefinita = False
        bAssegnata = False
        btTipo = 0
        btStato = 0
        btSicurezza = 0
        iRitardoAttivazione = 0
        btUMRitardoAttivazione = 0
        iDurata = 0
        btUMDurata = 0
        bManuale = False
        bIgnoraTempoPartSet = False
        bEsclusa = False

        EvLinee = New Byte(7) {}  'Da 0-7 = 8
        EvAnomalie = New Integer(15) {}  'Da 0/15 = 16

    End Sub
    ''' <summary>
    ''' Compares the element name exactly and case-sensitively, so "uscita" returns False. A
    ''' prefixed name such as "x:USCITA" also returns False, because XmlNode.Name includes the
    ''' prefix.
    ''' </summary>
    Public Shared Function IsValidNode(ByVal node As XmlNode) As Boolean
        If node.Name = "USCITA" Then Return True Else Return False
    End Function
    ''' <summary>
    ''' Walks the direct children of root once, in document order, and maps each element name to a
    ''' field. It returns True only when every child was handled, and False as soon as a conversion
    ''' throws. If an element repeats, its last value wins, and fields with no element keep their
    ''' current values. For example, &lt;Tipo&gt;300&lt;/Tipo&gt; makes Convert.ToByte throw
    ''' OverflowException: the loop stops, children before Tipo stay applied and those after it are
    ''' skipped.
    ''' </summary>
    Public Function LoadFromXml(ByVal root As XmlNode)

        Dim sNodeValue As String = String.Empty
        ' Declared as Object, so the caller receives a boxed Boolean.
        Dim bRet As Object = False

        Try

            ' ChildNodes also contains text and comment nodes. Their names, such as "#text", match
            ' no case below and are passed over.
            For Each n As XmlNode In root.ChildNodes

                sNodeValue = n.Name
                Select Case n.Name
                    Case "IDChar"
                        IDChar = n.InnerText
                    Case "Nome"
                        Nome = n.InnerText
                    Case "Definita"
                        ' Convert.ToBoolean on a string accepts only "True" or "False", in any
                        ' letter case. Text such as "1", or an empty element, throws
                        ' FormatException and ends the load early.
                        Definita = Convert.ToBoolean(n.InnerText)
                    Case "Descrizione"
                        Descrizione = n.InnerText
                    Case "ModuloUscite"
                        ' An empty or non-numeric element throws FormatException here, and the
                        ' same applies to the other integer fields.
                        ModuloUscite = Convert.ToInt32(n.InnerText)
                    Case "Numero"
                        Numero = Convert.ToInt32(n.InnerText)
                    Case "Partizione"
                        ' Read as a 64-bit value, so partition values beyond the Int32 range are
                        ' kept intact.
                        Partizione = Convert.ToInt64(n.InnerText)
                    Case "Area"
                        Area = Convert.ToInt32(n.InnerText)
                    Case "Tipo"
                        ' Values outside 0 to 255 throw OverflowException here, as they do for
                        ' Stato, Sicurezza and both unit fields.
                        Tipo = Convert.ToByte(n.InnerText)
                    Case "Morsetto"
                        Morsetto = Convert.ToInt32(n.InnerText)
                    Case "Stato"
                        Stato = Convert.ToByte(n.InnerText)
                    Case "Sicurezza"
                        Sicurezza = Convert.ToByte(n.InnerText)
                    Case "RitardoAttivazione"
                        RitardoAttivazione = Convert.ToInt32(n.InnerText)
                    Case "UMRitardoAttivazione"
                        UMRitardoAttivazione = Convert.ToByte(n.InnerText)
                    Case "Durata"
                        Durata = Convert.ToInt32(n.InnerText)
                    Case "UMDurata"
                        UMDurata = Convert.ToByte(n.InnerText)
                    Case "EvLinee"
                    Case "EvAnomalie"
                    Case "Esclusa"
                        ' Esclusa is taken from the XML when present, in addition to being set
                        ' through its property.
                        Esclusa = Convert.ToBoolean(n.InnerText)
                    Case "Manuale"
                        Manuale = Convert.ToBoolean(n.InnerText)

                End Select
            Next
            ' Reached only when no conversion threw.
            bRet = True

        Catch ex As Exception
            Dim sExcp As String = ex.Message
        End Try

        Return bRet

    End Function

End Class
