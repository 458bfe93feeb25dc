' Models a CT-BUS dialler expansion module as a CModuloEsterno that owns a CDialler, a keyed
' Collection of CCanale channels and a keyed Collection of CConnessione connections. A constructor
' sets Tipo first, because Class_Initialize_Renamed reads it to size and fill both collections
' with defaults. The pending-send flag is an OR over the module and all its children, and setting
' it pushes the value down to each of them. Salva writes a MODULO_CTBUS XML element and lets the
' dialler, present channels and defined connections write beneath it, summing their returned
' sizes. StringaEvento turns a raw event record into a localised line of log text.
Option Strict Off
Option Explicit On

Friend Class CCTBUS
    Inherits CModuloEsterno
    Public Const XML_TAG_CTBUS As String = "MODULO_CTBUS"
    Public Const XML_TAG_DIALLER_MPE As String = "DIALLER_MPE"
    Public Const XML_TAG_CANALI As String = "CANALI"
    Public Const XML_TAG_CONNESSIONI As String = "CONNESSIONI"

    ''' <summary>
    ''' Channels are keyed "N" plus a two-digit number ("N01", "N02", ...), and StringaEvento looks
    ''' them up by that key.
    ''' </summary>
    Private mCanali As New Microsoft.VisualBasic.Collection
    ''' <summary>
    ''' Connections are keyed "R" plus a two-digit number, in the same way as channels.
    ''' </summary>
    Private mConnessioni As New Microsoft.VisualBasic.Collection
    ''' <summary>
    ''' Set from Tipo in Class_Initialize_Renamed. It stays 0 for any type not listed there, and
    ''' then no channels are created.
    ''' </summary>
    Private mNMAX_CANALI As Integer
    Private mNMAX_CONN As Integer

    Private strSezione As String


    ''' <summary>
    ''' Pack:=1 with a fixed 215-byte array gives a record length of 215, which
    ''' Class_Initialize_Renamed checks.
    ''' </summary>
    <System.Runtime.InteropServices.StructLayout(System.Runtime.InteropServices.LayoutKind.Sequential, Pack:=1)> _
    Private Structure rkModProCT
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=215)> _
        <VBFixedArray(214)> Public [Void]() As Byte 'riducenti

        Public Sub init(ByVal valueObject As rkModProVOCT)
        End Sub
    End Structure

    ''' <summary>
    ''' Its XML helpers write the MODULO_CTBUS element that Salva uses as the parent for every child
    ''' section.
    ''' </summary>
    Private Structure rkModProVOCT
        Public ToBeSend As Boolean


        Public Sub init(ByVal record As CModuloEsterno.rkModPro)

        End Sub
        Public Sub SaveXml(ByVal xmodules As System.Xml.XmlNode)
            Dim LclParent As System.Xml.XmlNode = PrepareXmlHeader(xmodules)
            If LclParent Is Nothing Then Exit Sub
            SaveBaseXml(xmodules, LclParent)
        End Sub
        ''' <summary>
        ''' Returns Nothing when no parent node is given, and SaveXml then writes nothing.
        ''' </summary>
        Public Function PrepareXmlHeader(ByVal xmodules As System.Xml.XmlNode) As System.Xml.XmlNode
            If xmodules Is Nothing Then Return Nothing
            Dim LclParent As System.Xml.XmlNode = xmodules.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, XML_TAG_CTBUS, "")
            xmodules.AppendChild(LclParent)
            Return LclParent
        End Function
        Public Sub SaveBaseXml(ByVal xmodules As System.Xml.XmlNode, ByVal parent As System.Xml.XmlNode)
            If parent Is Nothing Then Exit Sub
            Dim xnode As System.Xml.XmlNode = parent.OwnerDocument.CreateNode(System.Xml.XmlNodeType.Element, "IDChar", "")
            xnode.InnerText = "d".ToString
            parent.AppendChild(xnode)
        End Sub
        ''' <summary>
        ''' Recognises a node only by its element name matching XML_TAG_CTBUS.
        ''' </summary>
        Public Shared Function IsValidNode(ByVal node As System.Xml.XmlNode) As Boolean
            If node.Name = XML_TAG_CTBUS Then Return True
            Return False
        End Function
    End Structure

    Private mModProCT As rkModProVOCT

    Private mDialler As New CDialler(mParent)

    Private mImgIndex As Integer = 20
    ''' <summary>
    ''' The members take the implicit values 0 to 12 and are compared with the first byte of an
    ''' event record. RT_WR_EVENT_NUM_OF equals the count of the twelve kinds before it.
    ''' </summary>
    Public Enum EvCTBus
        RT_WR_EVENT_CALL_RESULT
        RT_WR_EVENT_CHANNEL_IN_ALARM
        RT_WR_EVENT_CHANNEL_IN_TEST
        RT_WR_EVENT_REMOTE_TLG_DTMF
        RT_WR_EVENT_FALSE_CODE
        RT_WR_EVENT_RX_SMS
        RT_WR_EVENT_SMS_OUT
        RT_WR_EVENT_TLCM_CH_ACTIVE
        RT_WR_EVENT_PSTN_LINE_LOST
        RT_WR_EVENT_PSTN_LINE_OK
        RT_WR_EVENT_GSM_LINE_LOST
        RT_WR_EVENT_GSM_LINE_OK
        RT_WR_EVENT_NUM_OF
    End Enum

    ''' <summary>
    ''' Nineteen flags, indices 0 to 18, all cleared by Class_Initialize_Renamed.
    ''' </summary>
    Public TobeSent_Nomi() As Boolean


    Public Sub New(ByVal m As CModuloEsterno, ByVal parent As CCentrale)
        MyBase.New(m, parent)
        ' possible solo supporre CTBUS Base
        Tipo = modCE64.MPEType.CT_BUS
        ' Defaults are built only when the source module has a different type. Otherwise the
        ' collections start empty here and are filled through AddCanale and AddConnessione.
        If m.Tipo <> Tipo Then Class_Initialize_Renamed()
        mDialler.Numero = m.Numero
    End Sub
    Public Sub New(ByVal m As CModuloEsterno, ByVal parent As CCentrale, ByVal tipo As Byte)
        MyBase.New(m, parent)
        ' possible solo supporre CTBUS Base
        Me.Tipo = tipo
        If m.Tipo <> Me.Tipo Then Class_Initialize_Renamed()
        mDialler.Numero = m.Numero
    End Sub
    Public Sub New(ByVal parent As CCentrale)
        MyBase.New(parent)
        ' possible solo supporre CTBUS Base
        Tipo = modCE64.MPEType.CT_BUS
        Class_Initialize_Renamed()
    End Sub

    Private Sub Class_Initialize_Renamed()
        Dim LclModPro As rkModProCT, i As Integer
        Dim k As Byte, l As Byte

        ' Shows a message box, without stopping, if the record structure's length is not the
        ' expected 215 bytes.
        If Len(LclModPro) <> 215 Then MessageBox.Show(Me.ToString & " record size invalid " & Len(LclModPro))

        MyBase.ToBeSent = False
        ' Plain and FULL CT-BUS get 32 channels. The GSM variants get 40. Both get 64 connections.
        Select Case Tipo
            Case modCE64.MPEType.CT_BUS, modCE64.MPEType.CT_BUS_FULL
                mNMAX_CANALI = 32
                mNMAX_CONN = 64
            Case modCE64.MPEType.CT_BUS_GSM, modCE64.MPEType.CT_BUS_GSM_ONLY
                mNMAX_CANALI = 40
                mNMAX_CONN = 64
        End Select

        ReDim TobeSent_Nomi(18)
        For i = 0 To 18
            TobeSent_Nomi(i) = False
        Next i


        Dim objCanale As CCanale
        With mDialler
            .Prefisso = 32
            .IndCentrale = 1
            .NumeroSicurezza = Chr(255)
            ' All eight connection mask bytes are set to &HFF, so every one of the 64 connections
            ' created below starts as defined.
            For i = 1 To 8
                .Connessioni(i) = &HFF
            Next i
            If Tipo = modCE64.MPEType.CT_BUS_GSM_ONLY Then
                .Opzioni(1) = &H86
                ' The mask &HE7 clears bits 3 and 4, and OR &H18 then sets both of them, so the
                ' other bits of OpzioniArea keep their values.
                .OpzioniArea = (.OpzioniArea And &HE7) Or &H18
            Else
                .Opzioni(1) = &H87
            End If


            .Opzioni(2) = &H10
            .Opzioni(3) = &H9F
            .Numero = MyBase.Numero
        End With
        ' Each channel is numbered from 1, assigned to area 1 and this module, and given a
        ' localised name with a two-digit suffix.
        For i = 1 To mNMAX_CANALI
            objCanale = New CCanale(mParent)
            With objCanale
                .Numero = i
                .Area = 1
                .ModuloEsterno = MyBase.Numero
                .Opzioni = &H54

                .Nome = GetLocaleString(IDLingua, "str" & CStr(1346)) & " " & i.ToString("00")
                For k = 0 To 254
                    .Evento(k) = 0
                Next k
            End With
            mCanali.Add(objCanale, "N" & i.ToString("00"))
        Next i

        Dim objConnessione As CConnessione
        For i = 1 To mNMAX_CONN
            ' Maps connection i to byte k and bit l of the dialler mask. For example, i = 10 gives
            ' k = 2 and l = 1, so Definita tests bit 1 of Connessioni(2).
            k = CByte((i - 1) \ 8 + 1)
            l = CByte((i - 1) Mod 8)
            objConnessione = New CConnessione(mParent)
            With objConnessione
                .Area = 0
                .Numero = i
                .ModuloEsterno = MyBase.Numero
                .Nome = GetLocaleString(IDLingua, "str" & CStr(1345)) & " " & i.ToString("00")
                .Definita = (mDialler.Connessioni(k) And (2 ^ l)) = (2 ^ l)
                .Opzioni(1) = 0
                .Opzioni(2) = 0
                .Opzioni(3) = 0
                .Opzioni(4) = 0
                .NumeroTelefonico = Space(30)
            End With
            mConnessioni.Add(objConnessione, "R" & i.ToString("00"))
        Next i

    End Sub

    Public ReadOnly Property Canali() As Microsoft.VisualBasic.Collection
        Get
            Canali = mCanali
        End Get
    End Property
    Public ReadOnly Property Connessioni() As Microsoft.VisualBasic.Collection
        Get
            Connessioni = mConnessioni
        End Get
    End Property
    Public Property Dialler() As CDialler
        Get
            Return mDialler
        End Get
        Set(ByVal Value As CDialler)
            ' Copies the given dialler's data into the existing instance through init, so the
            ' reference held here never changes.
            mDialler.init(Value)
        End Set
    End Property
    Public ReadOnly Property NMAX_CANALI() As Integer
        Get
            NMAX_CANALI = mNMAX_CANALI
        End Get
    End Property
    Public ReadOnly Property NMAX_CONN() As Integer
        Get
            NMAX_CONN = mNMAX_CONN
        End Get
    End Property

    ''' <summary>
    ''' The getter is True if the module itself or any channel, connection or the dialler has a
    ''' pending send.
    ''' </summary>
    Public Overrides Property ToBeSent() As Boolean
        Get
            Dim objCanale As CCanale, objCon As CConnessione, b1 As Boolean
            b1 = MyBase.ToBeSent
            For Each objCanale In mCanali
                If objCanale.ToBeSend Then b1 = True
            Next
            For Each objCon In mConnessioni
                If objCon.ToBeSend Then b1 = True
            Next
            If mDialler.ToBeSend Then b1 = True
            Return b1
        End Get
        Set(ByVal Value As Boolean)
            Dim objCanale As CCanale, objCon As CConnessione
            MyBase.ToBeSent = Value
            For Each objCanale In mCanali
                objCanale.ToBeSend = Value
            Next
            For Each objCon In mConnessioni
                objCon.ToBeSend = Value
            Next
            mDialler.ToBeSend = Value
        End Set
    End Property
    ''' <summary>
    ''' Scans in collection order and returns the first channel whose Presente is 0, or Nothing if
    ''' all are present.
    ''' </summary>
    Public ReadOnly Property PrimoCanaleNonAttivo() As CCanale
        Get
            Dim objCanale As CCanale
            PrimoCanaleNonAttivo = Nothing
            For Each objCanale In mCanali
                If objCanale.Presente = 0 Then
                    PrimoCanaleNonAttivo = objCanale
                    Exit For
                End If
            Next objCanale

        End Get
    End Property

    Public Overrides Property Numero() As Byte
        Get
            Numero = MyBase.Numero
        End Get
        Set(ByVal Value As Byte)
            mModPro.Numero = Value
            mDialler.Numero = Value
        End Set
    End Property
    Public Overrides ReadOnly Property ImgIndex() As Integer
        Get
            Return mImgIndex
        End Get
    End Property

    ''' <summary>
    ''' Both names are padded with spaces to 13 characters.
    ''' </summary>
    Public Overrides Function GetDafaultModuleName() As String
        Select Case Tipo
            Case modCE64.MPEType.CT_BUS_GSM_ONLY
                Return "CT-BUS GSM   "
            Case Else
                Return "CT-BUS       "
        End Select
    End Function

    ''' <summary>
    ''' For the four CT-BUS types, channels numbered up to mNMAX_CANALI become present and any
    ''' higher-numbered channel becomes absent. For any other type, every channel becomes absent.
    ''' </summary>
    Public Sub ImpostaCanali()
        Dim c1 As CCanale
        For Each c1 In mCanali
            Select Case Tipo
                Case modCE64.MPEType.CT_BUS, modCE64.MPEType.CT_BUS_FULL, modCE64.MPEType.CT_BUS_GSM, modCE64.MPEType.CT_BUS_GSM_ONLY
                    If c1.Numero <= mNMAX_CANALI Then
                        c1.Presente = 1
                    Else
                        c1.Presente = 0
                    End If
                Case Else
                    c1.Presente = 0
            End Select
        Next
    End Sub
    ''' <summary>
    ''' Resets presence and definition through ImpostaCanali and ImpostaConnessioni, which each
    ''' already walk their whole collection.
    ''' </summary>
    Public Sub CancellaCanaliEConnessioni()
        Dim C1 As CCanale
        For Each C1 In mCanali
            ImpostaCanali()
        Next
        Dim C2 As CConnessione
        For Each C2 In mConnessioni
            ImpostaConnessioni()
        Next
    End Sub
    ''' <summary>
    ''' For the four CT-BUS types, every connection becomes defined in area 1. For any other type,
    ''' every connection becomes undefined in area 0.
    ''' </summary>
    Public Sub ImpostaConnessioni()
        Dim c2 As CConnessione

        For Each c2 In mConnessioni
            Select Case Tipo
                Case modCE64.MPEType.CT_BUS, modCE64.MPEType.CT_BUS_FULL, modCE64.MPEType.CT_BUS_GSM, modCE64.MPEType.CT_BUS_GSM_ONLY
                    c2.Definita = True
                    c2.Area = 1
                Case Else
                    c2.Definita = False
                    c2.Area = 0
            End Select
        Next

    End Sub
    ''' <summary>
    ''' Replaces an entry under the same key. The replacement is appended, so it moves to the end of
    ''' the collection order.
    ''' </summary>
    Public Sub AddCanale(ByVal LclCanale As CCanale, ByVal Key As String)
        If mCanali.Contains(Key) Then
            mCanali.Remove(Key)
        End If
        mCanali.Add(LclCanale, Key)

    End Sub
    Public Sub AddConnessione(ByVal Lclobj As CConnessione, ByVal Key As String)


        If mConnessioni.Contains(Key) Then
            mConnessioni.Remove(Key)
        End If
        mConnessioni.Add(Lclobj, Key)

    End Sub
    Public Shared Function isTypeCombinatore(ByVal Tipo As modCE64.MPEType) As Boolean
        Select Case Tipo
            Case modCE64.MPEType.CT_BUS, modCE64.MPEType.CT_BUS_FULL, modCE64.MPEType.CT_BUS_GSM, modCE64.MPEType.CT_BUS_GSM_ONLY
                Return True
            Case Else
                Return False
        End Select
    End Function

    ''' <summary>
    ''' Appends an empty child element with the given tag and returns it, or Nothing when the parent
    ''' is Nothing.
    ''' </summary>
    Private Function XmlHeader(ByVal xmodules As System.Xml.XmlNode, ByVal stringa As String) As System.Xml.XmlNode
        If xmodules Is Nothing Then Return Nothing
        Dim LclParent As System.Xml.XmlNode = xmodules.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, stringa, "")
        xmodules.AppendChild(LclParent)
        Return LclParent
    End Function
    ''' <summary>
    ''' Salva works as a running file offset. It starts at pos plus the base record size, and each
    ''' child is told the current offset and adds its own size. Subtracting pos at the end returns
    ''' the total size. For example, with pos = 100, a base of 215 and a dialler of 50, the dialler
    ''' is called at 315 and the function returns 265.
    ''' </summary>
    Public Overrides Function Salva(ByVal FileNr As Short, ByVal pos As Integer, ByVal xmlParentNode As System.Xml.XmlNode) As Integer


        Dim objConnessione As CConnessione
        Dim objCanale As CCanale
        Dim xmlChildNode As System.Xml.XmlNode

        'writing CTBUS record
        xmlBaseNode = mModProCT.PrepareXmlHeader(xmlParentNode)
        Salva = pos + MyBase.Salva(FileNr, pos, xmlParentNode)
        mModProCT.SaveBaseXml(xmlParentNode, xmlBaseNode)

        xmlChildNode = XmlHeader(xmlBaseNode, XML_TAG_DIALLER_MPE)
        mDialler.XNode = xmlChildNode
        Salva += mDialler.Salva(FileNr, Salva, xmlParentNode)

        ' The CANALI and CONNESSIONI containers are always created, even if nothing qualifies to
        ' be written into them.
        xmlChildNode = XmlHeader(xmlBaseNode, XML_TAG_CANALI)
        For Each objCanale In mCanali
            ' Only channels marked present are written, and only defined connections are written
            ' further down.
            If objCanale.Presente Then
                objCanale.XNode = xmlChildNode
                Salva += objCanale.Salva(FileNr, Salva, xmlParentNode)
            End If

        Next objCanale

        xmlChildNode = XmlHeader(xmlBaseNode, XML_TAG_CONNESSIONI)
        For Each objConnessione In mConnessioni
            If objConnessione.Definita Then
                objConnessione.XNode = xmlChildNode
                Salva += objConnessione.Salva(FileNr, Salva, xmlParentNode)
            End If

        Next objConnessione
        Salva = Salva - pos

    End Function

    Public Overrides Sub Esporta(ByRef NomeProFile As String)
    End Sub

    Public Overrides Sub Importa(ByRef NomeProFile As String)
    End Sub

    Public Overrides Function LoadFromXml(ByVal root As System.Xml.XmlNode) As Boolean
        Return False
    End Function
    ''' <summary>
    ''' The tree key is "W" plus a two-digit number. The display text gets the same prefix only when
    ''' the number is below Costanti.NMAX_MPE.
    ''' </summary>
    Public Overrides Sub AggiungiNodo(ByRef tvwCorr As TreeView, ByRef Radice As TreeNode)
        Dim nodX As TreeNode
        Dim str As String, strNome As String
        If Presente Then
            str = "W" & MyBase.Numero.ToString("00")
            strNome = Trim(Nome)
            If MyBase.Numero < Costanti.NMAX_MPE Then strNome = "W" & MyBase.Numero.ToString("00") & ": " & strNome
            nodX = Radice.Nodes.Add(str, strNome, mImgIndex)

            ' Adding the module to the tree also marks its channels present and its connections
            ' defined for the current type.
            ImpostaCanali()
            ImpostaConnessioni()
        End If
    End Sub
    ''' <summary>
    ''' The base removal runs first, and only a module still marked Presente then has its channels
    ''' and connections reset.
    ''' </summary>
    Public Overrides Sub EliminaNodo(ByRef tvwCorr As TreeView, ByRef Radice As TreeNode)

        MyBase.EliminaNodo(tvwCorr, Radice)


        If Presente Then
            CancellaCanaliEConnessioni()
        End If
    End Sub
    ''' <summary>
    ''' The report is built in this order: base module, then dialler, then channels and connections
    ''' in collection order.
    ''' </summary>
    Public Overrides Sub CreaDBReport()
        Dim objCanale As CCanale, objConnessione As CConnessione
        MyBase.CreaDBReport()

        mDialler.CreaDBReport()
        For Each objCanale In mCanali
            objCanale.CreaDBReport()
        Next

        For Each objConnessione In mConnessioni
            objConnessione.CreaDBReport()
        Next

    End Sub

    ''' <summary>
    ''' Evento.Tipo(0) selects the event kind, and Tipo(1) is a zero-based channel or connection
    ''' index. A module type outside the four CT-BUS types returns a single generic localised text.
    ''' </summary>
    Public Overrides Function StringaEvento(ByVal Evento As frmEventi.MEM_EV_Struct) As String
        Dim str1 As String = ""
        Dim CC1 As CConnessione = Nothing
        Dim CN1 As CCanale = Nothing
        Select Case Tipo
            Case modCE64.MPEType.CT_BUS, modCE64.MPEType.CT_BUS_FULL, modCE64.MPEType.CT_BUS_GSM_ONLY, modCE64.MPEType.CT_BUS_GSM
                Select Case Evento.Tipo(0)
                    Case EvCTBus.RT_WR_EVENT_CALL_RESULT
                        str1 = str1 & GetLocaleString(IDLingua, "str" & CStr(8089))
                        Try
                            ' Tipo(1) = 4 looks up key "R05". A missing key raises an exception,
                            ' which is caught so the name is just left out.
                            CC1 = mConnessioni("R" & CInt(Evento.Tipo(1) + 1).ToString("00"))
                        Catch ex As Exception
                            CC1 = Nothing
                        End Try
                        If Not CC1 Is Nothing Then str1 = str1 & " - " & CC1.Nome.Replace(Chr(0), "") & " "
                        str1 = str1 & " "
                        ' Each bit of Tipo(2), from bit 0 to bit 6, appends one letter in the
                        ' order T, A, C, O, P, G, D. For example, 5 gives "TC".
                        If (Evento.Tipo(2) And 1) = 1 Then str1 = str1 & "T"
                        If (Evento.Tipo(2) And 2) = 2 Then str1 = str1 & "A"
                        If (Evento.Tipo(2) And 4) = 4 Then str1 = str1 & "C"
                        If (Evento.Tipo(2) And 8) = 8 Then str1 = str1 & "O"
                        If (Evento.Tipo(2) And 16) = 16 Then str1 = str1 & "P"
                        If (Evento.Tipo(2) And 32) = 32 Then str1 = str1 & "G"
                        If (Evento.Tipo(2) And 64) = 64 Then str1 = str1 & "D"
                    Case EvCTBus.RT_WR_EVENT_CHANNEL_IN_ALARM
                        str1 = str1 & GetLocaleString(IDLingua, "str" & CStr(5028))
                        Try
                            CN1 = mCanali("N" & CInt(Evento.Tipo(1) + 1).ToString("00"))
                        Catch ex As Exception
                            CN1 = Nothing
                        End Try
                        If Not CN1 Is Nothing Then str1 = str1 & " - " & CN1.Nome.Replace(Chr(0), "")
                    Case EvCTBus.RT_WR_EVENT_CHANNEL_IN_TEST
                        str1 = str1 & GetLocaleString(IDLingua, "str" & CStr(5029))
                        Try
                            CN1 = mCanali("N" & CInt(Evento.Tipo(1) + 1).ToString("00"))
                        Catch ex As Exception
                            CN1 = Nothing
                        End Try
                        If Not CN1 Is Nothing Then str1 = str1 & " - " & CN1.Nome.Replace(Chr(0), "")
                    Case EvCTBus.RT_WR_EVENT_REMOTE_TLG_DTMF
                        str1 = str1 & GetLocaleString(IDLingua, "str" & CStr(5027))
                        ' Only sub-codes 2, 3 and 5 add a detail. Any other value leaves just the
                        ' base text.
                        Select Case Evento.Tipo(1)
                            Case 2
                                str1 = str1 & " - " & GetLocaleString(IDLingua, "str" & CStr(1289)) & " " & GetLocaleString(IDLingua, "str" & CStr(1312))
                            Case 3
                                str1 = str1 & " - " & GetLocaleString(IDLingua, "str" & CStr(1307))
                            Case 5
                                str1 = str1 & " - " & GetLocaleString(IDLingua, "str" & CStr(1305))
                        End Select
                    Case EvCTBus.RT_WR_EVENT_FALSE_CODE
                        str1 = str1 & GetLocaleString(IDLingua, "str" & CStr(5266))
                    Case EvCTBus.RT_WR_EVENT_RX_SMS
                        str1 = str1 & "SMS In"
                    Case EvCTBus.RT_WR_EVENT_SMS_OUT
                        str1 = str1 & "SMS Out"
                        Try
                            CC1 = mConnessioni("R" & CInt(Evento.Tipo(1) + 1).ToString("00"))
                        Catch ex As Exception
                            CC1 = Nothing
                        End Try
                        If Not CC1 Is Nothing Then str1 = str1 & " - " & CC1.Nome.Replace(Chr(0), "")

                    Case EvCTBus.RT_WR_EVENT_TLCM_CH_ACTIVE
                        str1 = str1 & GetLocaleString(IDLingua, "str" & CStr(1346)) & " " & GetLocaleString(IDLingua, "str" & CStr(8090))
                        Try
                            CN1 = mCanali("N" & CInt(Evento.Tipo(1) + 1).ToString("00"))
                        Catch ex As Exception
                            CN1 = Nothing
                        End Try
                        If Not CN1 Is Nothing Then str1 = str1 & " - " & CN1.Nome.Replace(Chr(0), "")
                    Case EvCTBus.RT_WR_EVENT_PSTN_LINE_LOST
                        str1 = str1 & GetLocaleString(IDLingua, "str" & CStr(8091)) & " " & GetLocaleString(IDLingua, "str" & CStr(1053)) & " PSTN"
                    Case EvCTBus.RT_WR_EVENT_PSTN_LINE_OK
                        str1 = str1 & GetLocaleString(IDLingua, "str" & CStr(1528)) & " " & GetLocaleString(IDLingua, "str" & CStr(1053)) & " PSTN"
                    Case EvCTBus.RT_WR_EVENT_GSM_LINE_LOST
                        str1 = str1 & GetLocaleString(IDLingua, "str" & CStr(7079))
                    Case EvCTBus.RT_WR_EVENT_GSM_LINE_OK
                        str1 = str1 & GetLocaleString(IDLingua, "str" & CStr(7078))
                End Select

            Case Else
                str1 = str1 & GetLocaleString(IDLingua, "str" & CStr(8097))

        End Select
        Return str1

    End Function


End Class
