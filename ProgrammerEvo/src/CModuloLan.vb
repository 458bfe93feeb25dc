' Models a LAN expansion module of a panel: its network settings live in a value-object structure,
' which is converted to a packed 215-byte binary record for the project file, to child elements of
' a MODULO_LAN XML node, and to a row of a report table. Salva builds the record, opens the XML
' node, lets the base class write first and then appends the record; Carica reads the record back
' into the value object. The public address arrays act as an editing buffer: updateIP pushes them
' into the value object and loadIP copies the stored bytes back. Setters of sent settings raise
' toBeSent.
Option Explicit On
Imports System.Xml
Friend Class CModuloLAN
	Inherits CModuloEsterno
    Private Const XML_TAG_MODULO_LAN As String = "MODULO_LAN"

	' ###############################################################################################################################
	' ########################################################  INTERFACE  ##########################################################
	' ###############################################################################################################################
	' IP necessario per la programmazione
	Public IPaddress() As Byte = {10, 1, 247, 119}
	Public netMask() As Byte = {255, 255, 0, 0}
	Public gateWay() As Byte = {10, 1, 255, 1}
    Public dns() As Byte = {10, 1, 244, 2}


	''' <summary>
	''' Event codes matched by StringaEvento against the first byte of an event's Tipo array.
	''' </summary>
	Public Enum EvModLan
		RT_WR_EVENT_FALSE_CODE = 0
		RT_WR_EVENT_FALSE_SID = 1
		RT_WR_EVENT_SW_UPGRADE = 2
		RT_WR_EVENT_SW_UPGRADE_OK = 3
		RT_WR_EVENT_SW_UPGRADE_ERROR = 4
		''' <summary>
		''' This value is not handled in StringaEvento, so an event carrying it gets the generic
		''' text.
		''' </summary>
		RT_WR_EVENT_NUM_OF = 5 'numero eventi ciclico!
		
	End Enum
	
	' STRUTTURA PER IL FILE SU DB
	<Runtime.InteropServices.StructLayoutAttribute(Runtime.InteropServices.LayoutKind.Sequential, CharSet:=Runtime.InteropServices.CharSet.Ansi, Pack:=1)> _
	Private Structure rkModProLAN
        ''' <summary>
        ''' Binary layout written and read by FilePut/FileGet: sequential, packed to 1 byte, with
        ''' VBFixedArray giving fixed array sizes. The sizes add up to 1+1+2+4*4+2+193 = 215 bytes,
        ''' the length checked in Class_Initialize_Renamed, so adding or resizing a field shifts
        ''' every later module in the file.
        ''' </summary>
        <Runtime.InteropServices.MarshalAsAttribute(Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedArray(0)> Public IDChar() As Byte				'0 
        Public MPE_Nr As Byte             '1
        Public DHCPen As Short            '2-3
        <Runtime.InteropServices.MarshalAsAttribute(Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=4), VBFixedArray(3)> Public IPaddress() As Byte		 '4-7
        <Runtime.InteropServices.MarshalAsAttribute(Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=4), VBFixedArray(3)> Public netMask() As Byte		 '8-11
        <Runtime.InteropServices.MarshalAsAttribute(Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=4), VBFixedArray(3)> Public gateWay() As Byte		 '12-15
        <Runtime.InteropServices.MarshalAsAttribute(Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=4), VBFixedArray(3)> Public dns() As Byte			 '16-19
        <Runtime.InteropServices.MarshalAsAttribute(Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=2), VBFixedArray(1)> Public appP() As Byte			 '20-21
        <Runtime.InteropServices.MarshalAsAttribute(Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=193), VBFixedArray(192)> Public Void() As Byte			' da 22 a 214 (totale 215 byte)
		''' <summary>
		''' Converts the value object into the binary record. The address arrays are assigned by
		''' reference, not copied.
		''' </summary>
		Public Sub init(ByVal valueObject As rkModProVOLAN) 'convert ValueObject in DBRecord
            IDChar = modMain.StringToBytesArray(valueObject.IDChar)
            MPE_Nr = valueObject.MPE_Nr
            DHCPen = modMain.BooleanToUInt16(valueObject.DHCPenabled)
            IPaddress = valueObject.IPaddress
            netMask = valueObject.netMask
            gateWay = valueObject.gateWay
            dns = valueObject.dns
            ' Stores the port low byte first: 50080 is &HC3A0, giving appP = {160, 195}.
            appP = New Byte() {CByte(&HFF And valueObject.appPort), CByte((&HFF00 And valueObject.appPort) >> 8)}
		End Sub
	End Structure

	''' <summary>
	''' Working form of the record used by the class, with String, Boolean and UInt16 in place of
	''' raw bytes; the offset comments refer to the binary record.
	''' </summary>
	Private Structure rkModProVOLAN
		Public IDChar As String				'0 
		Public MPE_Nr As Byte				'1
		Public DHCPenabled As Boolean		'2-3
		Public IPaddress() As Byte			'4-7
		Public netMask() As Byte			'8-11
		Public gateWay() As Byte			'12-15
		Public dns() As Byte			'16-19
		Public appPort As UInt16			'20-21
		''' <summary>
		''' Fills the value object from a record read from file; MPE_Nr is taken from the record, so
		''' Carica then copies it to the base number.
		''' </summary>
		Public Sub init(ByVal record As rkModProLAN)
            IDChar = modMain.BytesArrayToString(record.IDChar)
            DHCPenabled = modMain.UInt16ToBoolean(record.DHCPen)
            MPE_Nr = record.MPE_Nr
            IPaddress = record.IPaddress
            netMask = record.netMask
            gateWay = record.gateWay
            dns = record.dns
            ' Rebuilds the port from the two stored bytes, high byte shifted left by 8 then OR'd
            ' with the low byte: {160, 195} gives 195 * 256 Or 160 = 50080.
            appPort = record.appP(1)
            appPort <<= 8
            appPort = CUShort(appPort Or record.appP(0))
		End Sub
		
        ''' <summary>
        ''' Returns without writing anything when xmodules is Nothing, because PrepareXmlHeader then
        ''' yields Nothing.
        ''' </summary>
        Public Sub SaveXml(ByVal xmodules As XmlNode)
			Dim moduleNode As XmlNode
            moduleNode = PrepareXmlHeader(xmodules)
			If moduleNode Is Nothing = True Then Exit Sub
            SaveBaseXml(xmodules, moduleNode)
        End Sub

        ''' <summary>
        ''' Each call appends a new MODULO_LAN element, so calling it twice for one save produces
        ''' two elements.
        ''' </summary>
        Public Function PrepareXmlHeader(ByVal xmodules As XmlNode) As XmlNode
            If xmodules Is Nothing = True Then Return Nothing
            Dim moduleNode As XmlNode
            moduleNode = xmodules.OwnerDocument.CreateNode(XmlNodeType.Element, XML_TAG_MODULO_LAN, "")
            xmodules.AppendChild(moduleNode)
            Return moduleNode
        End Function

        Public Sub SaveBaseXml(ByVal xmodules As XmlNode, ByVal parent As XmlNode)
            Dim sottoNodo As XmlNode
            Dim strToWrite As String
            Dim i As Integer
            If parent Is Nothing Then Exit Sub

            sottoNodo = parent.OwnerDocument.CreateNode(XmlNodeType.Element, "IDChar", "")
            sottoNodo.InnerText = IDChar.ToString
            parent.AppendChild(sottoNodo)

            sottoNodo = parent.OwnerDocument.CreateNode(XmlNodeType.Element, "DHCPenabled", "")
            ' Boolean.ToString writes "True" or "False".
            sottoNodo.InnerText = DHCPenabled.ToString
            parent.AppendChild(sottoNodo)

            sottoNodo = parent.OwnerDocument.CreateNode(XmlNodeType.Element, "IPaddress", "")
            strToWrite = ""
            For i = 0 To 3
                strToWrite &= IPaddress(i).ToString
                If i <> 3 Then
                    strToWrite &= "."
                End If
            Next i
            sottoNodo.InnerText = strToWrite
            parent.AppendChild(sottoNodo)

            sottoNodo = parent.OwnerDocument.CreateNode(XmlNodeType.Element, "netMask", "")
            strToWrite = ""
            For i = 0 To 3
                strToWrite &= netMask(i).ToString
                If i <> 3 Then
                    strToWrite &= "."
                End If
            Next i
            sottoNodo.InnerText = strToWrite
            parent.AppendChild(sottoNodo)

            sottoNodo = parent.OwnerDocument.CreateNode(XmlNodeType.Element, "gateWay", "")
            strToWrite = ""
            For i = 0 To 3
                strToWrite &= gateWay(i).ToString
                If i <> 3 Then
                    strToWrite &= "."
                End If
            Next i
            sottoNodo.InnerText = strToWrite
            parent.AppendChild(sottoNodo)

            sottoNodo = parent.OwnerDocument.CreateNode(XmlNodeType.Element, "dns", "")            
            strToWrite = ""
            For i = 0 To 3
                strToWrite &= dns(i).ToString
                If i <> 3 Then
                    strToWrite &= "."
                End If
            Next i
            sottoNodo.InnerText = strToWrite
            parent.AppendChild(sottoNodo)

            sottoNodo = parent.OwnerDocument.CreateNode(XmlNodeType.Element, "appPort", "")
            sottoNodo.InnerText = appPort.ToString
            parent.AppendChild(sottoNodo)
        End Sub

        ''' <summary>
        ''' Checks only the element name; a Nothing node raises an exception.
        ''' </summary>
        Public Shared Function IsValidNode(node As XmlNode) As Boolean
            If node.Name = XML_TAG_MODULO_LAN Then
                Return True
            Else
                Return False
            End If
        End Function

        ''' <summary>
        ''' Visits the child nodes of root and returns True once the loop completes; any exception,
        ''' such as root being Nothing, is caught and gives False.
        ''' </summary>
        Public Function LoadFromXml(root As XmlNode) As Boolean
            Dim result As Boolean = False
            Dim tmpString As String = String.Empty            
            Try
                For Each node As XmlNode In root.ChildNodes
                    tmpString = node.Name
                Next
                result = True
            Catch ex As Exception
                tmpString = ex.Message
            End Try
            Return result
        End Function
    End Structure

    ' ###############################################################################################################################
    ' #####################################################  FINE INTERFACCIA  ######################################################
    ' ###############################################################################################################################

    Private strSezione As String
	''' <summary>
	''' Value object holding the module settings; being a structure, it is copied when assigned as a
	''' whole.
	''' </summary>
	Dim mModProLAN As rkModProVOLAN
    ''' <summary>
    ''' Image index used both by ImgIndex and by the tree node in AggiungiNodo.
    ''' </summary>
    Private mImgIndex As Integer = 30

    ''' <summary>
    ''' Builds a LAN module from an existing module. Defaults are loaded only when the source is not
    ''' already of type 3; otherwise the value object keeps its empty structure values, apart from
    ''' MPE_Nr, until something loads it.
    ''' </summary>
    Public Sub New(ByVal m As CModuloEsterno, ByVal parent As CCentrale)
        MyBase.New(m, parent)

        Tipo = 3
		
		If m.Tipo <> 3 Then Class_Initialize_Renamed()
		mModProLAN.MPE_Nr = m.Numero
		
    End Sub
	
	''' <summary>
	''' New LAN module with type 3 and the default network settings.
	''' </summary>
	Public Sub New(ByVal parent As CCentrale)
		MyBase.New(parent)
		
		Tipo = 3
		Class_Initialize_Renamed()
		
	End Sub
	
	
	''' <summary>
	''' Len on the record structure gives its file-record length; a value other than 215 only shows
	''' a message box and initialisation goes on.
	''' </summary>
	Private Sub Class_Initialize_Renamed()
		Dim record As rkModProLAN
		
		
        If Len(record) <> 215 Then MessageBox.Show(Me.ToString & " record size invalid " & CStr(Len(record)))
		
		mModProLAN.IDChar = "l"
        mModProLAN.IPaddress = IPaddress
        mModProLAN.netMask = netMask
        mModProLAN.gateWay = gateWay
        mModProLAN.dns = dns
        ' Default application port, stored as UInt16.
        mModProLAN.appPort = 50080
        mModProLAN.DHCPenabled = True 'Default DHCP Enabled
		
	End Sub


    ''' <summary>
    ''' The name is returned with its trailing spaces as written.
    ''' </summary>
    Public Overrides Function GetDafaultModuleName() As String
        Return ("MOD-LAN      ")
    End Function

    ''' <summary>
    ''' Hands the public arrays to the value object by reference; unlike the property setters, this
    ''' does not set toBeSent.
    ''' </summary>
    Public Sub updateIP()

        mModProLAN.IPaddress = IPaddress
        mModProLAN.netMask = netMask
        mModProLAN.gateWay = gateWay
        mModProLAN.dns = dns

    End Sub


    ''' <summary>
    ''' Copies element by element, so the public arrays keep their own identity; any array still
    ''' Nothing in the value object is skipped.
    ''' </summary>
    Public Sub loadIP()

        If mModProLAN.IPaddress Is Nothing = False Then
            IPaddress(0) = mModProLAN.IPaddress(0)
            IPaddress(1) = mModProLAN.IPaddress(1)
            IPaddress(2) = mModProLAN.IPaddress(2)
            IPaddress(3) = mModProLAN.IPaddress(3)
        End If


        If mModProLAN.netMask Is Nothing = False Then
            netMask(0) = mModProLAN.netMask(0)
            netMask(1) = mModProLAN.netMask(1)
            netMask(2) = mModProLAN.netMask(2)
            netMask(3) = mModProLAN.netMask(3)
        End If


        If mModProLAN.gateWay Is Nothing = False Then
            gateWay(0) = mModProLAN.gateWay(0)
            gateWay(1) = mModProLAN.gateWay(1)
            gateWay(2) = mModProLAN.gateWay(2)
            gateWay(3) = mModProLAN.gateWay(3)
        End If

        If mModProLAN.dns Is Nothing = False Then
            dns(0) = mModProLAN.dns(0)
            dns(1) = mModProLAN.dns(1)
            dns(2) = mModProLAN.dns(2)
            dns(3) = mModProLAN.dns(3)
        End If

    End Sub

    ''' <summary>
    ''' Setting the value marks the module for sending.
    ''' </summary>
    Public Property DHCPEnabled() As Boolean
        Get
            Return mModProLAN.DHCPenabled
        End Get
        Set(ByVal Value As Boolean)
            mModProLAN.DHCPenabled = Value
            toBeSent = True
        End Set
    End Property

    Public Property appPort() As UInt16
        Get
            Return mModProLAN.appPort
        End Get
        Set(ByVal Value As UInt16)
            mModProLAN.appPort = Value
            toBeSent = True
        End Set
    End Property

    ''' <summary>
    ''' Keeps the base number and the record's MPE_Nr equal and marks the module for sending.
    ''' </summary>
    Public Overrides Property Numero() As Byte
		Get
			Return MyBase.Numero
			
		End Get
		Set(ByVal Value As Byte)
			MyBase.Numero = Value
			mModProLAN.MPE_Nr = Value
			
			toBeSent = True
			
		End Set
    End Property

    Public Overrides ReadOnly Property ImgIndex() As Integer
        Get
            Return mImgIndex
        End Get
    End Property
	
	''' <summary>
	''' The order matters: the record is built first, xmlBaseNode is set before the base class
	''' writes its part, and the binary record goes right after the base bytes. The return value is
	''' the total written, e.g. pos 1000 with 40 base bytes puts the record at 1040 and returns 40 +
	''' 215 = 255.
	''' </summary>
	Public Overrides Function Salva(ByVal FileNr As Short, ByVal pos As Integer, ByVal xmlParentNode As XmlNode) As Integer
		Dim record As rkModProLAN
		Dim i As Integer
		
		
		Call record.init(mModProLAN) ' ! inizializza record
		
		xmlBaseNode = mModProLAN.PrepareXmlHeader(xmlParentNode)

		i = pos + MyBase.Salva(FileNr, pos, xmlParentNode)

        FilePut(FileNr, record, i)
        i = i + Len(record)

        mModProLAN.SaveBaseXml(xmlParentNode, xmlBaseNode)
        ' Clears the shared header node so a later save does not reuse it.
        xmlBaseNode = Nothing

        Return i - pos
	End Function

	''' <summary>
	''' Reads the record at RkNr into the value object and returns its length, 215.
	''' </summary>
	Public Overrides Function Carica(ByVal FileNr As Short, ByVal RkNr As Integer) As Integer
		Dim record As rkModProLAN
		
		FileGet(FileNr, record, RkNr)
		Call mModProLAN.init(record)
        ' Sets the base number through MyBase so that loading does not run the overridden setter,
        ' which would set toBeSent.
        MyBase.Numero = mModProLAN.MPE_Nr

        Return Len(record)
	End Function


    Public Overrides Sub Esporta(ByRef NomeProFile As String)

    End Sub


    Public Overrides Sub Importa(ByRef NomeProFile As String)


    End Sub

    ''' <summary>
    ''' Updates or inserts this module's row in the report table, keyed on Numero: the primary key
    ''' is set first so Rows.Find can look the number up. An empty table or a missing number gives a
    ''' new row, which is added only after all columns are filled; UpdateData then saves the table.
    ''' The value object's address arrays must not be Nothing.
    ''' </summary>
    Public Overrides Sub CreaDBReport()
        Dim newRecord As Boolean
        Dim rsTable As Data.DataTable
        Dim rsR As Data.DataRow

        newRecord = False
		
		Call MyBase.CreaDBReport()

        rsTable = modADOReport.rkModLan.Table
        With rsTable
            .PrimaryKey = New Data.DataColumn() {.Columns("Numero")}
        End With

        If rsTable.Rows.Count = 0 Then
            rsR = rsTable.NewRow
            newRecord = True
        Else
            rsR = rsTable.Rows.Find(CObj(Numero))
            If rsR Is Nothing = True Then
                rsR = rsTable.NewRow
                newRecord = True
            End If
        End If

        ' inizializza il record
        rsR.Item("IDChar") = "l"
        rsR.Item("Numero") = Numero
        rsR.Item("Nome") = Nome
        ' Area is always written as 1 for this module.
        rsR.Item("Area") = 1

        rsR.Item("IP1") = CStr(mModProLAN.IPaddress(0)) & "." & CStr(mModProLAN.IPaddress(1)) & "." & CStr(mModProLAN.IPaddress(2)) & "." & CStr(mModProLAN.IPaddress(3))
        rsR.Item("IP2") = CStr(mModProLAN.netMask(0)) & "." & CStr(mModProLAN.netMask(1)) & "." & CStr(mModProLAN.netMask(2)) & "." & CStr(mModProLAN.netMask(3))
        rsR.Item("IP3") = CStr(mModProLAN.gateWay(0)) & "." & CStr(mModProLAN.gateWay(1)) & "." & CStr(mModProLAN.gateWay(2)) & "." & CStr(mModProLAN.gateWay(3))
        rsR.Item("IP4") = CStr(mModProLAN.dns(0)) & "." & CStr(mModProLAN.dns(1)) & "." & CStr(mModProLAN.dns(2)) & "." & CStr(mModProLAN.dns(3))
        rsR.Item("DHCP") = mModProLAN.DHCPenabled
        rsR.Item("Port1") = mModProLAN.appPort


        If newRecord = True Then
            rsTable.Rows.Add(rsR)
        End If
        modADOReport.rkModLan.UpdateData()

        rsTable = Nothing
    End Sub

    Public Overrides Function LoadFromXml(root As XmlNode) As Boolean
        Return mModProLAN.LoadFromXml(root)
    End Function

    ''' <summary>
    ''' Adds a tree node only for a present module. Its key is "W" plus a two-digit number, e.g.
    ''' Numero 5 gives "W05", and the text becomes "W05: name" only when the number is below
    ''' NMAX_MPE.
    ''' </summary>
    Public Overrides Sub AggiungiNodo(ByRef tvwCorr As System.Windows.Forms.TreeView, ByRef Radice As System.Windows.Forms.TreeNode)
        If Presente = True Then
            Dim itemX As System.Windows.Forms.TreeNode
            Dim strChiave, strTmp As String

            strChiave = "W" & Numero.ToString("00")
            strTmp = Trim(Nome)
            If Numero < Costanti.NMAX_MPE Then
                strTmp = "W" & Numero.ToString("00") & ": " & strTmp
            End If


            itemX = Radice.Nodes.Add(strChiave, strTmp, mImgIndex)
        End If
    End Sub

    ''' <summary>
    ''' Only modules of type 3 decode the event byte into a specific text. Any other type, or any
    ''' code outside the handled enum values, gets the generic string.
    ''' </summary>
    Public Overrides Function StringaEvento(ByVal Evento As frmEventi.MEM_EV_Struct) As String
        Dim tmpStr As String = ""

        Select Case Tipo
            Case 3  ' Modulo Lan
                Select Case Evento.Tipo(0)
                    Case EvModLan.RT_WR_EVENT_FALSE_CODE
                        tmpStr &= GetLocaleString(IDLingua, "str" & 5266)
                    Case EvModLan.RT_WR_EVENT_FALSE_SID
                        tmpStr &= GetLocaleString(IDLingua, "str" & 8117)
                    Case EvModLan.RT_WR_EVENT_SW_UPGRADE
                        tmpStr &= GetLocaleString(IDLingua, "str" & 8124)
                    Case EvModLan.RT_WR_EVENT_SW_UPGRADE_OK
                        tmpStr &= GetLocaleString(IDLingua, "str" & 8125)
                    Case EvModLan.RT_WR_EVENT_SW_UPGRADE_ERROR
                        tmpStr &= GetLocaleString(IDLingua, "str" & 8126)
                    Case Else
                        tmpStr &= GetLocaleString(IDLingua, "str" & 8097)
                End Select
            Case Else 'default
                'Errore
                tmpStr &= GetLocaleString(IDLingua, "str" & 8097)
        End Select
        Return tmpStr
    End Function
End Class
