Friend Class CModuloWL
    Inherits CModuloEsterno

#Region "Module structures and constants"
    ''' <summary>
    ''' Fixed binary layout written by FilePut in Salva and read by FileGet in Carica. Pack:=1 and
    ''' the fixed arrays give 1+1+2+6+4+201 = 215 bytes, which is the size Class_Initialize_Renamed
    ''' checks with Len. Adding or resizing a field changes the record length and shifts every later
    ''' record in existing project files.
    ''' </summary>
    <System.Runtime.InteropServices.StructLayout(System.Runtime.InteropServices.LayoutKind.Sequential, Pack:=1)> _
    Private Structure rkModProWL
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedArray(0)> Public IDChar() As Byte
        Public MPE_Nr As Byte
        ''' <summary>
        ''' Stored here as a two-byte Short but as a Boolean in rkModProVOWL; the two init methods
        ''' convert between them through modMain helpers.
        ''' </summary>
        Public InternalModule As Short
        Public Modello As Byte
        Public Supervisione As Byte
        Public NumeroSensori As Byte
        Public NumeroUscite As Byte
        Public NumeroTelecomandi As Byte
        Public NumeroTastiere As Byte
        ''' <summary>
        ''' Four bytes, indexes 0 to 3. leggiCommonConf and ScriviCommonConf transfer all four,
        ''' while SaveBaseXml and HouseAddressString render only indexes 1 to 3.
        ''' </summary>
        <VBFixedArray(3)> Public HouseAddress() As Byte
        ''' <summary>
        ''' Padding that brings the record to 215 bytes; no member of this class reads or writes it.
        ''' </summary>
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=201), VBFixedArray(200)> Public Void() As Byte
        ''' <summary>
        ''' Builds the file record from the in-memory form; Salva calls it on a fresh record just
        ''' before FilePut.
        ''' </summary>
        Public Sub init(ByVal valueObject As CModuloWL.rkModProVOWL)
            IDChar = modMain.StringToBytesArray(valueObject.IDChar)
            MPE_Nr = valueObject.MPE_Nr
            InternalModule = modMain.BooleanToUInt16(valueObject.InternalModule)
            Modello = valueObject.Modello
            Supervisione = valueObject.Supervisione
            NumeroSensori = valueObject.NumeroSensori
            NumeroUscite = valueObject.NumeroUscite
            NumeroTelecomandi = valueObject.NumeroTelecomandi
            NumeroTastiere = valueObject.NumeroTastiere
            HouseAddress = valueObject.HouseAddress
        End Sub
    End Structure

    ''' <summary>
    ''' In-memory form of the module record, with a Boolean flag and a string identifier in place of
    ''' the byte fields; it also writes the module's XML element.
    ''' </summary>
    Private Structure rkModProVOWL
        Public IDChar As String
        Public MPE_Nr As Byte
        Public InternalModule As Boolean
        Public Modello As Byte
        Public Supervisione As Byte
        Public NumeroSensori As Byte
        Public NumeroUscite As Byte
        Public NumeroTelecomandi As Byte
        Public NumeroTastiere As Byte
        Public HouseAddress As Byte()
        ''' <summary>
        ''' Allocates HouseAddress; Class_Initialize_Renamed redimensions it to four bytes right
        ''' after calling this.
        ''' </summary>
        Public Sub Initialize()
            ReDim HouseAddress(4)

        End Sub
        ''' <summary>
        ''' Reverse of rkModProWL.init; Carica uses it after FileGet has filled the record.
        ''' </summary>
        Public Sub init(ByVal [record] As CModuloWL.rkModProWL)
            IDChar = modMain.BytesArrayToString([record].IDChar)
            MPE_Nr = [record].MPE_Nr
            InternalModule = modMain.UInt16ToBoolean([record].InternalModule)
            Modello = [record].Modello
            Supervisione = [record].Supervisione
            NumeroSensori = [record].NumeroSensori
            NumeroUscite = [record].NumeroUscite
            NumeroTelecomandi = [record].NumeroTelecomandi
            NumeroTastiere = [record].NumeroTastiere
            HouseAddress = [record].HouseAddress
        End Sub
        ''' <summary>
        ''' Creates the module element and fills it; nothing is written when xmodules is Nothing.
        ''' </summary>
        Public Sub SaveXml(ByVal xmodules As Xml.XmlNode)
            Dim xmodulowl As Xml.XmlNode = PrepareXmlHeader(xmodules)
            If xmodulowl Is Nothing Then Exit Sub
            SaveBaseXml(xmodules, xmodulowl)
        End Sub
        ''' <summary>
        ''' Appends a new MODULO_WIRELESS element under xmodules and returns it so that callers can
        ''' add children. Salva keeps the result in xmlBaseNode for the virtual-module and device
        ''' sections.
        ''' </summary>
        Public Function PrepareXmlHeader(ByVal xmodules As Xml.XmlNode) As Xml.XmlNode
            If xmodules Is Nothing Then Return Nothing
            Dim xModule As Xml.XmlNode = xmodules.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, XML_TAG_MODULO_WL, "")
            xmodules.AppendChild(xModule)
            Return xModule
        End Function
        ''' <summary>
        ''' Writes IDChar, then the house address as six hex digits built from bytes 1 to 3. For
        ''' example, bytes 1 to 3 set to 0A, FF and 01 give "0AFF01"; byte 0 does not appear.
        ''' </summary>
        Public Sub SaveBaseXml(ByVal xmodules As Xml.XmlNode, ByVal parent As Xml.XmlNode)
            Dim xBase As Xml.XmlNode
            If parent Is Nothing Then Exit Sub
            xBase = parent.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "IDChar", "")
            xBase.InnerText = IDChar.ToString
            parent.AppendChild(xBase)
            xBase = parent.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "HouseAddress", "")
            Dim s As String = ""
            For i As Integer = 1 To 3
                s = s & HouseAddress(i).ToString("X2")
            Next
            xBase.InnerText = s
            parent.AppendChild(xBase)
        End Sub
        ''' <summary>
        ''' Matches by element name only; node must not be Nothing, because reading node.Name would
        ''' throw.
        ''' </summary>
        Public Shared Function IsValidNode(ByVal node As Xml.XmlNode) As Boolean
            If node.Name = XML_TAG_MODULO_WL Then
                Return True
            End If
            Return False
        End Function

        Public Function LoadFromXml(ByVal root As Xml.XmlNode) As Boolean
            Dim FullAmmount As String = String.Empty
            LoadFromXml = False
            Try

                For Each m As Xml.XmlNode In root.ChildNodes
                    FullAmmount = m.Name
                Next
                LoadFromXml = True
            Catch ex As Exception
                FullAmmount = ex.Message
            End Try
        End Function
    End Structure

#End Region

#Region "Module generic constants"
    ''' <summary>
    ''' Positions of the virtual modules read from a wireless module, in reading order.
    ''' </summary>
    Public Enum mVirtPos As Byte
        RCKSens = 0
        Sirene = 1
        Sens = 2
        KeypadsDA = 3
    End Enum
    ''' <summary>
    ''' Equals the 6 IN + 1 OUT + 2 spare slots that Class_Initialize_Renamed creates.
    ''' </summary>
    Public Const NMAX_MODULI_VIRTUALI As Integer = 9
    ''' <summary>
    ''' Number of IN virtual slots created at initialization. leggiDeviceNumber queues one read for
    ''' each of indexes 0 to 5, and leggiCommonConf fills their serials from entries 2 to 7.
    ''' </summary>
    Public Const MAX_VIRT_MOD_IN As Integer = 6
    ''' <summary>
    ''' Single OUT slot; leggiCommonConf takes its serial from entry 8.
    ''' </summary>
    Public Const MAX_VIRT_MOD_OUT As Integer = 1
    Public Const MAX_IN_MOD_LINES As Integer = 8

    'Costanti modulo DM463 (vedi modello)
    Public Const NMAX_SENSORI_WIRELESS_HYBRID As Integer = 40 'vedi costanti sensori
    ''' <summary>
    ''' Sensor count of model 1; FixModType also uses this value to recognise model 1 from a
    ''' reported sensor count.
    ''' </summary>
    Public Const NMAX_SENSORI_WIRELESS_MODAUX As Integer = 16 'vedi costanti sensori
    Public Const NMAX_SENSORI_WIRELESS_PRO24 As Integer = 24
    ''' <summary>
    ''' Sensor count of model 4; FixModType maps a reported count of 40 to model 4.
    ''' </summary>
    Public Const NMAX_SENSORI_WIRELESS_PRO40 As Integer = 40
    ''' <summary>
    ''' Upper bound on outputs, applied in the internal case and to counts read by leggiCommonConf.
    ''' </summary>
    Public Const NMAX_USCITE_WIRELESS As Integer = 4
    ''' <summary>
    ''' Cap on remote controls; leggiCommonConf clamps the reported count to it.
    ''' </summary>
    Public Const NMAX_TELECOMANDI_WIRELESS As Integer = 16
    ''' <summary>
    ''' Zero, so SetMaxDevices creates no keypad placeholders for either of the models it handles.
    ''' </summary>
    Public Const NMAX_TASTIERE_WIRELESS As Integer = 0

    Public Const MAX_OUT_MOD_OUTPUTS As Integer = 8

    ''' <summary>
    ''' Element name created by PrepareXmlHeader and checked by IsValidNode.
    ''' </summary>
    Public Const XML_TAG_MODULO_WL As String = "MODULO_WIRELESS"
    Public Const XML_TAG_MODULI_VIRTUALI As String = "MODULI_VIRTUALI"
    Public Const XML_TAG_WLDEVICES As String = "DISPOSITIVI_WIRELESS"

    ''' <summary>
    ''' In this class only the configuration slot is passed to AzzeraCRC, by the Supervisione,
    ''' Numero and Modello setters.
    ''' </summary>
    Public Const MOD_WL_CRC_CFG As Integer = 0
    Public Const MOD_WL_CRC_IN As Integer = 2
    Public Const MOD_WL_CRC_OUT As Integer = 4
    Public Const MOD_WL_CRC_TLC As Integer = 6
    Public Const MOD_WL_CRC_KEY As Integer = 8
#End Region

#Region "Module members, variables and properties"
    Private strSezione As String
    Private mModProWL As rkModProVOWL
    ''' <summary>
    ''' Also serves as the index of the next slot createModule takes, so IN slots are filled from 0
    ''' upward. It is raised by createModule, leggiModVirt and AddLoadedVirtualModule, lowered by
    ''' DestroyModule, and written by ScriviDevNum.
    ''' </summary>
    Private ModulesInNum As Integer ' Numero IN moduli virtuali definiti correntemente
    Private ModulesOutNum As Integer ' Numero OUT moduli virtuali definiti correntemente
    ''' <summary>
    ''' Device placeholders keyed by CWLDevice.LKey and numbered from 1. CreaStruttura rebuilds all
    ''' four lists, and AddLoadedDevice swaps in loaded objects without changing the count.
    ''' </summary>
    Private mSensori As New Collection
    Private mUscite As New Collection
    Private mTelecomandi As New Collection
    Private mTastiere As New Collection
    ''' <summary>
    ''' Virtual slots keyed by their index as a string ("0", "1", ...); GetModuloVirtualeIN/OUT and
    ''' createModule depend on that key form.
    ''' </summary>
    Private ModuliVirtualiIN As New Collection
    Private ModuliVirtualiOUT As New Collection
    ''' <summary>
    ''' Two extra IN-role slots. They are saved and their change flags are checked, but
    ''' GetVirtModule and AddLoadedVirtualModule never reach them.
    ''' </summary>
    Private ModuliVirtualiSPARE As New Collection
    ''' <summary>
    ''' Image list index returned by ImgIndex and used for the module's tree node.
    ''' </summary>
    Private mImgIndex As Integer = 37

#End Region

