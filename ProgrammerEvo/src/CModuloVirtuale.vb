' Keeps the configuration of one virtual module in a value-object structure and persists it two
' ways: as a packed 215-byte binary record and as an XML element. Salva turns the value object
' into the packed record for FilePut and then appends the XML, while Carica reads a record with
' FileGet and turns it back into the value object. Terminal use is a bitmask of occupied terminals
' over a width of 4 or 8, set by the Mors_4_8 flag. When a CModuloInOut is attached, its terminal
' count and wireless/present flags are kept in step with this module, and many changes raise the
' ToBeSent flag.
Imports System.Runtime.InteropServices
Imports System.Xml

Friend Class CModuloVirtuale

    <StructLayout(LayoutKind.Sequential, CharSet:=CharSet.Ansi, pack:=1)> _
    Public Structure rkModulo
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=1), VBFixedArray(0)> Public IDChar() As Byte
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=4), VBFixedArray(3)> Public SerialNumber() As Byte
        Public InOut As Int16
        Public Attivo As Int16
        Public Mors_4_8 As Int16
        Public Indirizzo As Byte
        Public Index As Byte
        Public MorsettiOccupati As Byte
        Public NumeroMorsettiVirtualiAttivi As Byte
        Public MPE_Number As Byte
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=199), VBFixedArray(198)> Public Void() As Byte

        ''' <summary>
        ''' The three flag fields are passed to BooleanToUInt16 as "nonzero" tests, while the byte
        ''' fields are copied as they are. Void is not filled here.
        ''' </summary>
        Public Sub init(ByVal valueObject As rkModuloVO)
            Me.IDChar = StringToBytesArray(valueObject.IDChar)
            Me.SerialNumber = valueObject.SerialNumber
            Me.InOut = BooleanToUInt16(valueObject.InOut <> 0)
            Me.Attivo = BooleanToUInt16(valueObject.Attivo <> 0)
            Me.Mors_4_8 = BooleanToUInt16(valueObject.Mors_4_8 <> 0)
            Me.Index = valueObject.Index
            Me.MorsettiOccupati = valueObject.MorsettiOccupati
            Me.Indirizzo = valueObject.Indirizzo
            Me.NumeroMorsettiVirtualiAttivi = valueObject.NumeroMorsettiVirtualiAttivi
            Me.MPE_Number = valueObject.MPE_Number
        End Sub
    End Structure

    ''' <summary>
    ''' This is the working copy of the record. Its SerialNumber must be dimensioned with Initialize
    ''' before any element is indexed.
    ''' </summary>
    Public Structure rkModuloVO
        Public IDChar As String
        Public SerialNumber() As Byte
        Public InOut As Int16
        Public Attivo As Int16
        Public Mors_4_8 As Int16
        Public Indirizzo As Byte
        Public MorsettiOccupati As Byte
        Public Index As Byte
        Public NumeroMorsettiVirtualiAttivi As Byte
        Public MPE_Number As Byte

        Public Sub Initialize()
            ReDim SerialNumber(3)
        End Sub

        Public Sub init(ByVal record As rkModulo)
            Me.IDChar = BytesArrayToString(record.IDChar)
            Me.SerialNumber = record.SerialNumber
            Me.InOut = record.InOut
            Me.Attivo = record.Attivo
            Me.Mors_4_8 = record.Mors_4_8
            Me.Indirizzo = record.Indirizzo
            Me.MorsettiOccupati = record.MorsettiOccupati
            Me.Index = record.Index
            Me.NumeroMorsettiVirtualiAttivi = record.NumeroMorsettiVirtualiAttivi
            Me.MPE_Number = record.MPE_Number
        End Sub


        ''' <summary>
        ''' Adds one MODULO_VIRTUALE element under xmodules, with one child element for each field
        ''' written below. It returns without writing anything when xmodules is Nothing.
        ''' </summary>
        Public Sub SaveXml(ByVal xmodules As XmlNode)
            If xmodules Is Nothing Then Return
            Dim objChild As XmlNode
            Dim objRoot As XmlNode

            objRoot = xmodules.OwnerDocument.CreateNode(XmlNodeType.Element, XML_TAG_MODULO_VIRTUALI, "")
            xmodules.AppendChild(objRoot)

            objChild = objRoot.OwnerDocument.CreateNode(XmlNodeType.Element, "IDChar", "")
            objChild.InnerText = Me.IDChar
            objRoot.AppendChild(objChild)

            objChild = objRoot.OwnerDocument.CreateNode(XmlNodeType.Element, "SerialNumber", "")
            Dim s As String = ""
            ' Only bytes 1 to 3 are written, each as two uppercase hex digits, so
            ' {&H00,&H12,&HAB,&H05} gives "12AB05".
            For i = 1 To 3
                s &= SerialNumber(i).ToString("X2")
            Next
            objChild.InnerText = s
            objRoot.AppendChild(objChild)

            objChild = objRoot.OwnerDocument.CreateNode(XmlNodeType.Element, "InOut", "")
            objChild.InnerText = Me.InOut.ToString
            objRoot.AppendChild(objChild)

            objChild = objRoot.OwnerDocument.CreateNode(XmlNodeType.Element, "Attivo", "")
            objChild.InnerText = Me.Attivo.ToString
            objRoot.AppendChild(objChild)

            objChild = objRoot.OwnerDocument.CreateNode(XmlNodeType.Element, "Mors_4_8", "")
            objChild.InnerText = Me.Mors_4_8.ToString
            objRoot.AppendChild(objChild)

            objChild = objRoot.OwnerDocument.CreateNode(XmlNodeType.Element, "Indirizzo", "")
            objChild.InnerText = Me.Indirizzo.ToString
            objRoot.AppendChild(objChild)

            objChild = objRoot.OwnerDocument.CreateNode(XmlNodeType.Element, "MorsettiOccupati", "")
            objChild.InnerText = Me.MorsettiOccupati.ToString
            objRoot.AppendChild(objChild)

            objChild = objRoot.OwnerDocument.CreateNode(XmlNodeType.Element, "Index", "")
            objChild.InnerText = Me.Index.ToString
            objRoot.AppendChild(objChild)

            objChild = objRoot.OwnerDocument.CreateNode(XmlNodeType.Element, "NumeroMorsettiVirtualiAttivi", "")
            objChild.InnerText = Me.NumeroMorsettiVirtualiAttivi.ToString
            objRoot.AppendChild(objChild)

        End Sub
        ''' <summary>
        ''' The node is recognised only by its element name. Its children are not checked.
        ''' </summary>
        Public Shared Function IsValidNode(ByVal node As XmlNode) As Boolean
            If node.Name = XML_TAG_MODULO_VIRTUALI Then
                Return True
            Else
                Return False
            End If
        End Function

    End Structure
    ''' <summary>
    ''' mModulo is the persisted state. Modulo is the attached physical module, or Nothing when no
    ''' module is attached. mTobeSent is the pending-send flag.
    ''' </summary>
    Private mModulo As rkModuloVO
    Private Modulo As CModuloInOut
    Private mTobeSent As Boolean
    Private mParent As CModuloWL
    Public Const XML_TAG_MODULO_VIRTUALI = "MODULO_VIRTUALE"

    ''' <summary>
    ''' The binary record is written at pos first, then the XML. The return value is the record
    ''' length (215), which lets the caller advance to the next position.
    ''' </summary>
    Public Function Salva(ByVal FileNr As Int16, ByVal pos As Integer, ByVal xmlParentNode As XmlNode) As Integer
        Dim RecDef As rkModulo = New rkModulo
        RecDef.init(Me.mModulo)
        FilePut(FileNr, RecDef, pos)
        Me.mModulo.SaveXml(xmlParentNode)
        Return Len(RecDef)

    End Function

    ''' <summary>
    ''' Reads record RkNr and replaces the value object with its contents. It returns the record
    ''' length, just as Salva does.
    ''' </summary>
    Public Function Carica(ByVal FileNr As Int16, ByVal RkNr As Int32) As Int32
        Dim RecDef As rkModulo = New rkModulo
        FileGet(FileNr, RecDef, RkNr)
        mModulo.init(DirectCast(RecDef, rkModulo))
        Return Len(RecDef)
    End Function

    Private Sub Class_Initialize_Renamed(ByVal parent As CModuloWL)
        Dim RecDef As rkModulo
        ' The record size must match 215 or stored files will not line up. A mismatch only shows a
        ' message and the constructor carries on.
        If Len(RecDef) <> 215 Then
            MessageBox.Show(Me.ToString & " record size invalid " & Len(RecDef))
        End If
        Me.mParent = parent
        With mModulo
            .Initialize()
            .IDChar = "v"
            ReDim .SerialNumber(3)
            .Attivo = 0
            .Mors_4_8 = 0
            ' -1 is the Visual Basic value of True. isIn treats any nonzero value as input.
            .InOut = -1 'TRUE
            .Indirizzo = 0
            .Index = 0
            .MorsettiOccupati = 0
            .NumeroMorsettiVirtualiAttivi = 0
        End With
        Me.Modulo = Nothing
        Me.mTobeSent = False

    End Sub

    Public Property ToBeSent() As Boolean
        Get
            Return Me.mTobeSent
        End Get
        Set(ByVal value As Boolean)
            Me.mTobeSent = value
        End Set
    End Property

    Public WriteOnly Property Parent() As CModuloWL
        Set(ByVal value As CModuloWL)
            Me.mParent = value
        End Set
    End Property

    Public Property MPE_Number() As Byte
        Get
            Return Me.mModulo.MPE_Number
        End Get
        Set(ByVal value As Byte)
            Me.mModulo.MPE_Number = value
        End Set
    End Property

    Public ReadOnly Property bInputNum() As Integer
        Get
            ' This width bounds both the free-terminal scan in addToModule and the index check in
            ' RemoveFromModule.
            If mModulo.Mors_4_8 <> 0 Then
                Return 8
            Else
                Return 4
            End If
        End Get
    End Property
    ''' <summary>
    ''' The getter turns any nonzero value into True. The setter stores CShort(True), which is -1.
    ''' </summary>
    Public Property Attivo() As Boolean
        Get
            Return Me.mModulo.Attivo
        End Get
        Set(ByVal value As Boolean)
            Me.mModulo.Attivo = CShort(value)
        End Set
    End Property
    Public Property Indirizzo() As Byte
        Get
            Return Me.mModulo.Indirizzo
        End Get
        Set(ByVal value As Byte)
            Me.mModulo.Indirizzo = value
        End Set
    End Property
    Public Property NumeroMorsettiVirtualiAttivi() As Byte
        Get
            Return Me.mModulo.NumeroMorsettiVirtualiAttivi
        End Get
        Set(ByVal value As Byte)
            Me.mModulo.NumeroMorsettiVirtualiAttivi = value
        End Set
    End Property

    ''' <summary>
    ''' This reads and writes the same field as NumeroMorsettiVirtualiAttivi.
    ''' </summary>
    Public Property bActiveInputNum() As Byte
        Get
            Return Me.mModulo.NumeroMorsettiVirtualiAttivi
        End Get
        Set(ByVal value As Byte)
            Me.mModulo.NumeroMorsettiVirtualiAttivi = value
        End Set
    End Property

    Public Property MorsettiOccupati() As Byte
        Get
            Return Me.mModulo.MorsettiOccupati
        End Get
        Set(ByVal value As Byte)
            Me.mModulo.MorsettiOccupati = value
        End Set
    End Property
    ''' <summary>
    ''' Returns a copy of the structure, but SerialNumber in the copy refers to the same array, so
    ''' writing its elements changes this module's data.
    ''' </summary>
    Public ReadOnly Property GetrkModuloVO() As rkModuloVO
        Get
            Return Me.mModulo
        End Get
    End Property
    Public Property Index() As Byte
        Get
            Return Me.mModulo.Index
        End Get
        Set(ByVal Value As Byte)
            Me.mModulo.Index = Value
        End Set
    End Property
    ''' <summary>
    ''' The setter copies four elements into the existing array rather than replacing the array.
    ''' Value must hold at least four elements.
    ''' </summary>
    Public Property SerialNumber() As Byte()
        Get
            Return Me.mModulo.SerialNumber
        End Get
        Set(ByVal Value As Byte())
            Me.mModulo.SerialNumber(0) = Value(0)
            Me.mModulo.SerialNumber(1) = Value(1)
            Me.mModulo.SerialNumber(2) = Value(2)
            Me.mModulo.SerialNumber(3) = Value(3)
        End Set
    End Property
    Public Sub SetIn()
        Me.mModulo.InOut = -1
    End Sub

    Public Sub SetOut()
        Me.mModulo.InOut = 0
    End Sub

    Public Function isIn() As Boolean
        Return CBool(Me.mModulo.InOut)
    End Function

    ''' <summary>
    ''' The flag is always updated. The attached module's count and ToBeSent change only when a
    ''' module is attached.
    ''' </summary>
    Public Sub Set4Mors()
        Me.mModulo.Mors_4_8 = 0
        If Not Me.Modulo Is Nothing Then
            Me.Modulo.NMorsetti = 4
            Me.mTobeSent = True
        End If
    End Sub
    Public Sub Set8Mors()
        Me.mModulo.Mors_4_8 = -1
        If Not Me.Modulo Is Nothing Then
            Me.Modulo.NMorsetti = 8
            Me.mTobeSent = True
        End If
    End Sub

    ''' <summary>
    ''' This is a bitwise Not on Int16, so 0 gives True and -1 gives False. Other values also read
    ''' as True, for example 1 gives -2.
    ''' </summary>
    Public Function is4Mors() As Boolean
        Return Not Me.mModulo.Mors_4_8
    End Function

    Public Function addToModule() As Byte
        Dim i As Integer
        Dim found As Boolean = False
        ' Only bits below the terminal count are scanned. Finds the lowest
        ' free terminal: occupied &B00000101 gives 1.
        For i = 0 To bInputNum - 1
            If (Me.mModulo.MorsettiOccupati And (1 << i)) = 0 Then
                addToModule = i
                found = True
                Exit For
            End If
        Next
        ' ToBeSent is raised as soon as a free terminal is found, even if the central later
        ' refuses the association.
        If found Then
            Me.mTobeSent = True
            If Not IsNothing(modCE64.CentraleCorrente) Then
                ' The bit and the counter change only after the central accepts the association.
                ' For example, occupied &B0101 with terminal 1 becomes &B0111 and the counter
                ' rises by one.
                If modCE64.CentraleCorrente.AssociaMorsetto(Me.Modulo, addToModule, Nothing) Then
                    Me.mModulo.MorsettiOccupati = Me.mModulo.MorsettiOccupati Or (1 << addToModule)
                    Me.mModulo.NumeroMorsettiVirtualiAttivi += 1
                    frmMain.ADebug("Aggiunto device a modulo " & Me.Indirizzo & " Morsetto n. " & addToModule)

                    modCE64.CentraleCorrente.AssociaMorsetto(Me.Modulo, addToModule, Nothing)
                    Return addToModule
                End If
            End If
        End If
        ' &HFF is returned when every terminal is taken, when there is no current central, or when
        ' the association is refused.
        Return &HFF
    End Function

    ''' <summary>
    ''' Expands only from 4 to 8 terminals and returns False when the module is already at 8.
    ''' Occupied bits are kept, and terminals 4 to 7 become free for addToModule.
    ''' </summary>
    Public Function ExpandModule() As Boolean
        If Me.mModulo.Mors_4_8 = 0 Then
            Me.Set8Mors()
            frmMain.ADebug("Espando modulo " & Me.Indirizzo)
            Me.mTobeSent = True
            Return True

        End If
        Return False

    End Function

    ''' <summary>
    ''' Passing Nothing detaches the current module after clearing its wireless and present flags.
    ''' Any other object must be a CModuloInOut, or DirectCast throws. Both paths raise ToBeSent.
    ''' </summary>
    Public Sub SetModulo(ByRef modul As Object)
        If IsNothing(modul) Then
            Me.mTobeSent = True
            If Not Me.Modulo Is Nothing Then
                Me.Modulo.Wireless = False
                Me.Modulo.Presente = False
            End If
            Me.Modulo = DirectCast(modul, CModuloInOut)
        Else
            Me.mTobeSent = True
            Me.Modulo = DirectCast(modul, CModuloInOut)
            Me.Modulo.Wireless = True
            Me.Modulo.Presente = True
            ' A nonzero Mors_4_8 reads as True here, so the attached module gets 8 terminals,
            ' otherwise 4.
            Me.Modulo.NMorsetti = IIf(Me.mModulo.Mors_4_8, 8, 4)

        End If
    End Sub

    Public Function GetModulo() As Object
        GetModulo = Me.Modulo
    End Function

    ''' <summary>
    ''' Clears a terminal only when it is within the current width and its bit is set, so repeated
    ''' or out-of-range calls leave the counter unchanged.
    ''' </summary>
    Public Sub RemoveFromModule(ByVal morsetto As Byte)
        If morsetto < bInputNum Then
            If ((MorsettiOccupati And (1 << morsetto)) <> 0) Then
                Me.NumeroMorsettiVirtualiAttivi -= 1
                ' 255 minus the bit gives the clearing mask. For terminal 2 this is 255 - 4 = 251
                ' = &B11111011.
                Me.MorsettiOccupati = Me.MorsettiOccupati And (255 - (1 << morsetto))
                frmMain.ADebug("rimosso dal modulo " & Me.Indirizzo & " Morsetto " & morsetto)

            End If
        End If
        ' ToBeSent is raised even when no terminal was cleared.
        Me.mTobeSent = True
    End Sub

    ''' <summary>
    ''' Runs the defaults and the record size check before any load.
    ''' </summary>
    Public Sub New(ByVal parent As CModuloWL)
        Class_Initialize_Renamed(parent)
    End Sub

End Class