#Region "Menu string indexes"
    ''' <summary>
    ''' Locale string ids that StringaEvento uses to build event text.
    ''' </summary>
    Public Const EN_MENU_STRING_EVENTO_RC As Integer = 9232
    Public Const EN_MENU_STRING_TASTO_PREMUTO As Integer = 9233
    Public Const EN_MENU_STRING_EVENTO_SIRENA As Integer = 9234
    Public Const EN_MENU_STRING_ALLARME_TAMPER As Integer = 9235
    Public Const EN_MENU_STRING_RIPRISTINO_ALLARME_TAMPER As Integer = 9236
    Public Const EN_MENU_STRING_BATTERIA_BASSA As Integer = 9237
    Public Const EN_MENU_STRING_RIPRISTINO_BATTERIA_BASSA As Integer = 9238
    Public Const EN_MENU_STRING_DISP_PERSO As Integer = 9239
    Public Const EN_MENU_STRING_RIPRISTINO_DISP_PERSO As Integer = 9240
    Public Const EN_MENU_STRING_EVENTO_RESET_MODULO As Integer = 9241
#End Region

    ''' <summary>
    ''' Output event ids. InitTreeEventiUscita uses each value both as the IsEventSet argument and,
    ''' as eight hex digits, in the node key; for example, EWU_DISINSERIMENTO_TOTALE gives
    ''' "EWU_00000002".
    ''' </summary>
    Public Enum WLUEvent As Integer
        EWU_INSERIMENTO_TOTALE = 0
        EWU_INSERIMENTO_PARZIALE
        EWU_DISINSERIMENTO_TOTALE
        EWU_DISINSERIMENTO_PARZIALE
        EWU_ERRORI_BUS
        MAX_EVENTS
    End Enum
    ''' <summary>
    ''' Event codes matched against the first byte of an event record in StringaEvento.
    ''' </summary>
    Public Enum EvModWL As Integer
        RT_WR_EVENT_RC_KEY = 0
        RT_WR_EVENT_SIR_LOW_BAT
        RT_WR_EVENT_SIR_LOW_BAT_R
        RT_WR_EVENT_SIR_LOST
        RT_WR_EVENT_SIR_LOST_R
        RT_WR_EVENT_SIR_TAMPER
        RT_WR_EVENT_SIR_TAMPER_R
        RT_WR_EVENT_MODULE_RESET
        RT_WR_EVENT_NUM_OF
    End Enum


    ''' <summary>
    ''' Each returned name is 13 characters long and space padded; models other than 1 and 4 get
    ''' thirteen question marks.
    ''' </summary>
    Public Overrides Function GetDafaultModuleName() As String
        Select Case mModProWL.Modello
            Case 1
                Return "MOD-WL16     "

            Case 4
                Return "MOD-WL40     "
        End Select
        Return "?????????????"
    End Function
#Region "Initialization routines"
    Public Sub New(ByVal m As CModuloEsterno, ByVal parent As CCentrale, ByVal Modello As Integer)
        MyBase.New(m, parent)
        'Modello to be read from the m object
        mModProWL.Modello = CByte(Modello)
        Tipo = 2
        ' And binds tighter than Or, so the default structure is built when m.Tipo is not 2, or
        ' when m.Tipo differs from Modello and Modello is not 255. Otherwise the device lists and
        ' virtual slots stay empty here. Modello is stored first so that SetMaxDevices, which runs
        ' inside, sizes the lists for it.
        If (m.Tipo <> 2) Or (m.Tipo <> Modello) And (Modello <> 255) Then
            Class_Initialize_Renamed()
        End If
        mModProWL.MPE_Nr = m.Numero
    End Sub

    ''' <summary>
    ''' New module with default configuration. Modello stays 0, so SetMaxDevices matches no model
    ''' case and all device counts stay 0.
    ''' </summary>
    Public Sub New(ByVal parent As CCentrale)
        MyBase.New(parent)
        Tipo = 2
        Class_Initialize_Renamed()
    End Sub
    ''' <summary>
    ''' Sets defaults and creates the nine virtual slots. The Len check compares against the packed
    ''' record size of 215 (1+1+2+6+4+201). A mismatch only shows a message box, and initialization
    ''' continues.
    ''' </summary>
    Private Sub Class_Initialize_Renamed()
        Dim tmpRKprotemanaProWL As rkModProWL
        tmpRKprotemanaProWL = New rkModProWL

        If Len(tmpRKprotemanaProWL) <> 215 Then
            MessageBox.Show(ToString() + " record size invalid " + CStr(Len(tmpRKprotemanaProWL)))
        End If
        mModProWL.Initialize()
        ' Identifier letter; CreaDBReport writes the same letter into the report row.
        mModProWL.IDChar = "w"
        ModulesInNum = 0
        ModulesOutNum = 0
        ' Default supervision code 3, which SetSupervisioneItems and CreaDBReport label as 60
        ' minutes.
        mModProWL.Supervisione = 3
        ReDim mModProWL.HouseAddress(3)
        'crea i moduli virtuali
        Dim i As Integer
        ' Each slot gets its own index, the IN or OUT role and the module number; the collection
        ' key is the index as a string.
        For i = 0 To MAX_VIRT_MOD_IN - 1
            Dim mVirt As New CModuloVirtuale(Me)
            mVirt.Index = CByte(i) 'inizializza l'indice del modulo virtuale nell'array di moduli virtuali
            mVirt.SetIn()
            mVirt.MPE_Number = CByte(mModPro.Numero)
            ModuliVirtualiIN.Add(mVirt, CStr(i))
        Next i
        For i = 0 To MAX_VIRT_MOD_OUT - 1
            Dim mVirt As New CModuloVirtuale(Me)
            mVirt.Index = CByte(i) 'inizializza l'indice del modulo virtuale nell'array di moduli virtuali
            mVirt.SetOut()
            mVirt.MPE_Number = CByte(mModPro.Numero)
            ModuliVirtualiOUT.Add(mVirt, CStr(i))
        Next i
        ' Spare slots also use indexes 0 and 1 and the IN role, so their indexes overlap those of
        ' ModuliVirtualiIN.
        For i = 0 To 1
            Dim mVirt As New CModuloVirtuale(Me)
            mVirt.Index = CByte(i) 'inizializza l'indice del modulo virtuale nell'array di moduli virtuali
            mVirt.SetIn()
            mVirt.MPE_Number = CByte(mModPro.Numero)
            ModuliVirtualiSPARE.Add(mVirt, CStr(i))
        Next i
        ' The record flag and the base-class bInternalModule are reset together; the
        ' InternalModule setter and leggiCommonConf keep them in step the same way.
        mModProWL.InternalModule = False
        bInternalModule = False
        ' Must run last: it derives the device counts from Modello and InternalModule and then
        ' builds the device lists.
        SetMaxDevices()
    End Sub
    ''' <summary>
    ''' Discards all existing devices and creates undefined placeholders numbered from 1, as many as
    ''' NumeroSensori, NumeroUscite, NumeroTelecomandi and NumeroTastiere. Families get codes 0 to
    ''' 3, and virtual module and terminal index stay 255 until AddDevice assigns real ones. Each
    ''' placeholder is flagged ToBeSent, so the module reports pending changes afterwards, and every
    ''' previous device definition is lost.
    ''' </summary>
    Private Sub CreaStruttura()
        Dim i As Integer
        Dim current_dev As CWLDevice
        Dim current As CModuloWL

        mSensori.Clear()
        For i = 0 To mModProWL.NumeroSensori - 1
            current = Me
            current_dev = New CWLDevice(current)
            current_dev.Definito = False
            current_dev.Numero = CShort(i + 1)
            current_dev.Modulo = Numero
            current_dev.IndiceModuloVirtuale = 255
            current_dev.IndiceMorsetto = 255
            current_dev.Modello = mModProWL.Modello
            ' Default name is the localized family word plus a two-digit number, such as 07 for
            ' the seventh sensor.
            current_dev.Nome = modMain.GetLocaleString(modMain.IDLingua, "str" & CStr(9123)) & " " & (i + 1).ToString("00")
            current_dev.Famiglia = 0
            current_dev.SetDefault()
            current_dev.ToBeSent = True
            mSensori.Add(current_dev, current_dev.LKey)
            current_dev = Nothing
        Next

        mUscite.Clear()
        For i = 0 To mModProWL.NumeroUscite - 1
            current = Me
            current_dev = New CWLDevice(current)
            current_dev.Definito = False
            current_dev.Numero = CShort(i + 1)
            current_dev.Modulo = Numero
            current_dev.IndiceModuloVirtuale = 255
            current_dev.IndiceMorsetto = 255
            current_dev.Modello = mModProWL.Modello
            ' Only outputs get a type here, 2, which is the single type SetTipoUscitaItems offers.
            current_dev.Tipo = 2
            current_dev.Nome = modMain.GetLocaleString(modMain.IDLingua, "str" & CStr(9124)) & " " & (i + 1).ToString("00")
            current_dev.Famiglia = 1
            current_dev.SetDefault()
            current_dev.ToBeSent = True
            mUscite.Add(current_dev, current_dev.LKey)
            current_dev = Nothing
        Next

        mTelecomandi.Clear()
        For i = 0 To mModProWL.NumeroTelecomandi - 1
            current = Me
            current_dev = New CWLDevice(current)
            current_dev.Definito = False
            current_dev.Numero = CShort(i + 1)
            current_dev.Modulo = Numero
            current_dev.IndiceModuloVirtuale = 255
            current_dev.IndiceMorsetto = 255
            current_dev.Modello = mModProWL.Modello
            current_dev.Nome = modMain.GetLocaleString(modMain.IDLingua, "str" & CStr(9125)) & " " & (i + 1).ToString("00")
            current_dev.Famiglia = 2
            current_dev.SetDefault()
            current_dev.ToBeSent = True
            mTelecomandi.Add(current_dev, current_dev.LKey)
            current_dev = Nothing
        Next

        mTastiere.Clear()
        For i = 0 To mModProWL.NumeroTastiere - 1
            current = Me
            current_dev = New CWLDevice(current)
            current_dev.Definito = False
            current_dev.Numero = CShort(i + 1)
            current_dev.Modulo = Numero
            current_dev.IndiceModuloVirtuale = 255
            current_dev.IndiceMorsetto = 255
            current_dev.Modello = mModProWL.Modello
            current_dev.Nome = modMain.GetLocaleString(modMain.IDLingua, "str" & CStr(9126)) & " " & (i + 1).ToString("00")
            current_dev.Famiglia = 3
            current_dev.SetDefault()
            current_dev.ToBeSent = True
            mTastiere.Add(current_dev, current_dev.LKey)
            current_dev = Nothing
        Next
        current_dev = Nothing
    End Sub
    ''' <summary>
    ''' Derives the four device counts, then rebuilds the lists. With InternalModule set, sensors
    ''' and outputs are limited both by the wireless caps and by what the panel leaves after its
    ''' onboard lines and outputs; if the panel left 8 lines, for example, sensors would be Min(40,
    ''' 8) = 8. External models 1 and 4 get fixed counts, and any other model keeps the current
    ''' counts.
    ''' </summary>
    Private Sub SetMaxDevices()
        If mModProWL.InternalModule = True Then
            mModProWL.NumeroSensori = CByte(Math.Min(NMAX_SENSORI_WIRELESS_HYBRID, Costanti.NMAX_LINEE - Costanti.N_LINEE_ONBOARD))
            mModProWL.NumeroUscite = CByte(Math.Min(NMAX_USCITE_WIRELESS, Costanti.NMAX_USCITE - Costanti.N_USCITE_ONBOARD))
            mModProWL.NumeroTelecomandi = NMAX_TELECOMANDI_WIRELESS
            mModProWL.NumeroTastiere = NMAX_TASTIERE_WIRELESS
        Else
            Select Case mModProWL.Modello
                Case 1
                    mModProWL.NumeroSensori = NMAX_SENSORI_WIRELESS_MODAUX
                    mModProWL.NumeroUscite = 4
                    mModProWL.NumeroTelecomandi = 16
                    mModProWL.NumeroTastiere = NMAX_TASTIERE_WIRELESS
                Case 4
                    mModProWL.NumeroSensori = NMAX_SENSORI_WIRELESS_PRO40
                    mModProWL.NumeroUscite = 4
                    mModProWL.NumeroTelecomandi = 16
                    mModProWL.NumeroTastiere = NMAX_TASTIERE_WIRELESS

            End Select
        End If
        CreaStruttura()
    End Sub

#End Region

    ''' <summary>
    ''' Reports pending changes when the module itself, or any device or virtual slot including the
    ''' spares, has its flag set. Checks run in the order shown and log the first hit. The setter
    ''' changes only the module's own flag, so children keep theirs.
    ''' </summary>
    Public Overrides Property ToBeSent() As Boolean
        Get
            If MyBase.ToBeSent = True Then
                Return True
            End If
            For Each current_dev As CWLDevice In mSensori
                If current_dev.ToBeSent = True Then
                    fmainform.ADebug("ToBeSent sensori " + CStr(current_dev.Numero))
                    Return True
                End If
            Next
            For Each current_dev As CWLDevice In mUscite
                If current_dev.ToBeSent = True Then
                    fmainform.ADebug("ToBeSent uscita " + CStr(current_dev.Numero))
                    Return True
                End If
            Next
            For Each current_dev As CWLDevice In mTastiere
                If current_dev.ToBeSent = True Then
                    fmainform.ADebug("ToBeSent tastiere " + CStr(current_dev.Numero))
                    Return True
                End If
            Next
            For Each current_dev As CWLDevice In mTelecomandi
                If current_dev.ToBeSent = True Then
                    fmainform.ADebug("ToBeSent telecomandi " + CStr(current_dev.Numero))
                    Return True
                End If
            Next
            Dim virt_mod As CModuloVirtuale
            For Each virt_mod In ModuliVirtualiIN
                If virt_mod.ToBeSent = True Then
                    fmainform.ADebug("ToBeSent Mod IN " + CStr(virt_mod.Index))
                    Return True
                End If
            Next
            For Each virt_mod In ModuliVirtualiOUT
                If virt_mod.ToBeSent = True Then
                    fmainform.ADebug("ToBeSent Mod out " + CStr(virt_mod.Index))
                    Return True
                End If
            Next
            For Each virt_mod In ModuliVirtualiSPARE
                If virt_mod.ToBeSent = True Then
                    fmainform.ADebug("ToBeSent mod Spare " + CStr(virt_mod.Index))
                    Return True
                End If
            Next
            Return False
        End Get
        Set(ByVal Value As Boolean)
            fmainform.ADebug("CMODULO WL Set to be sent =" & CStr(Value))
            MyBase.ToBeSent = Value
        End Set
    End Property

    ''' <summary>
    ''' Setting this rebuilds every device list through SetMaxDevices, so existing device
    ''' definitions are discarded.
    ''' </summary>
    Public Property InternalModule() As Boolean
        Get
            Return mModProWL.InternalModule
        End Get
        Set(ByVal Value As Boolean)
            mModProWL.InternalModule = Value
            bInternalModule = Value
            SetMaxDevices()
            MyBase.ToBeSent = True
        End Set
    End Property
    Public ReadOnly Property NumeroSensori() As Byte
        Get
            Return mModProWL.NumeroSensori
        End Get
    End Property
    Public ReadOnly Property NumeroUscite() As Byte
        Get
            Return mModProWL.NumeroUscite
        End Get
    End Property
    Public ReadOnly Property NumeroTelecomandi() As Byte
        Get
            Return mModProWL.NumeroTelecomandi
        End Get
    End Property
    Public ReadOnly Property NumeroTastiere() As Byte
        Get
            Return mModProWL.NumeroTastiere
        End Get
    End Property
    ''' <summary>
    ''' Supervision code as offered by SetSupervisioneItems: 0 to 3 for 5, 10, 20 and 60 minutes, 4
    ''' for off. A change marks the module for sending and resets its configuration CRC slot.
    ''' </summary>
    Public Property Supervisione() As Byte
        Get
            Return mModProWL.Supervisione
        End Get
        Set(ByVal Value As Byte)
            mModProWL.Supervisione = Value
            MyBase.ToBeSent = True
            AzzeraCRC(MOD_WL_CRC_CFG)
        End Set
    End Property
    ''' <summary>
    ''' Base IDChar followed by the module number without padding.
    ''' </summary>
    Public ReadOnly Property LKey() As String
        Get
            Return MyBase.IDChar & Numero.ToString("0")
        End Get
    End Property

    ''' <summary>
    ''' Family 0 searches the IN slots and family 1 the OUT slot. Spares, other families and an
    ''' index with no slot all give Nothing.
    ''' </summary>
    Default Public ReadOnly Property GetVirtModule(ByVal family As Integer, ByVal index As Integer) As CModuloVirtuale
        Get
            Dim mVirtColl As Collection
            Select Case family
                Case 0
                    mVirtColl = ModuliVirtualiIN
                Case 1
                    mVirtColl = ModuliVirtualiOUT
                Case Else
                    Return Nothing
            End Select
            For Each mVirt As CModuloVirtuale In mVirtColl
                If mVirt.Index = index Then Return mVirt
            Next
            Return Nothing
        End Get
    End Property

    Public ReadOnly Property GetVirtModules(ByVal family As Integer) As Collection
        Get
            Select Case family
                Case 0
                    Return ModuliVirtualiIN
                Case 1
                    Return ModuliVirtualiOUT
                Case Else
                    Return Nothing
            End Select
        End Get
    End Property

    ''' <summary>
    ''' index is zero-based while device Numero starts at 1, so index 0 returns device 1.
    ''' </summary>
    Public ReadOnly Property GetDevice(ByVal family As Integer, ByVal index As Integer) As CWLDevice
        Get
            Dim mWLDev As Collection
            Select Case family
                Case 0
                    mWLDev = mSensori
                Case 1
                    mWLDev = mUscite
                Case 2
                    mWLDev = mTelecomandi
                Case 3
                    mWLDev = mTastiere
                Case Else
                    Return Nothing
            End Select
            For Each dev As CWLDevice In mWLDev
                If dev.Numero = (index + 1) Then
                    Return dev
                End If
            Next
            Return Nothing
        End Get
    End Property

    ''' <summary>
    ''' The first character of lkey picks the family. A device matches when the first three
    ''' characters of its LKey equal the whole lkey, so a key longer than three characters never
    ''' matches.
    ''' </summary>
    Public ReadOnly Property GetDevice(ByVal lkey As String) As CWLDevice
        Get
            Dim mWLDev As Collection
            Select Case Left(lkey, 1)
                Case "s"
                    mWLDev = mSensori
                Case "u"
                    mWLDev = mUscite
                Case "t"
                    mWLDev = mTelecomandi
                Case "k"
                    mWLDev = mTastiere
                Case Else
                    Return Nothing
            End Select
            For Each dev As CWLDevice In mWLDev
                If Left(dev.LKey, 3) = lkey Then
                    Return dev
                End If
            Next
            Return Nothing
        End Get
    End Property

    Public ReadOnly Property GetDevices(ByVal lkey As String) As Collection
        Get
            Dim mWLDev As Collection
            Select Case Left(lkey, 1)
                Case "s"
                    mWLDev = mSensori
                Case "u"
                    mWLDev = mUscite
                Case "t"
                    mWLDev = mTelecomandi
                Case "k"
                    mWLDev = mTastiere
                Case Else
                    Return Nothing
            End Select
            Return mWLDev
        End Get
    End Property

    Public Overrides ReadOnly Property ImgIndex() As Integer
        Get
            Return mImgIndex
        End Get
    End Property
    ''' <summary>
    ''' Besides the base number and the record, pushes the new number into every device's Modulo and
    ''' every virtual slot's MPE_Number. It then marks the module for sending and resets the
    ''' configuration CRC slot.
    ''' </summary>
    Public Overrides Property Numero() As Byte
        Get
            Return MyBase.Numero
        End Get
        Set(ByVal Value As Byte)
            MyBase.Numero = Value
            mModProWL.MPE_Nr = Value
            Dim current_dev As CWLDevice
            Dim current_vmod As CModuloVirtuale
            For Each current_dev In mSensori
                current_dev.Modulo = Value
            Next
            For Each current_dev In mUscite
                current_dev.Modulo = Value
            Next
            For Each current_dev In mTelecomandi
                current_dev.Modulo = Value
            Next
            For Each current_dev In mTastiere
                current_dev.Modulo = Value
            Next
            For Each current_vmod In ModuliVirtualiIN
                current_vmod.MPE_Number = Value
            Next
            For Each current_vmod In ModuliVirtualiOUT
                current_vmod.MPE_Number = Value
            Next
            For Each current_vmod In ModuliVirtualiSPARE
                current_vmod.MPE_Number = Value
            Next
            MyBase.ToBeSent = True
            AzzeraCRC(MOD_WL_CRC_CFG)
        End Set
    End Property

    ''' <summary>
    ''' Six hex digits from house address bytes 1 to 3; byte 0 is not shown. The format is the same
    ''' as the XML written by SaveBaseXml.
    ''' </summary>
    Public ReadOnly Property HouseAddressString() As String
        Get
            Dim s As String
            s = ""
            For i As Integer = 1 To 3
                s = s & mModProWL.HouseAddress(i).ToString("X2")
            Next
            Return s
        End Get
    End Property
    ''' <summary>
    ''' Changing the model rebuilds all device lists through SetMaxDevices, which discards
    ''' definitions, before the module is marked for sending.
    ''' </summary>
    Public Property Modello() As Byte
        Get
            Return mModProWL.Modello
        End Get
        Set(ByVal Value As Byte)
            mModProWL.Modello = Value
            SetMaxDevices()
            MyBase.ToBeSent = True
            AzzeraCRC(MOD_WL_CRC_CFG)
        End Set
    End Property
    ''' <summary>
    ''' Adds a tree node keyed by LKey for each defined sensor; the three methods below do the same
    ''' for outputs, remote controls and keypads.
    ''' </summary>
    Public Sub ImpostaSensori(ByRef Radice As TreeNode)
        Dim key As String
        Dim current As TreeNode
        Dim titolo As String
        For Each current_dev As CWLDevice In mSensori
            If current_dev.Definito = True Then
                key = current_dev.LKey
                titolo = key & ": " & modMain.GetLocaleString(modMain.IDLingua, "str" & CStr(9123)) & " " & current_dev.Numero.ToString("00")
                current = Radice.Nodes.Add(key, titolo, current_dev.ImgIndex)
            End If
        Next
    End Sub

    Public Sub ImpostaUscite(ByRef Radice As TreeNode)
        Dim key As String
        Dim current As TreeNode
        Dim titolo As String
        For Each current_dev As CWLDevice In mUscite
            If current_dev.Definito = True Then
                key = current_dev.LKey
                titolo = key & ": " & modMain.GetLocaleString(modMain.IDLingua, "str" & CStr(9124)) & " " & current_dev.Numero.ToString("00")
                current = Radice.Nodes.Add(key, titolo, current_dev.ImgIndex)
            End If
        Next
    End Sub
    Public Sub ImpostaTelecomandi(ByRef Radice As TreeNode)
        Dim key As String
        Dim current As TreeNode
        Dim titolo As String
        For Each current_dev As CWLDevice In mTelecomandi
            If current_dev.Definito = True Then
                key = current_dev.LKey
                titolo = key & ": " & modMain.GetLocaleString(modMain.IDLingua, "str" & CStr(9125)) & " " & current_dev.Numero.ToString("00")
                current = Radice.Nodes.Add(key, titolo, current_dev.ImgIndex)
            End If
        Next
    End Sub
    Public Sub ImpostaTastiere(ByRef Radice As TreeNode)
        Dim key As String
        Dim current As TreeNode
        Dim titolo As String
        For Each current_dev As CWLDevice In mTastiere
            If current_dev.Definito = True Then
                key = current_dev.LKey
                titolo = key & ": " & modMain.GetLocaleString(modMain.IDLingua, "str" & CStr(9126)) & " " & current_dev.Numero.ToString("00")
                current = Radice.Nodes.Add(key, titolo, current_dev.ImgIndex)
            End If
        Next

    End Sub
    ''' <summary>
    ''' Lists the undefined sensors in the ListView, and the next three methods do the same for the
    ''' other families. The titles here use fixed Italian text rather than locale strings.
    ''' </summary>
    Public Sub PreparaPozzoSensori(ByRef pozzo As ListView)
        Dim key, titolo As String
        For Each current_dev As CWLDevice In mSensori
            If current_dev.Definito = False Then
                key = current_dev.LKey
                titolo = key & ": " & "Sensore WL " & current_dev.Numero.ToString("00")
                pozzo.Items.Add(key, titolo, current_dev.ImgIndex)
            End If
        Next
    End Sub
    Public Sub PreparaPozzoUscite(ByRef pozzo As ListView)
        Dim key, titolo As String
        For Each current_dev As CWLDevice In mUscite
            If current_dev.Definito = False Then
                key = current_dev.LKey
                titolo = key & ": " & "Uscita WL " & current_dev.Numero.ToString("00")
                pozzo.Items.Add(key, titolo, current_dev.ImgIndex)
            End If
        Next
    End Sub
    Public Sub PreparaPozzoTelecomandi(ByRef pozzo As ListView)
        Dim key, titolo As String
        For Each current_dev As CWLDevice In mTelecomandi
            If current_dev.Definito = False Then
                key = current_dev.LKey
                titolo = key & ": " & "Telecomando WL " & current_dev.Numero.ToString("00")
                pozzo.Items.Add(key, titolo, current_dev.ImgIndex)
            End If
        Next
    End Sub
    Public Sub PreparaPozzoTastiere(ByRef pozzo As ListView)
        Dim key, titolo As String
        For Each current_dev As CWLDevice In mTastiere
            If current_dev.Definito = False Then
                key = current_dev.LKey
                titolo = key & ": " & "Tastiera WL " & current_dev.Numero.ToString("00")
                pozzo.Items.Add(key, titolo, current_dev.ImgIndex)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Value 4 means off and 0 to 3 the intervals; CreaDBReport turns the same codes back into
    ''' these labels.
    ''' </summary>
    Public Sub SetSupervisioneItems(ByRef Control As ComboBox)
        Dim items As New ArrayList
        items.Add(New ComboItem("OFF", 4))
        items.Add(New ComboItem("5 min", 0))
        items.Add(New ComboItem("10 min", 1))
        items.Add(New ComboItem("20 min", 2))
        items.Add(New ComboItem("60 min", 3))
        Control.DataSource = items
        Control.DisplayMember = "Name"
        Control.ValueMember = "Value"
    End Sub
    ''' <summary>
    ''' Model 0 gets only types 0 and 1; every other model also gets types 11 to 14.
    ''' </summary>
    Public Sub SetTipoSensoreItems(ByRef Control As ComboBox)
        Dim items As New ArrayList

        If mModProWL.Modello = 0 Then
            items.Add(New ComboItem(modMain.GetLocaleString(modMain.IDLingua, "str" & CStr(9200)), 0))
            items.Add(New ComboItem(modMain.GetLocaleString(modMain.IDLingua, "str" & CStr(9201)), 1))
        Else
            items.Add(New ComboItem(modMain.GetLocaleString(modMain.IDLingua, "str" & CStr(9200)), 0))
            items.Add(New ComboItem(modMain.GetLocaleString(modMain.IDLingua, "str" & CStr(9201)), 1))
            items.Add(New ComboItem(modMain.GetLocaleString(modMain.IDLingua, "str" & CStr(9211)), 11))
            items.Add(New ComboItem(modMain.GetLocaleString(modMain.IDLingua, "str" & CStr(9212)), 12))
            items.Add(New ComboItem(modMain.GetLocaleString(modMain.IDLingua, "str" & CStr(9213)), 13))
            items.Add(New ComboItem(modMain.GetLocaleString(modMain.IDLingua, "str" & CStr(9214)), 14))

        End If
        Control.DataSource = items
        Control.DisplayMember = "Name"
        Control.ValueMember = "Value"
    End Sub
    Public Sub SetTipoUscitaItems(ByRef Control As ComboBox)
        Dim items As New ArrayList

        If mModProWL.Modello = 0 Then
            items.Add(New ComboItem(modMain.GetLocaleString(modMain.IDLingua, "str" & CStr(9202)), 2))
        Else
            items.Add(New ComboItem(modMain.GetLocaleString(modMain.IDLingua, "str" & CStr(9202)), 2))
        End If

        Control.DataSource = items
        Control.DisplayMember = "Name"
        Control.ValueMember = "Value"
    End Sub
    ''' <summary>
    ''' Puts the output already tied to current first, looked up by the key "U" plus two digits.
    ''' Every undefined panel output up to NMAX_USCITE follows.
    ''' </summary>
    Public Sub SetUsciteItems(ByRef Control As ComboBox, ByRef current As CWLDevice)
        Dim items As New ArrayList
        Dim uscita As CUscita
        uscita = Nothing
        If current.UscitaAssociata IsNot Nothing Then uscita = CType(mParent.Uscite("U" & current.UscitaAssociata.Numero.ToString("00")), CUscita)
        If Not IsNothing(uscita) Then items.Add(New ComboItem(uscita.Nome, uscita.Numero))
        For Each uscita In mParent.Uscite
            If Not (uscita.Definita) And (uscita.Numero <= Costanti.NMAX_USCITE) Then items.Add(New ComboItem(uscita.Nome, uscita.Numero))
        Next
        Control.DataSource = items
        Control.DisplayMember = "Name"
        Control.ValueMember = "Value"
    End Sub

    ''' <summary>
    ''' Same pattern for panel lines, keyed "L" plus two digits. When nothing qualifies, the control
    ''' keeps its previous data source.
    ''' </summary>
    Public Sub SetLineeItems(ByRef Control As ComboBox, ByRef current As CWLDevice)
        Dim items As New ArrayList
        Dim linea As CLinea
        linea = Nothing
        If current.LineaAssociata IsNot Nothing Then linea = CType(mParent.Linee("L" & current.LineaAssociata.Numero.ToString("00")), CLinea)
        If Not IsNothing(linea) Then items.Add(New ComboItem(linea.Nome, linea.Numero))
        For Each linea In mParent.Linee
            If Not (linea.Definita) And (linea.Numero <= Costanti.NMAX_LINEE) Then items.Add(New ComboItem(linea.Nome, linea.Numero))
        Next
        If items.Count = 0 Then Exit Sub
        Control.DataSource = items
        Control.DisplayMember = "Name"
        Control.ValueMember = "Value"
    End Sub

    ''' <summary>
    ''' Values 4, 5, 7 and 6 are the remote types that ScriviKey and leggiDevice give 4, 5, 1 and 7
    ''' keys respectively.
    ''' </summary>
    Public Sub SetRCTypesItems(ByRef Control As ComboBox)
        Dim items As New ArrayList
        items.Add(New ComboItem(modMain.GetLocaleString(modMain.IDLingua, "str" & CStr(9204)), 4))
        items.Add(New ComboItem(modMain.GetLocaleString(modMain.IDLingua, "str" & CStr(9205)), 5))
        items.Add(New ComboItem(modMain.GetLocaleString(modMain.IDLingua, "str" & CStr(9207)), 7))
        items.Add(New ComboItem(modMain.GetLocaleString(modMain.IDLingua, "str" & CStr(9206)), 6))
        Control.DataSource = items
        Control.DisplayMember = "Name"
        Control.ValueMember = "Value"
    End Sub

    ''' <summary>
    ''' Action codes 0 to 12 held in a key's Action; ScriviKey writes the chosen code at position 4.
    ''' </summary>
    Public Sub SetRCActionsItems(ByVal Control As ComboBox)
        Dim items As New ArrayList
        items.Add(New ComboItem(modMain.GetLocaleString(modMain.IDLingua, "str" & CStr(1249)), 0))
        items.Add(New ComboItem(modMain.GetLocaleString(modMain.IDLingua, "str" & CStr(1254)), 1))
        items.Add(New ComboItem(modMain.GetLocaleString(modMain.IDLingua, "str" & CStr(1255)), 2))
        items.Add(New ComboItem(modMain.GetLocaleString(modMain.IDLingua, "str" & CStr(9225)), 3))
        items.Add(New ComboItem(modMain.GetLocaleString(modMain.IDLingua, "str" & CStr(9226)), 4))
        items.Add(New ComboItem(modMain.GetLocaleString(modMain.IDLingua, "str" & CStr(9227)), 5))
        items.Add(New ComboItem(modMain.GetLocaleString(modMain.IDLingua, "str" & CStr(9228)), 6))
        items.Add(New ComboItem(modMain.GetLocaleString(modMain.IDLingua, "str" & CStr(9229)), 7))
        items.Add(New ComboItem(modMain.GetLocaleString(modMain.IDLingua, "str" & CStr(9230)), 8))
        items.Add(New ComboItem(modMain.GetLocaleString(modMain.IDLingua, "str" & CStr(1250)), 9))
        items.Add(New ComboItem(modMain.GetLocaleString(modMain.IDLingua, "str" & CStr(1251)), 10))
        items.Add(New ComboItem(modMain.GetLocaleString(modMain.IDLingua, "str" & CStr(1252)), 11))
        items.Add(New ComboItem(modMain.GetLocaleString(modMain.IDLingua, "str" & CStr(9231)), 12))
        Control.DataSource = items
        Control.DisplayMember = "Name"
        Control.ValueMember = "Value"
    End Sub

    ''' <summary>
    ''' Lists active users whose Tipo is not 0, with zero-based values (Numero - 1).
    ''' </summary>
    Public Sub SetRCUserParamItems(ByVal Control As ComboBox)
        Dim items As New ArrayList
        If (mParent IsNot Nothing) Then
            For Each utente As CUtente In mParent.Utenti
                If (utente.Attivo) And (utente.Tipo <> 0) Then
                    items.Add(New ComboItem(utente.Nome, utente.Numero - 1))
                End If
            Next utente
        End If
        Control.DataSource = items
        Control.DisplayMember = "Name"
        Control.ValueMember = "Value"
    End Sub

    ''' <summary>
    ''' Lists outputs that are defined, assigned and manual, also with zero-based values.
    ''' </summary>
    Public Sub SetRCOutputParamItems(ByVal Control As ComboBox)
        Dim items As New ArrayList
        If (mParent IsNot Nothing) Then
            For Each uscita As CUscita In mParent.Uscite
                If (uscita.Definita) And (uscita.Assegnata) And (uscita.Manuale) Then
                    items.Add(New ComboItem(uscita.Nome, uscita.Numero - 1))
                End If
            Next uscita
        End If
        Control.DataSource = items
        Control.DisplayMember = "Name"
        Control.ValueMember = "Value"
    End Sub

    ''' <summary>
    ''' Rebuilds the tree with two roots: panel events, holding the four arm and disarm ids, and
    ''' anomalies, holding bus errors. A child set in current gets image 1, and its root gets image
    ''' 1 when any of its children is set. show is reset between the roots, so each root is marked
    ''' on its own.
    ''' </summary>
    Public Sub InitTreeEventiUscita(ByRef Control As TreeView, ByRef current As CWLDevice)
        Dim nodo_radice As TreeNode
        Dim nodo_evento As TreeNode
        Dim evento_id As Integer
        Dim show As Boolean

        show = False
        Control.BeginUpdate()
        Control.Nodes.Clear()
        nodo_radice = Control.Nodes.Add("EWU_CENTRALE", GetLocaleString(IDLingua, "str" & CStr(1473)))
        nodo_radice.Collapse()
        evento_id = WLUEvent.EWU_INSERIMENTO_TOTALE
        nodo_evento = Control.Nodes.Find("EWU_CENTRALE", True)(0).Nodes.Add("EWU_" & evento_id.ToString("X8"), GetLocaleString(IDLingua, "str" & CStr(9220)))
        If current.IsEventSet(evento_id) = True Then
            nodo_evento.ImageIndex = 1
            show = True
        End If
        evento_id = WLUEvent.EWU_INSERIMENTO_PARZIALE
        nodo_evento = Control.Nodes.Find("EWU_CENTRALE", True)(0).Nodes.Add("EWU_" & evento_id.ToString("X8"), GetLocaleString(IDLingua, "str" & CStr(9221)))
        If current.IsEventSet(evento_id) = True Then
            nodo_evento.ImageIndex = 1
            show = True
        End If
        evento_id = WLUEvent.EWU_DISINSERIMENTO_TOTALE
        nodo_evento = Control.Nodes.Find("EWU_CENTRALE", True)(0).Nodes.Add("EWU_" & evento_id.ToString("X8"), GetLocaleString(IDLingua, "str" & CStr(9222)))
        If current.IsEventSet(evento_id) = True Then
            nodo_evento.ImageIndex = 1
            show = True
        End If
        evento_id = WLUEvent.EWU_DISINSERIMENTO_PARZIALE
        nodo_evento = Control.Nodes.Find("EWU_CENTRALE", True)(0).Nodes.Add("EWU_" & evento_id.ToString("X8"), GetLocaleString(IDLingua, "str" & CStr(9223)))
        If current.IsEventSet(evento_id) = True Then
            nodo_evento.ImageIndex = 1
            show = True
        End If
        ' nodo_evento is the last child added, so its Parent is the panel-events root.
        If show Then nodo_evento.Parent.ImageIndex = 1
        show = False
        nodo_radice = Control.Nodes.Add("EWU_ANOMALIE", GetLocaleString(IDLingua, "str" & CStr(1601)))
        nodo_radice.Collapse()
        evento_id = WLUEvent.EWU_ERRORI_BUS
        nodo_evento = Control.Nodes.Find("EWU_ANOMALIE", True)(0).Nodes.Add("EWU_" & evento_id.ToString("X8"), GetLocaleString(IDLingua, "str" & CStr(9224)))
        If current.IsEventSet(evento_id) = True Then
            nodo_evento.ImageIndex = 1
            show = True
        End If
        If show Then nodo_evento.Parent.ImageIndex = 1
        Control.EndUpdate()

    End Sub
#Region "Overridden members and procedures"
    ''' <summary>
    ''' Only present modules get a node. Its key is "W" plus the two-digit number, such as "W03",
    ''' and the title carries that prefix only for numbers below NMAX_MPE.
    ''' </summary>
    Public Overrides Sub AggiungiNodo(ByRef tvwCorr As TreeView, ByRef Radice As TreeNode)
        Dim key As String
        Dim titolo As String
        If Presente Then
            key = "W" & MyBase.Numero.ToString("00")
            titolo = Trim(Nome)
            If MyBase.Numero < Costanti.NMAX_MPE Then titolo = "W" & MyBase.Numero.ToString("00") & ": " & titolo
            Radice.Nodes.Add(key, titolo, mImgIndex)
        End If
    End Sub
    Public Overrides Sub Esporta(ByRef NomeProFile As String)
    End Sub
    Public Overrides Sub Importa(ByRef NomeProFile As String)
    End Sub
    ''' <summary>
    ''' Updates or adds the row keyed by Numero in the module report table, then lets each device
    ''' write its own rows. Supervisione is first stored as a number and then replaced by its label
    ''' for codes 0 to 4, so any other code stays numeric.
    ''' </summary>
    Public Overrides Sub CreaDBReport()
        Dim workingRecord As DataRow
        Dim workingTable As DataTable
        Dim newRecord As Boolean
        Dim current As CWLDevice

        MyBase.CreaDBReport()
        newRecord = False
        workingTable = modADOReport.rkModWL.Table
        workingTable.PrimaryKey = New DataColumn() {workingTable.Columns("Numero")}
        If workingTable.Rows.Count = 0 Then
            workingRecord = workingTable.NewRow
            newRecord = True
        Else
            workingRecord = workingTable.Rows.Find(Numero)
            If (workingRecord Is Nothing) Then
                workingRecord = workingTable.NewRow
                newRecord = True
            End If
        End If
        workingRecord("IDChar") = "w"
        workingRecord("Numero") = Numero
        workingRecord("Supervisione") = mModProWL.Supervisione
        workingRecord("Modello") = mModProWL.Modello
        Select Case mModProWL.Supervisione
            Case 4
                workingRecord("Supervisione") = "OFF"
            Case 0
                workingRecord("Supervisione") = "5 min"
            Case 1
                workingRecord("Supervisione") = "10 min"
            Case 2
                workingRecord("Supervisione") = "20 min"
            Case 3
                workingRecord("Supervisione") = "60 min"
        End Select
        workingRecord("InternalModule") = mModProWL.InternalModule
        workingRecord("NumSensori") = mModProWL.NumeroSensori
        workingRecord("NumUscite") = mModProWL.NumeroUscite
        workingRecord("NumTelecomandi") = mModProWL.NumeroTelecomandi
        workingRecord("NumTastiere") = mModProWL.NumeroTastiere
        If newRecord Then
            workingTable.Rows.Add(workingRecord)
        End If
        modADOReport.rkModWL.UpdateData()
        workingTable = Nothing

        For Each current In mSensori
            current.CreaDBReport()
        Next
        For Each current In mUscite
            current.CreaDBReport()
        Next
        For Each current In mTastiere
            current.CreaDBReport()
        Next
        For Each current In mTelecomandi
            current.CreaDBReport()
        Next
    End Sub
    ''' <summary>
    ''' Delegates to mModPro; the wireless record fields are restored by Carica, not here.
    ''' </summary>
    Public Overrides Function LoadFromXml(ByVal root As Xml.XmlNode) As Boolean
        Return mModPro.LoadFromXml(root)
    End Function
    ''' <summary>
    ''' Appends an empty child element named stringa; returns Nothing when the parent is Nothing.
    ''' </summary>
    Private Function XmlHeader(ByVal xmodules As Xml.XmlNode, ByVal stringa As String) As Xml.XmlNode
        If xmodules Is Nothing Then Return Nothing
        Dim xChildNode As Xml.XmlNode = Nothing
        xChildNode = xmodules.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, stringa, "")
        xmodules.AppendChild(xChildNode)
        Return xChildNode
    End Function

    ''' <summary>
    ''' Writes the base record, this module's 215-byte record right after it, then each active
    ''' virtual slot (IN, OUT, spare) and each defined device (sensors, outputs, keypads, remote
    ''' controls), each at the running position p. XML follows the same sequence: the module
    ''' element, then a virtual-module section and a devices section under it. Returns p - pos, the
    ''' total bytes written, so the caller can advance its own position.
    ''' </summary>
    Public Overrides Function Salva(ByVal FileNr As Short, ByVal pos As Integer, ByVal xmlParentNode As Xml.XmlNode) As Integer
        Dim tmp_modulo_hyb As rkModProWL
        Dim p As Integer
        tmp_modulo_hyb = New rkModProWL
        tmp_modulo_hyb.init(mModProWL)

        ' The module element is created before the base record is written and is kept in
        ' xmlBaseNode until the children are saved; it is cleared at the end.
        Me.xmlBaseNode = mModProWL.PrepareXmlHeader(xmlParentNode)
        ' The base class writes first, and its byte count moves p past it.
        p = pos + MyBase.Salva(FileNr, pos, xmlParentNode)
        FilePut(FileNr, tmp_modulo_hyb, p)
        p = p + Len(tmp_modulo_hyb)
        mModProWL.SaveBaseXml(xmlParentNode, Me.xmlBaseNode)
        'salva moduli virtuali
        Dim xVirtMod As Xml.XmlNode = XmlHeader(Me.xmlBaseNode, CModuloWL.XML_TAG_MODULI_VIRTUALI)
        Dim mVirt As CModuloVirtuale
        For Each mVirt In ModuliVirtualiIN
            If mVirt.Attivo Then p = p + mVirt.Salva(FileNr, p, xVirtMod)
        Next mVirt
        For Each mVirt In ModuliVirtualiOUT
            If mVirt.Attivo Then p = p + mVirt.Salva(FileNr, p, xVirtMod)
        Next mVirt
        For Each mVirt In ModuliVirtualiSPARE
            If mVirt.Attivo Then p = p + mVirt.Salva(FileNr, p, xVirtMod)
        Next mVirt

        Dim xmlDeur As Xml.XmlNode = XmlHeader(Me.xmlBaseNode, CModuloWL.XML_TAG_WLDEVICES)
        Dim current As CWLDevice
        For Each current In mSensori
            If current.Definito Then p = p + current.Salva(FileNr, p, xmlDeur)
        Next
        For Each current In mUscite
            If current.Definito Then p = p + current.Salva(FileNr, p, xmlDeur)
        Next

        For Each current In mTastiere
            If current.Definito Then p = p + current.Salva(FileNr, p, xmlDeur)
        Next
        For Each current In mTelecomandi
            If current.Definito Then p = p + current.Salva(FileNr, p, xmlDeur)
        Next

        Me.xmlBaseNode = Nothing
        Return p - pos
    End Function
    ''' <summary>
    ''' Reads the record at RkNr, sets the number through the base property and rebuilds the device
    ''' placeholders from the restored model and counts. Loaded devices replace these placeholders
    ''' only through AddLoadedDevice. Returns Len of the record, which is 215.
    ''' </summary>
    Public Overrides Function Carica(ByVal FileNr As Short, ByVal RkNr As Integer) As Integer
        Dim [record] As rkModProWL
        [record] = New rkModProWL
        FileGet(FileNr, [record], RkNr)
        mModProWL.init([record])
        MyBase.Numero = mModProWL.MPE_Nr
        SetMaxDevices()
        Return Len([record])
    End Function
    ''' <summary>
    ''' Replaces the placeholder that has the same Numero in the family list with dev, and makes
    ''' this module its parent. Numbers of 0 or above the list size are ignored, as are unknown
    ''' families, so the list keeps its size.
    ''' </summary>
    Public Sub AddLoadedDevice(ByVal dev As CWLDevice)
        Dim wldevs As Collection = Nothing
        Select Case dev.Famiglia
            Case 0
                wldevs = mSensori
            Case 1
                wldevs = mUscite
            Case 2
                wldevs = mTelecomandi
            Case 3
                wldevs = mTastiere
            Case Else
                Exit Sub
        End Select

        If dev.Numero <> 0 And dev.Numero <= wldevs.Count Then
            For Each mdev As CWLDevice In wldevs
                If mdev.Numero = dev.Numero Then
                    dev.Parent = Me
                    ' Removal uses the placeholder's LKey, and the add uses dev.LKey.
                    wldevs.Remove(mdev.LKey)
                    wldevs.Add(dev, dev.LKey)
                    Exit For
                End If
            Next mdev
        End If
    End Sub

    ''' <summary>
    ''' Replaces the IN or OUT slot that has the same Index with mVirt. When mVirt is active and the
    ''' panel's module list is available, it is linked to the panel module whose Numero equals its
    ''' Indirizzo, and the IN or OUT count is raised; without a panel the count stays unchanged.
    ''' Indexes at or above the slot count are ignored.
    ''' </summary>
    Public Sub AddLoadedVirtualModule(ByVal mVirt As CModuloVirtuale)
        Dim vmods As Collection = Nothing
        Dim InOutModuleCollection As Collection = Nothing
        If mVirt.isIn() = True Then
            vmods = ModuliVirtualiIN
            If Me.GetPanel IsNot Nothing Then InOutModuleCollection = Me.GetPanel.ModuliInput
        Else

            vmods = ModuliVirtualiOUT
            If Me.GetPanel IsNot Nothing Then InOutModuleCollection = Me.GetPanel.ModuliOutput
        End If
        If mVirt.Index < vmods.Count Then
            For Each mVModulo As CModuloVirtuale In vmods
                If mVModulo.Index = mVirt.Index Then
                    mVirt.Parent = Me
                    If mVirt.Attivo = True Then
                        If InOutModuleCollection IsNot Nothing Then
                            For Each mbaseModulo As CModuloInOut In InOutModuleCollection
                                If mbaseModulo.Numero = mVirt.Indirizzo Then
                                    mVirt.SetModulo(mbaseModulo)
                                    Exit For
                                End If
                            Next

                            If mVirt.isIn() = True Then
                                ModulesInNum += 1
                            Else
                                ModulesOutNum += 1
                            End If
                        End If
                    End If

                    ' The slot key is the index as a string, so the replacement keeps the key that
                    ' GetModuloVirtualeIN/OUT use.
                    vmods.Remove(CStr(mVModulo.Index))
                    vmods.Add(mVirt, CStr(mVirt.Index))
                    Exit For
                End If
            Next mVModulo
        End If
    End Sub

    ''' <summary>
    ''' The address and file name are stored on the form's driver object before the call, because
    ''' the driver call takes no such arguments; the four methods below follow the same order.
    ''' </summary>
    Public Shared Sub ScaricaCommonConf(ByRef NomeFile As String, ByVal address As Integer)
        fmainform.IndirizzoModulo = CStr(address)
        fmainform.LclCE64DRv.CE64TDrvNomeFile = NomeFile
        fmainform.LclCE64DRv.CE64TDrvScaricaCommonConfIFR()
    End Sub
    Public Shared Sub ScaricaDevNum(ByRef NomeFile As String, ByVal address As Integer)
        fmainform.IndirizzoModulo = CStr(address)

        fmainform.LclCE64DRv.CE64TDrvNomeFile = NomeFile
        fmainform.LclCE64DRv.CE64TDrvScaricaDevNumIFR()
    End Sub
    Public Shared Sub ScaricaDevStruct(ByRef NomeFile As String, ByVal family As Integer, ByVal index As Integer, ByVal address As Integer)
        fmainform.IndirizzoModulo = CStr(address)
        fmainform.LclCE64DRv.CE64TDrvNomeFile = NomeFile
        fmainform.LclCE64DRv.CE64TDrvScaricaDevStructIFR(family, index)
    End Sub
    Public Shared Sub ScaricaKeyStruct(ByRef NomeFile As String, ByVal rc As Byte, ByVal index As Integer, ByVal address As Integer)
        fmainform.IndirizzoModulo = CStr(address)
        fmainform.LclCE64DRv.CE64TDrvNomeFile = NomeFile
        fmainform.LclCE64DRv.CE64TDrvScaricaKeyStructIFR(rc, index)
    End Sub
    Public Shared Sub ScaricaModVirtStruct(ByRef NomeFile As String, ByVal family As Integer, ByVal index As Integer, ByVal address As Integer)
        fmainform.IndirizzoModulo = CStr(address)
        fmainform.LclCE64DRv.CE64TDrvNomeFile = NomeFile
        fmainform.LclCE64DRv.CE64TDrvScaricaModVirtIFR(family, index)
    End Sub

    ''' <summary>
    ''' Derives the model from the reported sensor count: 40 gives 4, 16 gives 1, and anything else
    ''' keeps modtype. ScriviCommonConf sends model 4 as type 1, so this is how model 4 is
    ''' recovered; for example, type 1 with 40 sensors becomes 4.
    ''' </summary>
    Public Function FixModType(ByVal modtype As Byte, ByVal numeroSensori As Byte) As Byte
        If numeroSensori = NMAX_SENSORI_WIRELESS_PRO40 Then
            modtype = 4
        ElseIf numeroSensori = NMAX_SENSORI_WIRELESS_MODAUX Then
            modtype = 1
        End If
        Return modtype
    End Function
    ''' <summary>
    ''' Parses a common-configuration reply whose fields sit two positions after those
    ''' ScriviCommonConf writes: supervision at 4, type at 5, counts at 6 to 9, house address at 15
    ''' to 18. The type sets the model and the internal flag, and the counts are clamped to the
    ''' panel's free lines and outputs and to the wireless caps. Eleven four-byte entries from
    ''' position 15 give the serials of IN slots 0 to 5 (entries 2 to 7) and of the OUT slot (entry
    ''' 8). The device lists are then rebuilt, so previous device definitions are lost.
    ''' </summary>
    Public Function leggiCommonConf(ByRef filename As String) As Boolean
        Dim FileNr As Short
        Dim Tag As Short
        Dim modtype As Byte
        Dim numericbuffer As Byte
        Dim addressBuffer(3) As Byte
        Dim mVirt As CModuloVirtuale
        FileNr = CShort(FreeFile())
        FileOpen(FileNr, filename, OpenMode.Binary)
        'leggi byte Tag
        FileGet(FileNr, Tag, &H1S)
        ' This first value is overwritten by the read at position 5.
        FileGet(FileNr, modtype, &H3S)
        FileGet(FileNr, mModProWL.Supervisione, &H4S)
        FileGet(FileNr, modtype, &H5S)
        FileGet(FileNr, mModProWL.NumeroSensori, &H6S)
        modtype = FixModType(modtype, mModProWL.NumeroSensori)
        ' Types 0, 1 and 4 are external models, and type 2 sets the internal flag. Any other type
        ' leaves model and flag as they were.
        Select Case modtype
            Case 0
                mModProWL.Modello = 0
                mModProWL.InternalModule = False
                bInternalModule = False
            Case 1
                mModProWL.Modello = 1
                mModProWL.InternalModule = False
                bInternalModule = False
            Case 2
                mModProWL.Modello = 2
                mModProWL.InternalModule = True
                bInternalModule = True
            Case 4
                mModProWL.Modello = 4
                mModProWL.InternalModule = False
                bInternalModule = False
        End Select
        ' Clamped after the model switch, so the external models are also limited by the panel's
        ' free lines.
        mModProWL.NumeroSensori = CByte(Math.Min(CShort(mModProWL.NumeroSensori), Costanti.NMAX_LINEE - Costanti.N_LINEE_ONBOARD))
        FileGet(FileNr, mModProWL.NumeroUscite, &H7S)
        mModProWL.NumeroUscite = CByte(Math.Min(CShort(mModProWL.NumeroUscite), Costanti.NMAX_USCITE - Costanti.N_USCITE_ONBOARD))
        mModProWL.NumeroUscite = CByte(Math.Min(mModProWL.NumeroUscite, NMAX_USCITE_WIRELESS))
        FileGet(FileNr, mModProWL.NumeroTelecomandi, &H8S)
        If mModProWL.NumeroTelecomandi > NMAX_TELECOMANDI_WIRELESS Then mModProWL.NumeroTelecomandi = NMAX_TELECOMANDI_WIRELESS

        FileGet(FileNr, mModProWL.NumeroTastiere, &H9S)
        ' These same four positions are also entry 0 of the loop below, which starts at position
        ' 15.
        FileGet(FileNr, mModProWL.HouseAddress(0), &HFS)
        FileGet(FileNr, mModProWL.HouseAddress(1), &H10S)
        FileGet(FileNr, mModProWL.HouseAddress(2), &H11S)
        FileGet(FileNr, mModProWL.HouseAddress(3), &H12S)
        ' Entry i covers positions 15 + 4i to 18 + 4i; entry 3, for example, reads 27 to 30 into
        ' IN slot 1. Entries 9 and 10 are read but not stored.
        For i As Integer = 0 To 10
            FileGet(FileNr, numericbuffer, &HFS + 4 * i)
            addressBuffer(0) = numericbuffer
            FileGet(FileNr, numericbuffer, &HFS + 4 * i + 1)
            addressBuffer(1) = numericbuffer
            FileGet(FileNr, numericbuffer, &HFS + 4 * i + 2)
            addressBuffer(2) = numericbuffer
            FileGet(FileNr, numericbuffer, &HFS + 4 * i + 3)
            addressBuffer(3) = numericbuffer
            Select Case i
                Case 2 To 7
                    'usa il modulo i-2
                    mVirt = GetModuloVirtualeIN(i - 2)
                    If Not IsNothing(mVirt) Then
                        mVirt.SerialNumber = addressBuffer
                    End If
                Case 8
                    'usa il modulo i-8
                    mVirt = GetModuloVirtualeOUT(i - 8)
                    If Not IsNothing(mVirt) Then
                        mVirt.SerialNumber = addressBuffer
                    End If
                Case 9 To 10
                    'usa spare
            End Select
        Next i
        ' Rebuilds the placeholders with the new counts before the file is closed.
        CreaStruttura()
        FileClose(FileNr)
        Return True
    End Function
    ''' <summary>
    ''' Parses the device-number reply and queues the next reads on SM_Scarico. It queues one 0x94
    ''' step for each IN slot 0 to 5 and for OUT slot 0, then one 0x92 step for each set bit in the
    ''' eight-byte bitmaps at positions 6, 14, 22 and 42 (families 0 to 3). These positions are two
    ''' after ScriviDevNum's 4, 12, 20 and 40, and the codes equal the tags of ScriviModVirt (148)
    ''' and ScriviDevice (146).
    ''' </summary>
    Public Function leggiDeviceNumber(ByRef filename As String) As Boolean
        Dim FileNr As Short
        Dim Tag As Short
        Dim modtype As Byte
        Dim indice As Integer
        Dim filebyte As Byte
        FileNr = CShort(FreeFile())
        FileOpen(FileNr, filename, OpenMode.Binary)
        'leggi byte Tag
        FileGet(FileNr, Tag, &H1S)
        FileGet(FileNr, modtype, &H3S)
        For i As Integer = 0 To 5
            SM_Scarico.AddScaricoStep(&H94S, 0, i, 0, Me.Numero)
        Next
        For i As Integer = 0 To 0
            SM_Scarico.AddScaricoStep(&H94S, 1, i, 0, Me.Numero)
        Next
        ' Bit b of byte i names device index i*8+b; for example, 0x05 in the second sensor byte
        ' queues indexes 8 and 10, which are devices 9 and 11.
        For i As Integer = 0 To 7
            FileGet(FileNr, filebyte, &H6S + i)
            For indice = 0 To 7
                If filebyte And (1 << indice) Then SM_Scarico.AddScaricoStep(&H92S, 0, i * 8 + indice, 0, Me.Numero)
            Next
        Next
        For i As Integer = 0 To 7
            FileGet(FileNr, filebyte, &HES + i)
            For indice = 0 To 7
                If filebyte And (1 << indice) Then SM_Scarico.AddScaricoStep(&H92S, 1, i * 8 + indice, 0, Me.Numero)
            Next
        Next
        For i As Integer = 0 To 7
            FileGet(FileNr, filebyte, &H16S + i)
            For indice = 0 To 7
                If filebyte And (1 << indice) Then SM_Scarico.AddScaricoStep(&H92S, 2, i * 8 + indice, 0, Me.Numero)
            Next
        Next
        For i As Integer = 0 To 7
            FileGet(FileNr, filebyte, &H2AS + i)
            For indice = 0 To 7
                If filebyte And (1 << indice) Then SM_Scarico.AddScaricoStep(&H92S, 3, i * 8 + indice, 0, Me.Numero)
            Next
        Next
        FileClose(FileNr)
        Return True
    End Function
    ''' <summary>
    ''' Parses one device reply and fills the matching placeholder; the family is at 4 and the
    ''' zero-based index at 5. Position 6 is the type, 7 to 10 the house address, 11 and 12 the
    ''' terminal and virtual-module index for sensors and outputs, 13 the absolute position and 14 a
    ''' flag byte. The device is marked read and not pending. Returns False when no device has that
    ''' number.
    ''' </summary>
    Public Function leggiDevice(ByRef filename As String) As Boolean
        Dim FileNr As Short
        Dim Tag As Short
        Dim Address As Byte
        Dim Family As Byte
        Dim index As Byte
        Dim numericbuffer As Byte
        Dim i As Integer
        Dim addressBuffer(3) As Byte
        Dim Devices As Collection = Nothing
        Dim current As CWLDevice = Nothing
        Dim DeviceFound As Boolean = False
        FileNr = CShort(FreeFile())
        FileOpen(FileNr, filename, OpenMode.Binary)
        'leggi byte Tag
        FileGet(FileNr, Tag, &H1S)
        FileGet(FileNr, Address, &H3S)
        FileGet(FileNr, Family, &H4S)
        FileGet(FileNr, index, &H5S)
        'trova il device corrispondente
        Select Case Family
            Case 0
                Devices = mSensori
            Case 1
                Devices = mUscite
            Case 2
                Devices = mTelecomandi
            Case 3
                Devices = mTastiere
        End Select
        For Each current In Devices
            If current.Numero = (index + 1) Then
                DeviceFound = True
                Exit For
            End If
        Next
        If DeviceFound Then
            FileGet(FileNr, numericbuffer, &H6S)
            current.ForceTipo = numericbuffer
            'slot serievo il tipo sigla...
            For i = 0 To 3
                FileGet(FileNr, addressBuffer(i), &H7S + i)
            Next
            current.HouseAddress = addressBuffer
            If current.Famiglia = 0 Or current.Famiglia = 1 Then
                FileGet(FileNr, current.IndiceMorsetto, &HBS)
                FileGet(FileNr, current.IndiceModuloVirtuale, &HCS)
            End If
            FileGet(FileNr, current.AbsolutePosition, &HDS)
            FileGet(FileNr, numericbuffer, &HES)
            ' Bits 0 and 1 hold the state: 0 means undefined, 1 defined but excluded, 2 or 3
            ' defined. ScriviDevice writes bit 0 for defined and bit 1 for not excluded, so a
            ' defined, active device comes back as 3.
            If (numericbuffer And 3) <> 0 Then
                current.Definito = True
                If (numericbuffer And 3) = 1 Then
                    current.Escluso = True 'esclude in defnessf
                End If
            Else
                current.Definito = False
                current.Escluso = False 'esclude in defnessf
            End If
            ' Sensors pack the filter into bits 2 and 3 and the pulses into bits 4 to 7. For
            ' example, 59 decodes to defined, filter 2 and pulses 3, which is the byte
            ' ScriviDevice builds for those settings.
            If current.Famiglia = 0 Then
                current.Filtro = CByte((numericbuffer And 12) >> 2)
                current.Impulsi = CByte((numericbuffer And 240) >> 4)
            End If
            ' Outputs carry four event bytes at 15 to 18, stored in reverse order; ScriviDevice
            ' applies the same reversal when writing.
            If current.Famiglia = 1 Then
                For i = 0 To 3
                    FileGet(FileNr, addressBuffer(3 - i), &HFS + i)
                Next
                current.EventiSirena = addressBuffer


            End If

            ' Remote controls queue one 0x93 (147, the ScriviKey tag) step per key: type 7 one,
            ' type 4 four, type 5 five, type 6 seven, types 8 and 9 none. These are the same
            ' counts ScriviKey accepts.
            If current.Famiglia = 2 Then
                Select Case current.Tipo
                    Case 7
                        SM_Scarico.AddScaricoStep(&H93S, 0, current.Numero - 1, 0, Me.Numero)
                    Case 4
                        SM_Scarico.AddScaricoStep(&H93S, 0, current.Numero - 1, 0, Me.Numero)
                        SM_Scarico.AddScaricoStep(&H93S, 0, current.Numero - 1, 1, Me.Numero)
                        SM_Scarico.AddScaricoStep(&H93S, 0, current.Numero - 1, 2, Me.Numero)
                        SM_Scarico.AddScaricoStep(&H93S, 0, current.Numero - 1, 3, Me.Numero)
                    Case 5
                        SM_Scarico.AddScaricoStep(&H93S, 0, current.Numero - 1, 0, Me.Numero)
                        SM_Scarico.AddScaricoStep(&H93S, 0, current.Numero - 1, 1, Me.Numero)
                        SM_Scarico.AddScaricoStep(&H93S, 0, current.Numero - 1, 2, Me.Numero)
                        SM_Scarico.AddScaricoStep(&H93S, 0, current.Numero - 1, 3, Me.Numero)
                        SM_Scarico.AddScaricoStep(&H93S, 0, current.Numero - 1, 4, Me.Numero)
                    Case 6
                        SM_Scarico.AddScaricoStep(&H93S, 0, current.Numero - 1, 0, Me.Numero)
                        SM_Scarico.AddScaricoStep(&H93S, 0, current.Numero - 1, 1, Me.Numero)
                        SM_Scarico.AddScaricoStep(&H93S, 0, current.Numero - 1, 2, Me.Numero)
                        SM_Scarico.AddScaricoStep(&H93S, 0, current.Numero - 1, 3, Me.Numero)
                        SM_Scarico.AddScaricoStep(&H93S, 0, current.Numero - 1, 4, Me.Numero)
                        SM_Scarico.AddScaricoStep(&H93S, 0, current.Numero - 1, 5, Me.Numero)
                        SM_Scarico.AddScaricoStep(&H93S, 0, current.Numero - 1, 6, Me.Numero)
                    Case 8

                    Case 9

                End Select
            End If
            current.HasBeenRead = True
            current.ToBeSent = False
            FileClose(FileNr)
            Return True
        Else
            FileClose(FileNr)
            Return False
        End If
    End Function
    ''' <summary>
    ''' Parses one virtual-module reply. Direction at 4 picks the IN, OUT or spare slots, and index
    ''' at 5 picks the slot. The slot then gets its serial (6 to 9), terminal size, address (11),
    ''' active terminal count (12) and an occupancy mask from the eight bytes at 13 to 20. An active
    ''' slot is relinked to the panel module with that address when the panel is known, and the IN
    ''' or OUT count is raised.
    ''' </summary>
    Public Function leggiModVirt(ByRef filename As String) As Boolean
        Dim FileNr As Short
        Dim Tag As Short
        Dim Address As Byte
        Dim Direction As Byte
        Dim index As Byte
        Dim itmp As Byte
        Dim i As Integer
        Dim Modules As Collection = Nothing
        Dim CModules As Collection = Nothing
        Dim ModuleFound As Boolean = False
        Dim current As CModuloVirtuale = Nothing
        Dim itmpmod As Object
        Dim nEV_IFR As Integer
        FileNr = CShort(FreeFile())
        FileOpen(FileNr, filename, OpenMode.Binary)
        FileGet(FileNr, Tag, &H1S)
        FileGet(FileNr, Address, &H3S)
        FileGet(FileNr, Direction, &H4S)
        FileGet(FileNr, index, &H5S)
        Select Case Direction
            Case 0
                Modules = Me.ModuliVirtualiIN
                If CentraleXScarico IsNot Nothing Then CModules = CentraleXScarico.ModuliInput
            Case 1
                Modules = Me.ModuliVirtualiOUT
                If CentraleXScarico IsNot Nothing Then CModules = CentraleXScarico.ModuliOutput
            Case Else
                Modules = Me.ModuliVirtualiSPARE
        End Select

        For Each current In Modules
            If current.Index = index Then
                ModuleFound = True
                Exit For
            End If
        Next
        If ModuleFound Then

            Dim cc As CModuloVirtuale = current
            ' Unlinking first means a slot that stays inactive, or that finds no matching panel
            ' module, is left without a link.
            cc.SetModulo(Nothing) 'non è associato a un modulo fisico
            'slot serievo il tipo sigla...
            For i = 0 To 3
                FileGet(FileNr, itmp, &H6S + i)
                cc.SerialNumber(i) = itmp
            Next
            FileGet(FileNr, itmp, &HAS)
            ' Low seven bits equal to 4 mean four terminals, and anything else means eight. Bit 7
            ' is the active flag, used only when no terminal is active; ScriviModVirt writes this
            ' byte as 0x80 for active plus bInputNum.
            If (itmp And 127) = 4 Then
                cc.Set4Mors()
            Else
                cc.Set8Mors()
            End If
            FileGet(FileNr, cc.Indirizzo, &HBS)
            FileGet(FileNr, cc.NumeroMorsettiVirtualiAttivi, &HCS)
            If cc.NumeroMorsettiVirtualiAttivi > 0 Then
                cc.Attivo = True
            Else
                cc.Attivo = IIf((itmp And 128) > 0, True, False)
            End If
            ' Terminal i counts as occupied when its byte is below the terminal count (4 or 8),
            ' which sets bit i of MorsettiOccupati. Bits already set are kept.
            For i = 0 To 7
                FileGet(FileNr, itmp, &HDS + i)
                If cc.is4Mors Then nEV_IFR = 4 Else nEV_IFR = 8
                If itmp < nEV_IFR Then cc.MorsettiOccupati = CByte(cc.MorsettiOccupati Or 1 << i)
            Next i
            If cc.Attivo Then
                If CModules IsNot Nothing Then


                    For Each itmpmod In CModules
                        If itmpmod.Numero = cc.Indirizzo Then
                            cc.SetModulo(itmpmod) 'termina il caricamento dei moduli virtuali che erano associati a un modulo fisico
                            Exit For
                        End If
                    Next

                End If
                Select Case Direction
                    Case 0
                        ModulesInNum += 1
                    Case 1
                        ModulesOutNum += 1
                End Select
            End If
            FileClose(FileNr)
            Return True
        Else
            FileClose(FileNr)
            Return False
        End If
    End Function

    ''' <summary>
    ''' Parses one key reply: remote index at 4, key index at 5, action at 6 and parameter at 7. The
    ''' values are stored into that key of the matching remote, and the function returns False when
    ''' no remote has that number.
    ''' </summary>
    Public Function leggiKey(ByRef filename As String) As Boolean
        Dim FileNr As Short
        Dim Tag As Short
        Dim Address As Byte
        Dim IndiceTelecomando As Byte
        Dim IndiceTasto As Byte
        Dim RCFound As Boolean = False
        Dim RC As CWLDevice = Nothing
        Dim tasto As CTastoTelecomando
        FileNr = CShort(FreeFile())
        FileOpen(FileNr, filename, OpenMode.Binary)
        FileGet(FileNr, Tag, &H1S)
        FileGet(FileNr, Address, &H3S)
        FileGet(FileNr, IndiceTelecomando, &H4S)
        FileGet(FileNr, IndiceTasto, &H5S)
        For Each RC In mTelecomandi
            If RC.Numero = (IndiceTelecomando + 1) Then
                RCFound = True
                Exit For
            End If
        Next
        If RCFound Then
            With RC
                FileGet(FileNr, tasto.Action, &H6S)
                FileGet(FileNr, tasto.Param, &H7S)
                .Key(IndiceTasto) = tasto
                fmainform.ADebug("Letto tasto " & CStr(IndiceTasto) & "Action " & CStr(tasto.Action) & " " & CStr(tasto.Param))
            End With

            FileClose(FileNr)
            Return True
        Else
            FileClose(FileNr)
            Return False
        End If
    End Function
    ''' <summary>
    ''' Builds the common-configuration file sent to the module: tag 144 at position 1, supervision
    ''' at 2, type at 3, the four counts at 4 to 7 and the house address at 13 to 16. Internal
    ''' modules are sent as type 2 and model 4 as type 1; FixModType reverses the latter when
    ''' reading.
    ''' </summary>
    Public Function ScriviCommonConf(ByRef NomeFile As String, ByVal indirizzo As Integer, ByVal b2 As Integer) As Boolean
        Dim FileNr As Short
        Dim usedtype As Byte
        Dim Tag As Byte = 144
        FileNr = CShort(FreeFile())
        If System.IO.File.Exists(NomeFile) = True Then
            System.IO.File.Delete(NomeFile)
        End If

        FileOpen(FileNr, NomeFile, OpenMode.Binary)
        FilePut(FileNr, Tag, &H1S)
        With mModProWL
            FilePut(FileNr, .Supervisione, 2)
            ' Each write puts a four-byte Integer 0, so the fill zeroes positions 3 to 58 before
            ' the fields overwrite their bytes.
            For i As Integer = 3 To 3 + 52
                FilePut(FileNr, 0, i)
            Next
            If .InternalModule Then
                usedtype = 2
            Else
                usedtype = .Modello
            End If
            If usedtype = 4 Then usedtype = 1
            FilePut(FileNr, usedtype, 3) 'EWU3
            FilePut(FileNr, .NumeroSensori, 4)
            FilePut(FileNr, .NumeroUscite, 5)
            FilePut(FileNr, .NumeroTelecomandi, 6)
            FilePut(FileNr, .NumeroTastiere, 7)
            FilePut(FileNr, .HouseAddress(0), 13)
            FilePut(FileNr, .HouseAddress(1), 14)
            FilePut(FileNr, .HouseAddress(2), 15)
            FilePut(FileNr, .HouseAddress(3), 16)

        End With
        FileClose(FileNr)
        Return True
    End Function
    ''' <summary>
    ''' Builds the device-number file: tag 145, the IN and OUT virtual-module counts at 2 and 3,
    ''' then one bitmap per family. For each defined device, bit (Numero-1) Mod 8 is set in byte
    ''' start + (Numero-1)\8, where start is 4 for sensors, 12 for outputs and 20 for remote
    ''' controls. Positions 28 to 31 hold how many defined remotes have types 7, 4, 5 and 6.
    ''' </summary>
    Public Function ScriviDevNum(ByRef NomeFile As String, ByVal indirizzo As Integer, ByVal b2 As Integer) As Boolean
        Dim FileNr As Short
        Dim current As CWLDevice = Nothing
        Dim Tag As Byte = 145
        Dim numericbuffer As Byte
        Dim i As Integer
        FileNr = CShort(FreeFile())
        If System.IO.File.Exists(NomeFile) = True Then
            System.IO.File.Delete(NomeFile)
        End If

        FileOpen(FileNr, NomeFile, OpenMode.Binary)
        FilePut(FileNr, Tag, &H1S)
        For i = 2 To 2 + 68
            FilePut(FileNr, 0, i)
        Next
        FilePut(FileNr, ModulesInNum, 2)
        FilePut(FileNr, ModulesOutNum, 3)
        numericbuffer = 0

        If NumeroSensori <> 0 Then
            For i = 0 To NumeroSensori - 1
                current = GetDevice(0, i)
                If current IsNot Nothing Then
                    ' A byte is flushed when Numero reaches a multiple of 8 or the family count.
                    ' For example, with 16 sensors and sensors 1 and 9 defined, positions 4 and 5
                    ' each receive 0x01.
                    If current.Definito Then numericbuffer = CByte(numericbuffer Or 1 << ((current.Numero - 1) Mod 8))
                    If ((current.Numero Mod 8) = 0) Or current.Numero = NumeroSensori Then
                        FilePut(FileNr, numericbuffer, 4 + (current.Numero - 1) \ 8)
                        numericbuffer = 0
                    End If
                End If
            Next i
        End If


        numericbuffer = 0 'delete previous used buffer
        If NumeroUscite <> 0 Then
            For i = 0 To NumeroUscite - 1
                current = GetDevice(1, i)
                If current IsNot Nothing Then
                    If current.Definito Then numericbuffer = CByte(numericbuffer Or 1 << ((current.Numero - 1) Mod 8))
                    If ((current.Numero Mod 8) = 0) Or current.Numero = NumeroUscite Then
                        FilePut(FileNr, numericbuffer, 12 + (current.Numero - 1) \ 8)
                        numericbuffer = 0
                    End If
                End If
            Next i
        End If

        numericbuffer = 0 'delete previous used buffer
        If NumeroTelecomandi <> 0 Then
            For i = 0 To NumeroTelecomandi - 1
                current = GetDevice(2, i)
                If current IsNot Nothing Then
                    If current.Definito Then numericbuffer = CByte(numericbuffer Or 1 << ((current.Numero - 1) Mod 8))
                    If ((current.Numero Mod 8) = 0) Or current.Numero = NumeroTelecomandi Then
                        FilePut(FileNr, numericbuffer, 20 + (current.Numero - 1) \ 8)
                        numericbuffer = 0
                    End If
                End If
            Next i
        End If
        numericbuffer = 0
        For Each current In mTelecomandi
            If (current.Definito) And (current.Tipo = 7) Then numericbuffer = numericbuffer + CByte(1)
        Next current 'EWU38
        FilePut(FileNr, numericbuffer, 38 - 10)
        numericbuffer = 0
        For Each current In mTelecomandi
            If (current.Definito) And (current.Tipo = 4) Then numericbuffer = numericbuffer + CByte(1)
        Next current 'EWU39
        FilePut(FileNr, numericbuffer, 39 - 10)
        numericbuffer = 0
        For Each current In mTelecomandi
            If (current.Definito) And (current.Tipo = 5) Then numericbuffer = numericbuffer + CByte(1)
        Next current 'EWU40
        FilePut(FileNr, numericbuffer, 40 - 10)
        numericbuffer = 0
        For Each current In mTelecomandi
            If (current.Definito) And (current.Tipo = 6) Then numericbuffer = numericbuffer + CByte(1)
        Next current 'EWU41
        FilePut(FileNr, numericbuffer, 41 - 10)

        numericbuffer = 0 'delete previous used buffer
        If NumeroTastiere <> 0 Then
            For i = 0 To NumeroTastiere - 1
                current = GetDevice(3, i)
                If current IsNot Nothing Then
                    If current.Definito Then numericbuffer = CByte(numericbuffer Or 1 << ((current.Numero - 1) Mod 8))
                    If ((current.Numero Mod 8) = 0) Or current.Numero = NumeroTastiere Then
                        FilePut(FileNr, numericbuffer, 2 + 38 + ((current.Numero) \ 8))
                        numericbuffer = 0
                    End If
                End If
            Next i
        End If
        FileClose(FileNr)
        Return True
    End Function
    ''' <summary>
    ''' Builds one device file: tag 146, family at 2, zero-based index at 3, type at 4 (7 for an
    ''' undefined remote), house address at 5 to 8, terminal and virtual-module index at 9 and 10,
    ''' and absolute position at 11. Position 12 holds the flag byte, and outputs add four event
    ''' bytes at 13 to 16 in reverse order. Returns False when no device has that number.
    ''' </summary>
    Public Function ScriviDevice(ByRef NomeFile As String, ByVal indirizzo As Integer, ByVal Famiglia As Byte, ByVal index As Byte) As Boolean
        Dim FileNr As Short
        Dim current As CWLDevice = Nothing
        Dim usedtype As Byte
        Dim i As Integer
        Dim Devices As Collection = Nothing
        Dim DeviceFound As Boolean = False
        Dim Tag As Byte = 146
        FileNr = CShort(FreeFile())
        If System.IO.File.Exists(NomeFile) = True Then
            System.IO.File.Delete(NomeFile)
        End If

        FileOpen(FileNr, NomeFile, OpenMode.Binary)
        FilePut(FileNr, Tag, &H1S)
        For i = 2 To 2 + 15
            FilePut(FileNr, 0, i)
        Next
        FilePut(FileNr, Famiglia, 2)
        FilePut(FileNr, index, 3)

        Select Case Famiglia
            Case 0
                Devices = mSensori
            Case 1
                Devices = mUscite

            Case 2
                Devices = mTelecomandi
            Case 3
                Devices = mTastiere
        End Select
        For Each current In Devices
            If current.Numero = (index + 1) Then
                DeviceFound = True
                Exit For
            End If
        Next
        If DeviceFound Then
            With current
                If (.Famiglia = 2) And (.Definito = False) Then
                    FilePut(FileNr, 7, 4)
                Else
                    FilePut(FileNr, .Tipo, 4)
                End If
                For i = 0 To 3
                    FilePut(FileNr, .HouseAddress(i), 5 + i)
                Next

                FilePut(FileNr, .IndiceMorsetto, 9)
                FilePut(FileNr, .IndiceModuloVirtuale, 10)
                ' A device without a position takes the lowest free one, which is stored on the
                ' device as well as written.
                If .AbsolutePosition = 0 Then .AbsolutePosition = Me.GetFirstAbsolutePosition()
                FilePut(FileNr, .AbsolutePosition, 11)
                usedtype = 0
                ' Bit 0 marks defined, and bit 1 defined and not excluded. Sensors add filter<<2
                ' and pulses<<4; for example, defined and active with filter 2 and pulses 3 gives
                ' 3 + 8 + 48 = 59.
                If .Definito Then
                    usedtype = CByte(usedtype Or 1)
                    If Not .Escluso Then
                        usedtype = CByte(usedtype Or 2)
                    End If
                End If

                If .Famiglia = 0 Then 'senza escl in defness
                    usedtype = usedtype + (.Filtro << 2) + (.Impulsi << 4)
                End If
                FilePut(FileNr, usedtype, 12)
                If .Famiglia = 1 Then
                    For i = 0 To 3
                        FilePut(FileNr, .EventiSirena(3 - i), 13 + i)
                    Next
                End If
            End With
            FileClose(FileNr)
            Return True
        Else
            FileClose(FileNr)
            Return False
        End If

    End Function
    ''' <summary>
    ''' Builds one virtual-module file: tag 148, direction at 2, index at 3, serial at 4 to 7,
    ''' active flag plus terminal size at 8, address at 9 and active terminal count at 10. Positions
    ''' 11 to 18 hold, for each terminal of this slot, the zero-based number of the defined device
    ''' on it, or Max_Nr_Morsetti_Virtuali when there is none. Directions other than 0 and 1, and
    ''' unknown indexes, still return True with only the header written.
    ''' </summary>
    Public Function ScriviModVirt(ByRef NomeFile As String, ByVal indirizzo As Integer, ByVal Famiglia As Byte, ByVal index As Byte) As Boolean
        Dim FileNr As Short
        Dim current As CWLDevice = Nothing
        Dim usedtype As Byte
        Dim i As Integer
        Dim Devices As Collection = Nothing
        Dim DeviceFound As Boolean = False
        Dim VirtMod As CModuloVirtuale = Nothing
        Dim sens As Collection = Nothing
        Dim Max_Nr_Morsetti_Virtuali As Byte
        Dim Tag As Byte = 148
        FileNr = CShort(FreeFile())
        If System.IO.File.Exists(NomeFile) = True Then
            System.IO.File.Delete(NomeFile)
        End If

        FileOpen(FileNr, NomeFile, OpenMode.Binary)
        FilePut(FileNr, Tag, &H1S)
        For i = 2 To 2 + 15
            FilePut(FileNr, 0, i)
        Next
        FilePut(FileNr, Famiglia, 2)
        FilePut(FileNr, index, 3)

        Select Case Famiglia
            Case 0
                Devices = Me.ModuliVirtualiIN
                If Me.mParent IsNot Nothing Then sens = Me.mSensori
                ' Empty-terminal marker: the sensor count limited by the panel's free lines, or
                ' for outputs the lesser of 8 and the free outputs.
                Max_Nr_Morsetti_Virtuali = CByte(Math.Min(CShort(mModProWL.NumeroSensori), Costanti.NMAX_LINEE - Costanti.N_LINEE_ONBOARD))
            Case 1
                Devices = Me.ModuliVirtualiOUT
                If Me.mParent IsNot Nothing Then sens = Me.mUscite
                Max_Nr_Morsetti_Virtuali = CByte(Math.Min(8, Costanti.NMAX_USCITE - Costanti.N_USCITE_ONBOARD))
            Case Else
                FileClose(FileNr)
                Return True
        End Select

        'traccia Modulo virtuale Address:
        For Each VirtMod In Devices
            If VirtMod.Index = index Then
                DeviceFound = True
                Exit For
            End If
        Next
        If DeviceFound Then
            With VirtMod
                For i = 0 To 3
                    FilePut(FileNr, .SerialNumber(i), 4 + i)
                Next i
                ' A slot with active terminals is forced active before its flag byte is written.
                If .NumeroMorsettiVirtualiAttivi > 0 Then .Attivo = True 'FORZO L'ATTIVAZIONE...
                usedtype = IIf(.Attivo, &H80, 0) + .bInputNum
                FilePut(FileNr, usedtype, 8)
                FilePut(FileNr, .Indirizzo, 9)
                FilePut(FileNr, .NumeroMorsettiVirtualiAttivi, 10)

                For i = 0 To 7
                    DeviceFound = False
                    For Each current In sens
                        If (current.Definito And current.IndiceModuloVirtuale = index And current.IndiceMorsetto = i) Then
                            FilePut(FileNr, current.Numero - 1, 11 + i)
                            DeviceFound = True
                            Exit For
                        End If
                    Next current
                    If DeviceFound = False Then FilePut(FileNr, Max_Nr_Morsetti_Virtuali, 11 + i)
                Next i
            End With
            FileClose(FileNr)
            Return True
        Else

            FileClose(FileNr)
            Return True
        End If

    End Function
    ''' <summary>
    ''' Builds one key file: tag 147, remote index at 2, key index at 3, action at 4 and parameter
    ''' at 5. Returns False when the remote does not exist or the key index reaches its type's key
    ''' count (type 7: 1, 4: 4, 5: 5, 6: 7, others 0); for example, key index 4 on a type 4 remote
    ''' is rejected.
    ''' </summary>
    Public Function ScriviKey(ByRef NomeFile As String, ByVal indirizzo As Integer, ByVal IndiceTelecomando As Byte, ByVal IndiceTasto As Byte) As Boolean
        Dim FileNr As Short
        Dim i As Integer
        Dim RCFound As Boolean = False
        Dim RC As CWLDevice = Nothing
        Dim ctasto As Integer
        Dim Tag As Byte
        Tag = 147
        FileNr = CShort(FreeFile())
        If System.IO.File.Exists(NomeFile) = True Then
            System.IO.File.Delete(NomeFile)
        End If
        fmainform.ADebug("Scrivo tasto telecomando " & CStr(IndiceTelecomando) & " Tasto " & CStr(IndiceTasto + 1))
        FileOpen(FileNr, NomeFile, OpenMode.Binary)
        FilePut(FileNr, Tag, &H1S)
        For i = 2 To 2 + 3
            FilePut(FileNr, 0, i)
        Next
        FilePut(FileNr, IndiceTelecomando, 2)
        FilePut(FileNr, IndiceTasto, 3)
        RC = Nothing
        For Each RC In mTelecomandi
            If RC.Numero = (IndiceTelecomando + 1) Then
                RCFound = True
                Exit For
            End If
        Next
        If RCFound Then
            ctasto = 0
            With RC
                Select Case .Tipo
                    Case 7
                        ctasto = 1
                    Case 4
                        ctasto = 4
                    Case 5
                        ctasto = 5
                    Case 6
                        ctasto = 7
                    Case 8, 9

                        ctasto = 0
                End Select
                fmainform.ADebug("n tasti " & CStr(ctasto))
                If IndiceTasto >= ctasto Then
                    FileClose(FileNr)
                    Return False
                End If

                With .Key(IndiceTasto)
                    FilePut(FileNr, .Action, 4)
                    FilePut(FileNr, .Param, 5)
                End With
            End With
            FileClose(FileNr)
            Return True
        Else
            FileClose(FileNr)
            Return False
        End If
    End Function
    ''' <summary>
    ''' The file name is set on the driver before the send call; the four senders below follow the
    ''' same order.
    ''' </summary>
    Public Shared Sub InviaCommonConf(ByRef NomeFile As String, ByVal p1 As Integer, ByVal p2 As Integer)
        fmainform.LclCE64DRv.CE64TDrvNomeFile = NomeFile
        fmainform.LclCE64DRv.CE64TDrvInviaCommonConfIFR()
    End Sub
    Public Shared Sub InviaDevNum(ByRef NomeFile As String, ByVal p1 As Integer, ByVal p2 As Integer)
        fmainform.LclCE64DRv.CE64TDrvNomeFile = NomeFile
        fmainform.LclCE64DRv.CE64TDrvInviaDevNumIFR()
    End Sub
    Public Shared Sub InviaDevStruct(ByRef NomeFile As String, ByVal p1 As Integer, ByVal p2 As Integer)
        fmainform.LclCE64DRv.CE64TDrvNomeFile = NomeFile
        fmainform.LclCE64DRv.CE64TDrvInviaDevStructIFR()
    End Sub
    Public Shared Sub InviaVirtMod(ByRef NomeFile As String, ByVal p1 As Integer, ByVal p2 As Integer)
        fmainform.LclCE64DRv.CE64TDrvNomeFile = NomeFile
        fmainform.LclCE64DRv.CE64TDrvInviaVirtModIFR()
    End Sub

    Public Shared Sub InviaKeyStruct(ByRef NomeFile As String, ByVal p1 As Integer, ByVal p2 As Integer)
        fmainform.LclCE64DRv.CE64TDrvNomeFile = NomeFile
        fmainform.LclCE64DRv.CE64TDrvInviaKeyStructIFR()
    End Sub

    'Crea nuovo modulo virtuale connesso al modulo pContainer
    Private Function createModule(ByVal tipo As Integer) As CModuloVirtuale
        ' Claims the next virtual slot for a new virtual module. Type 0 needs a free panel input
        ' module and an undefined panel line, and type 1 a free output module and an undefined
        ' output. The slot whose index equals the current count is linked to the panel module,
        ' which is marked present, and is set to four terminals with none in use before the count
        ' is raised. Returns Nothing when no module, slot or free line or output is available.
        Dim Num As Integer
        Dim virtMod As CModuloVirtuale
        Dim ModBase As Object
        Select Case tipo
            Case 0  'cerca morsetto libero IN modulo hybrid
                ModBase = rf_getVmFreeAddr(0)
                If Not IsNothing(ModBase) Then
                    Num = ModulesInNum
                    ' Slots are taken by count: with two IN modules active, the next is slot "2",
                    ' and at six the IN slots are exhausted.
                    If Num > ModuliVirtualiIN.Count - 1 Then Return Nothing
                    If IsNothing(GetPanel.PrimaLineaNonDefinita) Then Return Nothing
                    ModBase.Presente = True
                    virtMod = CType(ModuliVirtualiIN.Item(CStr(Num)), CModuloVirtuale)
                    virtMod.SetModulo(ModBase)
                    virtMod.Indirizzo = ModBase.Numero
                    virtMod.Attivo = True
                    virtMod.Set4Mors() 'sono moduli hybrid...
                    virtMod.NumeroMorsettiVirtualiAttivi = 0 'inizializza il numero di morsetti attivi a 0 e incrementa al successivo
                    virtMod.MorsettiOccupati = 0 'nessun segnale collegato
                    ModulesInNum += 1
                    ToBeSent = True
                    My.Forms.frmMain.ADebug("Creato modulo indirizzo " & CStr(virtMod.Indirizzo) & " N.totale moduli " & CStr(ModulesInNum))
                    Return virtMod
                Else
                    Return Nothing
                End If
            Case 1  'cerca morsetto libero OUT modulo hybrid
                ModBase = rf_getVmFreeAddr(1)
                If Not IsNothing(ModBase) Then
                    Num = ModulesOutNum
                    If Num > ModuliVirtualiOUT.Count - 1 Then Return Nothing
                    If IsNothing(GetPanel.PrimaUscitaNonDefinita) Then Return Nothing
                    virtMod = CType(ModuliVirtualiOUT.Item(CStr(Num)), CModuloVirtuale)
                    ModBase.Presente = True
                    virtMod.SetModulo(ModBase)
                    virtMod.Indirizzo = ModBase.Numero
                    virtMod.Attivo = True
                    virtMod.Set4Mors() 'sono moduli hybrid...
                    virtMod.NumeroMorsettiVirtualiAttivi = 0 'inizializza il numero di morsetti attivi a 0 e incrementa al successivo
                    virtMod.MorsettiOccupati = 0 'nessun segnale collegato
                    ModulesOutNum += 1
                    ToBeSent = True
                    Return virtMod
                Else
                    Return Nothing
                End If
        End Select
        Return Nothing
    End Function
    'Cerca modulo physical virtual address libero
    Private Function rf_getVmFreeAddr(ByVal modType As Byte) As Object
        ' Finds a panel module that is not yet present, to host a virtual module. For inputs the
        ' search starts at address 10, wraps to 0 on reaching NMAX_MODULI_INPUT and tries
        ' NMAX_MODULI_INPUT+1 addresses. For outputs it scans downward from the top of the last
        ' group of eight; with 12 output modules, for example, NumUsedByte is 2, so 15 to 12 are
        ' skipped and the search starts at 11. A present module at an address moves the search on
        ' to the next address.
        Dim NumModuli As Byte
        Dim numText As Integer
        Dim NumUsedByte As Byte
        Dim i As Integer
        Dim kk As Integer
        Dim found As Boolean
        found = False
        Dim mInOut As CModuloInOut
        Dim currentmod As CModuloInOut
        Select Case modType
            Case 0
                NumModuli = CByte(Costanti.NMAX_MODULI_INPUT)
                kk = 10
                For i = 0 To Costanti.NMAX_MODULI_INPUT
                    For Each mInOut In mParent.ModuliInput

                        If mInOut.Numero = kk Then
                            If mInOut.Presente = False Then
                                My.Forms.frmMain.ADebug("Trovato Indirizzo libero " & CStr(kk))
                                Return mInOut
                            End If
                        End If
                    Next
                    kk += 1
                    If kk >= Costanti.NMAX_MODULI_INPUT Then kk = 0
                Next
            Case 1
                NumModuli = CByte(Costanti.NMAX_MODULI_OUTPUT)
                NumUsedByte = IIf((NumModuli Mod 8) = 0, NumModuli \ 8, NumModuli \ 8 + 1)
                For numText = NumUsedByte - 1 To 0 Step -1
                    If found Then Exit For
                    For kk = 7 To 0 Step -1
                        If found Then Exit For
                        i = numText * 8 + kk
                        If (i >= Costanti.NMAX_MODULI_OUTPUT) Then

                        Else
                            For Each currentmod In mParent.ModuliOutput  'accertato
                                If currentmod.Numero = i Then
                                    If currentmod.Presente = False Then  'accertato
                                        found = True

                                        Return currentmod

                                    Else
                                        Exit For
                                    End If
                                End If
                            Next
                        End If

                    Next
                Next


        End Select
        Return Nothing

    End Function
    ''' <summary>
    ''' Returns True as soon as one sensor is defined; the next three functions do the same for
    ''' outputs, remote controls and keypads.
    ''' </summary>
    Public Function HasSensor() As Boolean
        For Each curr As CWLDevice In mSensori
            If curr.Definito Then Return True
        Next
        Return False
    End Function
    Public Function HasOutput() As Boolean
        For Each curr As CWLDevice In mUscite
            If curr.Definito Then Return True
        Next
        Return False

    End Function
    Public Function HasRemoteControl() As Boolean

        For Each curr As CWLDevice In mTelecomandi
            If curr.Definito Then Return True
        Next
        Return False
    End Function
    Public Function HasKeypad() As Boolean
        For Each curr As CWLDevice In mTastiere
            If curr.Definito Then Return True
        Next
        Return False
    End Function


    ''' <summary>
    ''' Places a device. Sensors and outputs need a terminal: the first active slot below the
    ''' current count that has free terminals is used. A full slot with fewer than 8 terminals is
    ''' expanded first, and otherwise a new virtual module is created. On success the terminal index
    ''' and slot index are recorded, sensors set their panel line's TipoRFL to 4, and the device
    ''' gets the lowest free absolute position and becomes defined. If result stays 0xFF, the device
    ''' is left unchanged.
    ''' </summary>
    Public Sub AddDevice(ByRef Device As CWLDevice)
        Dim found_mod As Boolean = False
        Dim found_space As Boolean = False
        Dim mfound_index As Integer
        Dim found_mod_index As Integer
        Dim current_mod As CModuloVirtuale
        ' 0xFF marks failure; any other value returned by addToModule is the terminal index.
        Dim result As Byte = &HFFS  'NRP_ERROR
        Dim NumModuli As Integer
        current_mod = Nothing
        Select Case Device.Famiglia
            Case 0
                NumModuli = ModulesInNum

                ' Only slots with an index below ModulesInNum count as in use; with none in use, a
                ' module is created straight away.
                If NumModuli > 0 Then
                    For Each current_mod In ModuliVirtualiIN
                        With current_mod
                            If .Attivo = False Then Continue For
                            If .Index > NumModuli - 1 Then Continue For
                            If .bActiveInputNum < .bInputNum Then


                                mfound_index = found_mod_index 'usa l'indice una istanza successiva a quella trovata
                                found_space = True
                            End If
                            If .bActiveInputNum = .bInputNum And .bInputNum < 8 Then
                                mfound_index = found_mod_index
                                found_mod = True

                            End If
                            If found_space Or found_mod Then
                                Exit For
                            End If
                        End With

                    Next current_mod
                    ' The scan stops at the first slot that passes either test, so expansion
                    ' happens only when no earlier slot had free terminals.
                    If found_space Then 'creato nuovo modulo
                        result = current_mod.addToModule()

                    ElseIf found_mod Then  'modulo non espanso
                        current_mod.ExpandModule()
                        result = current_mod.addToModule()

                    Else
                        current_mod = createModule(0)
                        If Not IsNothing(current_mod) Then result = current_mod.addToModule()


                    End If
                Else
                    current_mod = createModule(0)
                    If Not IsNothing(current_mod) Then result = current_mod.addToModule()

                End If

            ' Same search over the OUT slot, bounded by ModulesOutNum.
            Case 1
                NumModuli = ModulesOutNum
                found_mod = False
                found_space = False
                If NumModuli > 0 Then
                    For Each current_mod In ModuliVirtualiOUT
                        With current_mod
                            If .Attivo = False Then Continue For
                            If .Index > NumModuli - 1 Then Continue For
                            If .bActiveInputNum < .bInputNum Then

                                mfound_index = found_mod_index 'usa l'indice una istanza successiva a quella trovata
                                found_space = True
                            End If
                            If .bActiveInputNum = .bInputNum And .bInputNum < 8 Then
                                mfound_index = found_mod_index
                                found_mod = True

                            End If
                            If found_space Or found_mod Then
                                Exit For
                            End If
                        End With

                    Next current_mod
                    If found_space Then 'creato nuovo modulo
                        result = current_mod.addToModule()

                    ElseIf found_mod Then  'modulo non espanso
                        current_mod.ExpandModule()
                        result = current_mod.addToModule()

                    Else
                        current_mod = createModule(1)
                        If Not IsNothing(current_mod) Then result = current_mod.addToModule()


                    End If
                Else
                    current_mod = createModule(1)
                    If Not IsNothing(current_mod) Then result = current_mod.addToModule()

                End If
            ' Remote controls and keypads need no terminal, so result 0 only lets the common steps
            ' below run.
            Case 2, 3
                result = 0
        End Select

        If result <> &HFFS Then
            If (Device.Famiglia = 0) Or (Device.Famiglia = 1) Then
                Device.IndiceModuloVirtuale = current_mod.Index
                Device.IndiceMorsetto = result

                If Device.Famiglia = 0 Then
                    'esiste la riga??
                    Device.LineaAssociata.TipoRFL = 4
                End If
                Device.UpdateName()
            End If
            Device.AbsolutePosition = GetFirstAbsolutePosition()
            Device.Definito = True

        End If

    End Sub
    ''' <summary>
    ''' Frees a slot: it becomes inactive and is unlinked from its panel module, and the IN or OUT
    ''' count is lowered but never below zero.
    ''' </summary>
    Private Sub DestroyModule(ByVal M As CModuloVirtuale)
        M.Attivo = False
        M.SetModulo(Nothing) 'disconnette il modulo
        ToBeSent = True
        If M.isIn Then
            If ModulesInNum > 0 Then ModulesInNum = ModulesInNum - 1

        Else
            If ModulesOutNum > 0 Then ModulesOutNum = ModulesOutNum - 1
        End If
    End Sub
    ''' <summary>
    ''' Releases the device's terminal on its virtual slot, unlinks that terminal on the panel and
    ''' clears the device. Remote controls and keypads are only cleared. Definito is reset in every
    ''' case, even when no slot matched.
    ''' </summary>
    Public Sub RemoveDevice(ByRef device As CWLDevice)
        Dim found As Boolean = False
        Dim VirtMod As CModuloVirtuale = Nothing
        Select Case device.Famiglia
            Case 0
                For Each VirtMod In ModuliVirtualiIN
                    If VirtMod.Index = device.IndiceModuloVirtuale Then
                        found = True
                        Exit For
                    End If
                Next VirtMod
                If found = True Then
                    VirtMod.RemoveFromModule(device.IndiceMorsetto)
                    If Not IsNothing(mParent) Then mParent.DisassociaMorsetto(VirtMod.GetModulo, device.IndiceMorsetto)
                    device.Clear()
                    ' bActiveInputNum is read after RemoveFromModule, so removing the last
                    ' terminal destroys the slot.
                    If VirtMod.bActiveInputNum = 0 Then DestroyModule(VirtMod)
                End If

            Case 1
                For Each VirtMod In ModuliVirtualiOUT
                    If VirtMod.Index = device.IndiceModuloVirtuale Then
                        found = True
                        Exit For
                    End If
                Next VirtMod
                If found = True Then
                    VirtMod.RemoveFromModule(device.IndiceMorsetto)
                    If Not IsNothing(mParent) Then mParent.DisassociaMorsetto(VirtMod.GetModulo, device.IndiceMorsetto)
                    device.Clear()
                    If VirtMod.bActiveInputNum = 0 Then DestroyModule(VirtMod)
                End If
            Case 2, 3
                device.Clear()

        End Select
        device.Definito = False

    End Sub

    ''' <summary>
    ''' Looks the slot up by its string key; a missing key makes Collection.Item throw, which is
    ''' turned into Nothing.
    ''' </summary>
    Public Function GetModuloVirtualeIN(ByVal indice As Integer) As CModuloVirtuale
        Try
            Return CType(ModuliVirtualiIN.Item(CStr(indice)), CModuloVirtuale)
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    Public Function GetModuloVirtualeOUT(ByVal indice As Integer) As CModuloVirtuale
        Try
            Return CType(ModuliVirtualiOUT.Item(CStr(indice)), CModuloVirtuale)
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Returns the smallest position from 1 upward that no sensor, output or remote control uses;
    ''' keypads are not checked. For example, sensors at 1 and 2 and a remote at 3 give 4. Continue
    ''' Do still evaluates the Loop While condition, which is True at that point.
    ''' </summary>
    Public Function GetFirstAbsolutePosition() As Byte
        Dim found As Boolean
        GetFirstAbsolutePosition = 0
        Dim current As CWLDevice
        Do
            GetFirstAbsolutePosition += CByte(1)
            found = False
            For Each current In mSensori
                If current.AbsolutePosition = GetFirstAbsolutePosition Then
                    found = True
                    Exit For
                End If
            Next
            If found Then 'cerca in uscite
            Else
                For Each current In mUscite
                    If current.AbsolutePosition = GetFirstAbsolutePosition Then
                        found = True
                        Exit For
                    End If
                Next
            End If
            If found Then
                Continue Do
            Else
                For Each current In mTelecomandi
                    If current.AbsolutePosition = GetFirstAbsolutePosition Then
                        found = True
                        Exit For
                    End If
                Next
            End If
        Loop While found
    End Function

    'non seleziona l'indice così...
    Public Function PrimoDeviceLibero(ByVal famiglia As String, ByVal Centrale As CCentrale) As CWLDevice
        ' Returns the first undefined device of the family named by the first letter (s, u, t, k).
        ' For sensors, the panel must also have fewer than NMAX_LINEE lines; otherwise the result
        ' is Nothing.
        Dim current_dev As CWLDevice
        Dim target As Collection
        Select Case Left(famiglia, 1)
            Case "s"
                target = mSensori
            Case "u"
                target = mUscite
            Case "t"
                target = mTelecomandi
            Case "k"
                target = mTastiere
            Case Else
                Return Nothing
        End Select
        For Each current_dev In target
            If Not current_dev.Definito Then
                If Left(famiglia, 1) = "s" Then
                    If Centrale.Linee.Count < Costanti.NMAX_LINEE Then
                        Return current_dev
                    Else
                        Return Nothing
                    End If
                Else
                    Return current_dev
                End If
            End If
        Next
        Return Nothing
    End Function
    ''' <summary>
    ''' Builds event text from the event's Tipo bytes. Byte 0 is the event code; for remote keys,
    ''' byte 2 is the remote index and byte 1 the key, shown one-based, while siren events take the
    ''' output index from byte 1. Collection.Item with a number is a one-based position, hence the
    ''' +1; byte 2 = 0, for example, selects the first remote. An index out of range only drops the
    ''' device part, and an unknown code appends string 8097.
    ''' </summary>
    Public Overrides Function StringaEvento(ByVal Evento As frmEventi.MEM_EV_Struct) As String
        Dim Buffer As String = ""
        StringaEvento = Buffer
        Dim dev As CWLDevice

        Select Case Evento.Tipo(0)

            Case EvModWL.RT_WR_EVENT_RC_KEY

                Buffer = GetLocaleString(IDLingua, "str" & CStr(EN_MENU_STRING_EVENTO_RC))
                Try
                    dev = mTelecomandi.Item(Evento.Tipo(2) + 1)
                Catch ex As Exception
                    dev = Nothing
                End Try
                If dev IsNot Nothing Then
                    Buffer = Buffer & " " & dev.HouseAddressString(True) & ": " & GetLocaleString(IDLingua, "str" & CStr(EN_MENU_STRING_TASTO_PREMUTO)) & " " & CStr(Evento.Tipo(1) + 1)
                End If
            Case EvModWL.RT_WR_EVENT_SIR_LOW_BAT
                Buffer = GetLocaleString(IDLingua, "str" & CStr(EN_MENU_STRING_BATTERIA_BASSA)) & " " & GetLocaleString(IDLingua, "str" & CStr(EN_MENU_STRING_EVENTO_SIRENA))
                Try
                    dev = mUscite.Item(Evento.Tipo(1) + 1)
                Catch ex As Exception
                    dev = Nothing
                End Try
                If dev IsNot Nothing Then
                    Buffer = Buffer & " " & dev.HouseAddressString(True)
                End If
            Case EvModWL.RT_WR_EVENT_SIR_LOW_BAT_R
                Buffer = GetLocaleString(IDLingua, "str" & CStr(EN_MENU_STRING_RIPRISTINO_BATTERIA_BASSA)) & " " & GetLocaleString(IDLingua, "str" & CStr(EN_MENU_STRING_EVENTO_SIRENA))
                Try
                    dev = mUscite.Item(Evento.Tipo(1) + 1)
                Catch ex As Exception
                    dev = Nothing
                End Try
                If dev IsNot Nothing Then
                    Buffer = Buffer & " " & dev.HouseAddressString(True)
                End If
            Case EvModWL.RT_WR_EVENT_SIR_LOST
                Buffer = GetLocaleString(IDLingua, "str" & CStr(EN_MENU_STRING_DISP_PERSO)) & " " & GetLocaleString(IDLingua, "str" & CStr(EN_MENU_STRING_EVENTO_SIRENA))
                Try
                    dev = mUscite.Item(Evento.Tipo(1) + 1)
                Catch ex As Exception
                    dev = Nothing
                End Try
                If dev IsNot Nothing Then
                    Buffer = Buffer & " " & dev.HouseAddressString(True)
                End If
            Case EvModWL.RT_WR_EVENT_SIR_LOST_R
                Buffer = GetLocaleString(IDLingua, "str" & CStr(EN_MENU_STRING_RIPRISTINO_DISP_PERSO)) & " " & GetLocaleString(IDLingua, "str" & CStr(EN_MENU_STRING_EVENTO_SIRENA))
                Try
                    dev = mUscite.Item(Evento.Tipo(1) + 1)
                Catch ex As Exception
                    dev = Nothing
                End Try
                If dev IsNot Nothing Then
                    Buffer = Buffer & " " & dev.HouseAddressString(True)
                End If
            Case EvModWL.RT_WR_EVENT_SIR_TAMPER
                Buffer = GetLocaleString(IDLingua, "str" & CStr(EN_MENU_STRING_ALLARME_TAMPER)) & " " & GetLocaleString(IDLingua, "str" & CStr(EN_MENU_STRING_EVENTO_SIRENA))
                Try
                    dev = mUscite.Item(Evento.Tipo(1) + 1)
                Catch ex As Exception
                    dev = Nothing
                End Try
                If dev IsNot Nothing Then
                    Buffer = Buffer & " " & dev.HouseAddressString(True)
                End If
            Case EvModWL.RT_WR_EVENT_SIR_TAMPER_R
                Buffer = GetLocaleString(IDLingua, "str" & CStr(EN_MENU_STRING_RIPRISTINO_ALLARME_TAMPER)) & " " & GetLocaleString(IDLingua, "str" & CStr(EN_MENU_STRING_EVENTO_SIRENA))
                Try
                    dev = mUscite.Item(Evento.Tipo(1) + 1)
                Catch ex As Exception
                    dev = Nothing
                End Try
                If dev IsNot Nothing Then
                    Buffer = Buffer & " " & dev.HouseAddressString(True)
                End If
            Case EvModWL.RT_WR_EVENT_MODULE_RESET
                Buffer = GetLocaleString(IDLingua, "str" & CStr(EN_MENU_STRING_EVENTO_RESET_MODULO))
            Case Else
                Buffer = Buffer + GetLocaleString(IDLingua, "str" & CStr(8097))
        End Select
        StringaEvento = Buffer
        Return StringaEvento
    End Function

    ''' <summary>
    ''' Checks CRC entries 1, 3, 5, 7 and 9, and for each one that differs queues SM_Scarico steps
    ''' with the tags of the matching files. Entry 1 queues configuration and device numbers (144,
    ''' 145). Entries 3 to 9 queue the device records (146) of families 0 to 3, plus virtual modules
    ''' (148) for families 0 and 1 and keys (147) for family 2.
    ''' </summary>
    Public Shared Sub VerificaCRCModuloWL(ByRef CRC() As Byte, ByVal Modulo As CModuloWL)

        If Modulo.IsDifferentOrModified(CRC, 1) Then
            SM_Scarico.AddScaricoStep(144, 0, 0, 0, Modulo.Numero)
            SM_Scarico.AddScaricoStep(145, 0, 0, 0, Modulo.Numero)
        End If

        If Modulo.IsDifferentOrModified(CRC, 3) Then
            SM_Scarico.AddScaricoStep(146, 0, 32768, 0, Modulo.Numero)
            SM_Scarico.AddScaricoStep(148, 0, 32768, 0, Modulo.Numero)
        End If

        If Modulo.IsDifferentOrModified(CRC, 5) Then
            SM_Scarico.AddScaricoStep(146, 1, 32768, 0, Modulo.Numero)
            SM_Scarico.AddScaricoStep(148, 1, 32768, 0, Modulo.Numero)
        End If

        If Modulo.IsDifferentOrModified(CRC, 7) Then
            SM_Scarico.AddScaricoStep(146, 2, 32768, 0, Modulo.Numero)
            SM_Scarico.AddScaricoStep(147, 0, 32768, 32768, Modulo.Numero)
        End If
        If Modulo.IsDifferentOrModified(CRC, 9) Then
            SM_Scarico.AddScaricoStep(146, 3, 32768, 0, Modulo.Numero)
        End If


    End Sub

    ''' <summary>
    ''' Each defined device whose four house address bytes are all zero triggers a prompt; style 20
    ''' combines Yes/No buttons with the critical icon. No returns Errore at once. Yes removes the
    ''' device and makes the result Modified, and the device stays in its list as undefined.
    ''' </summary>
    Public Overrides Function CheckSetup() As Costanti.Check
        Dim current As CWLDevice
        Dim result As Costanti.Check
        Dim ModBuffer(3) As Byte

        result = Costanti.Check.OK

        For Each current In mSensori
            If current.Definito Then
                If current.HouseAddress(0) = 0 And current.HouseAddress(1) = 0 And current.HouseAddress(2) = 0 And current.HouseAddress(3) = 0 Then
                    Dim s As String = CStr(GetLocaleString(IDLingua, "str" & CStr(9249)) _
                                           & current.Numero.ToString _
                                           & "(" & Trim(current.Nome) _
                                           & ") " & CStr(GetLocaleString(IDLingua, "str" & CStr(9250))) _
                                           & " " & vbCrLf _
                                           & CStr(GetLocaleString(IDLingua, "str" & CStr(9251))))
                    If MsgBox(s, CType(20, MsgBoxStyle), CStr(GetLocaleString(IDLingua, "str" & CStr(1862)))) = MsgBoxResult.No Then Return Costanti.Check.Errore
                    RemoveDevice(current)
                    result = Costanti.Check.Modified
                End If
            End If
        Next
        For Each current In mUscite
            If current.Definito Then
                If current.HouseAddress(0) = 0 And current.HouseAddress(1) = 0 And current.HouseAddress(2) = 0 And current.HouseAddress(3) = 0 Then
                    Dim s As String = CStr(GetLocaleString(IDLingua, "str" & CStr(9249)) _
                                           & current.Numero.ToString _
                                           & "(" & Trim(current.Nome) _
                                           & ") " & CStr(GetLocaleString(IDLingua, "str" & CStr(9250))) _
                                           & " " & vbCrLf _
                                           & CStr(GetLocaleString(IDLingua, "str" & CStr(9251))))
                    If MsgBox(s, CType(20, MsgBoxStyle), CStr(GetLocaleString(IDLingua, "str" & CStr(1862)))) = MsgBoxResult.No Then Return Costanti.Check.Errore
                    RemoveDevice(current)
                    result = Costanti.Check.Modified
                End If
            End If
        Next
        For Each current In mTelecomandi
            If current.Definito Then
                If current.HouseAddress(0) = 0 And current.HouseAddress(1) = 0 And current.HouseAddress(2) = 0 And current.HouseAddress(3) = 0 Then
                    Dim s As String = CStr(GetLocaleString(IDLingua, "str" & CStr(9249)) _
                                           & current.Numero.ToString _
                                           & "(" & Trim(current.Nome) _
                                           & ") " & CStr(GetLocaleString(IDLingua, "str" & CStr(9250))) _
                                           & " " & vbCrLf _
                                           & CStr(GetLocaleString(IDLingua, "str" & CStr(9251))))
                    If MsgBox(s, CType(20, MsgBoxStyle), CStr(GetLocaleString(IDLingua, "str" & CStr(1862)))) = MsgBoxResult.No Then Return Costanti.Check.Errore
                    RemoveDevice(current)
                    result = Costanti.Check.Modified
                End If
            End If
        Next
        For Each current In mTastiere
            If current.Definito Then
                If current.HouseAddress(0) = 0 And current.HouseAddress(1) = 0 And current.HouseAddress(2) = 0 And current.HouseAddress(3) = 0 Then
                    Dim s As String = CStr(GetLocaleString(IDLingua, "str" & CStr(9249)) _
                                           & current.Numero.ToString _
                                           & "(" & Trim(current.Nome) _
                                           & ") " & CStr(GetLocaleString(IDLingua, "str" & CStr(9250))) _
                                           & " " & vbCrLf _
                                           & CStr(GetLocaleString(IDLingua, "str" & CStr(9251))))
                    If MsgBox(s, CType(20, MsgBoxStyle), CStr(GetLocaleString(IDLingua, "str" & CStr(1862)))) = MsgBoxResult.No Then Return Costanti.Check.Errore
                    RemoveDevice(current)
                    result = Costanti.Check.Modified
                End If
            End If
        Next
        Return result
    End Function
#End Region


End Class
