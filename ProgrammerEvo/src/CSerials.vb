' Keeps one serials record (an ID character, a short number and four status bytes) and moves it
' between a packed 215-byte binary file record, an XML element and a profile file. The packed
' rkSerials structure is the file layout, and rkSerialsVO holds the working values in mSerials and
' converts to and from it in Salva and Carica. Property setters report real changes to the parent
' CCentrale through AzzeraCRC, while Carica, Importa and LoadFromXml write mSerials directly and
' report nothing. Esporta and Importa use strSezione as the profile section, which only reading or
' writing Numero sets, so one of those must come first.
Imports System.Runtime.InteropServices
Imports System.Xml
Imports Microsoft.VisualBasic.Compatibility
Friend Class CSerials
    '
    ' Led
    '
    ' cosmod = 17 (QQ)
    '

    <StructLayout(LayoutKind.Sequential, Pack:=1)> _
    Private Structure rkSerials
        ''' <summary>
        ''' With Pack:=1 the fields lie without padding: 1 byte IDChar, 2 bytes Numero, four status
        ''' bytes and 208 filler bytes give 1+2+4+208 = 215 bytes, the &amp;HD7 size checked at
        ''' construction and the length Salva and Carica return through Len.
        ''' </summary>
        <MarshalAs(UnmanagedType.ByValArray, sizeconst:=1), VBFixedArray(0)> Dim IDChar() As Byte
        Dim Numero As Short ' numero
        Dim Byte1 As Byte ' stato
        Dim Byte2 As Byte ' stato
        Dim Byte3 As Byte ' stato
        Dim Byte4 As Byte ' stato
        <MarshalAs(UnmanagedType.ByValArray, sizeconst:=208), VBFixedArray(207)> Dim Void() As Byte
        ''' <summary>
        ''' Copies the working values into the file layout, passing IDChar through
        ''' StringToBytesArray into the one-byte array; Void is not assigned here.
        ''' </summary>
        Public Sub init(ByVal valueObject As rkSerialsVO)
            IDChar = StringToBytesArray(valueObject.IDChar)
            Numero = valueObject.Numero
            Byte1 = valueObject.Byte1
            Byte2 = valueObject.Byte2
            Byte3 = valueObject.Byte3
            Byte4 = valueObject.Byte4
        End Sub
    End Structure

    ''' <summary>
    ''' In-memory form of the record, kept in mSerials, with IDChar as a string; it also handles the
    ''' XML round trip.
    ''' </summary>
    Private Structure rkSerialsVO
        Public IDChar As String
        Public Numero As Short ' numero
        Public Byte1 As Byte ' stato
        Public Byte2 As Byte
        Public Byte3 As Byte
        Public Byte4 As Byte
        Public Sub init(ByVal record As rkSerials)
            IDChar = BytesArrayToString(record.IDChar)
            Numero = record.Numero
            Byte1 = record.Byte1
            Byte2 = record.Byte2
            Byte3 = record.Byte3
            Byte4 = record.Byte4
        End Sub
        ''' <summary>
        ''' Appends one "TAG" element under xmodinput with a child element per field holding the
        ''' value as decimal text, for example Byte1 = 255 becomes a Byte1 element with text "255";
        ''' a Nothing node writes no XML at all.
        ''' </summary>
        Public Sub SaveXml(ByVal xmodinput As XmlNode)
            If xmodinput Is Nothing Then Exit Sub
            Dim xmodnode As XmlNode
            ' IsValidNode accepts exactly this element name, so the two must change together.
            xmodnode = xmodinput.OwnerDocument.CreateNode(XmlNodeType.Element, "TAG", "")
            xmodinput.AppendChild(xmodnode)
            Dim xmodattr As XmlNode

            xmodattr = xmodnode.OwnerDocument.CreateNode(XmlNodeType.Element, "IDChar", "")
            xmodattr.InnerText = IDChar.ToString
            xmodnode.AppendChild(xmodattr)
            xmodattr = xmodnode.OwnerDocument.CreateNode(XmlNodeType.Element, "Numero", "")
            xmodattr.InnerText = Numero.ToString
            xmodnode.AppendChild(xmodattr)
            xmodattr = xmodnode.OwnerDocument.CreateNode(XmlNodeType.Element, "Byte1", "")
            xmodattr.InnerText = Byte1.ToString
            xmodnode.AppendChild(xmodattr)
            xmodattr = xmodnode.OwnerDocument.CreateNode(XmlNodeType.Element, "Byte2", "")
            xmodattr.InnerText = Byte2.ToString
            xmodnode.AppendChild(xmodattr)
            xmodattr = xmodnode.OwnerDocument.CreateNode(XmlNodeType.Element, "Byte3", "")
            xmodattr.InnerText = Byte3.ToString
            xmodnode.AppendChild(xmodattr)
            xmodattr = xmodnode.OwnerDocument.CreateNode(XmlNodeType.Element, "Byte4", "")
            xmodattr.InnerText = Byte4.ToString
            xmodnode.AppendChild(xmodattr)
        End Sub


        ''' <summary>
        ''' Judges a node only by its name, so any element named "TAG" passes whatever children it
        ''' has.
        ''' </summary>
        Public Shared Function IsValidNode(ByVal node As XmlNode) As Boolean
            If node.Name = "TAG" Then
                Return True
            Else
                Return False
            End If
        End Function

        ''' <summary>
        ''' Matches child elements of root by name; unknown names are ignored and missing ones keep
        ''' the current value. A conversion failure, such as "300" for a Byte or non-numeric text,
        ''' ends the loop and returns False, with fields read before it already changed. Otherwise
        ''' returns True, including when root has no children.
        ''' </summary>
        Public Function LoadFromXml(ByVal root As XmlNode) As Boolean
            Dim attr As XmlNode
            Dim attrname As String = String.Empty
            Dim rtVal As Boolean = False
            Try
                For Each attr In root.ChildNodes
                    attrname = attr.Name

                    Select Case attr.Name
                        Case "IDChar"
                            Me.IDChar = attr.InnerText
                        Case "Numero"
                            Me.Numero = Convert.ToInt32(attr.InnerText)
                        Case "Byte1"
                            Me.Byte1 = Convert.ToByte(attr.InnerText)
                        Case "Byte2"
                            Me.Byte2 = Convert.ToByte(attr.InnerText)
                        Case "Byte3"
                            Me.Byte3 = Convert.ToByte(attr.InnerText)
                        Case "Byte4"
                            Me.Byte4 = Convert.ToByte(attr.InnerText)
                    End Select

                Next
                rtVal = True
            Catch ex As Exception
                attrname = ex.Message
            End Try

            Return rtVal

        End Function

    End Structure

    ''' <summary>
    ''' XML parent used by Salva through the XNode property; while it is Nothing, Salva writes only
    ''' the binary record.
    ''' </summary>
    Private xmlParentNode As XmlNode

    Private mParent As CCentrale
    ''' <summary>
    ''' Profile section name, built by the Numero property from localized string 1895, a space and
    ''' the number, and read by Esporta and Importa.
    ''' </summary>
    Private strSezione As String
    Private mSerials As rkSerialsVO

    Private Sub Class_Initialize_Renamed(ByVal parent As CCentrale)
        Dim record As rkSerials
        ' Only shows a message when the packed layout is not 215 bytes; construction carries on
        ' either way.
        If Len(record) <> &HD7 Then
            MessageBox.Show(Me.ToString & " record size invalid " & Len(record))
        End If
        mParent = parent
        ' Defaults are IDChar "Q" and all four status bytes &HFF (255), with Numero left at 0.
        mSerials.IDChar = "Q"
        mSerials.Byte1 = &HFF
        mSerials.Byte2 = &HFF
        mSerials.Byte3 = &HFF
        mSerials.Byte4 = &HFF
    End Sub

    Public Sub New(ByVal parent As CCentrale)
        Class_Initialize_Renamed(parent)
    End Sub

    ''' <summary>
    ''' Acts only when a parent exists and editing is enabled. It flags the serials for resending,
    ''' and for the DEFENDER family it also clears the listed CRCs. The CE64 family gets only the
    ''' flag.
    ''' </summary>
    Private Sub AzzeraCRC()
        If Not (mParent Is Nothing) Then
            If mParent.EditEnabled Then
                ' The resend flag is set before the family check, so every family, including those
                ' not listed in the Select Case, gets it.
                mParent.ToBeSent_Serials = True

                Select Case Pelromex.Utils.GetFamigliaCentrale(mParent.ModelloCentrale)
                    Case Pelromex.Utils.PanelFamily.DEFENDER
                        mParent.AzzeraCRC(21)
                        mParent.AzzeraCRC(25)
                        mParent.AzzeraCRC(29)
                        mParent.AzzeraCRC(33)
                        mParent.AzzeraCRC(37)
                    Case Pelromex.Utils.PanelFamily.CE64
                End Select
            End If
        End If
    End Sub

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
            Return mSerials.IDChar
        End Get
    End Property
    ''' <summary>
    ''' Reading Numero also rebuilds strSezione, which Esporta and Importa depend on.
    ''' </summary>
    Public Property Numero() As Short
        Get
            Numero = mSerials.Numero
            Me.strSezione = GetLocaleString(IDLingua, "str" & 1895) & " " & CStr(mSerials.Numero)
        End Get
        Set(ByVal Value As Short)
            ' Only a real change calls AzzeraCRC, so assigning the stored value again leaves the
            ' parent untouched.
            If mSerials.Numero <> Value Then
                AzzeraCRC()
            End If
            mSerials.Numero = Value
            Me.strSezione = GetLocaleString(IDLingua, "str" & 1895) & " " & CStr(mSerials.Numero)

        End Set
    End Property
    ''' <summary>
    ''' Byte1 to Byte4 follow the same rule as Numero: AzzeraCRC runs only when the new value
    ''' differs from the stored one.
    ''' </summary>
    Public Property Byte1() As Byte
        Get
            Return mSerials.Byte1
        End Get
        Set(ByVal Value As Byte)
            If mSerials.Byte1 <> Value Then
                AzzeraCRC()
            End If
            mSerials.Byte1 = Value
        End Set
    End Property
    Public Property Byte2() As Byte
        Get
            Return mSerials.Byte2
        End Get
        Set(ByVal Value As Byte)
            If mSerials.Byte2 <> Value Then
                AzzeraCRC()
            End If
            mSerials.Byte2 = Value
        End Set
    End Property
    Public Property Byte3() As Byte
        Get
            Return mSerials.Byte3
        End Get
        Set(ByVal Value As Byte)
            If mSerials.Byte3 <> Value Then
                AzzeraCRC()
            End If
            mSerials.Byte3 = Value
        End Set
    End Property
    Public Property Byte4() As Byte
        Get
            Return mSerials.Byte4
        End Get
        Set(ByVal Value As Byte)
            If mSerials.Byte4 <> Value Then
                AzzeraCRC()
            End If
            mSerials.Byte4 = Value
        End Set
    End Property
    '
    Public Function Salva(ByVal FileNr As Short, ByVal pos As Integer, ByVal xmlParentNode As XmlNode) As Integer
        ' Converts mSerials to the packed layout, writes it at record position pos of open file
        ' FileNr, appends the XML form under the XNode property, and returns the record length.
        Dim mySerials As rkSerials

        mySerials.init(mSerials)
        FilePut(FileNr, mySerials, pos)
        mSerials.SaveXml(XNode)
        Salva = Len(mySerials)

    End Function
    ''' <summary>
    ''' Reads record RkNr of open file FileNr into mSerials without calling AzzeraCRC and returns
    ''' the record length.
    ''' </summary>
    Public Function Carica(ByVal FileNr As Short, ByVal RkNr As Integer) As Integer
        Dim mySerials As rkSerials

        FileGet(FileNr, mySerials, RkNr)
        mSerials.init(mySerials)
        Carica = Len(mySerials)

    End Function

    ''' <summary>
    ''' Each value gets at least two digits from the "00" format, so 7 is written as "07" while 255
    ''' stays "255"; the four status keys share localized string 1309 with suffixes 1 to 4.
    ''' </summary>
    Public Sub Esporta(ByRef NomeProFile As String)
        Dim dummy As String
        ' numero 
        dummy = VB6.Format(mSerials.Numero, "00")
        WritePrivateProfileString(Me.strSezione, GetLocaleString(IDLingua, "str" & 1067), dummy, NomeProFile)
        dummy = VB6.Format(mSerials.Byte1, "00")
        WritePrivateProfileString(Me.strSezione, GetLocaleString(IDLingua, "str" & 1309) & "1", dummy, NomeProFile)
        WritePrivateProfileString(Me.strSezione, GetLocaleString(IDLingua, "str" & 1309) & "2", VB6.Format(mSerials.Byte2, "00"), NomeProFile)
        WritePrivateProfileString(Me.strSezione, GetLocaleString(IDLingua, "str" & 1309) & "3", VB6.Format(mSerials.Byte3, "00"), NomeProFile)
        WritePrivateProfileString(Me.strSezione, GetLocaleString(IDLingua, "str" & 1309) & "4", VB6.Format(mSerials.Byte4, "00"), NomeProFile)
    End Sub

    ''' <summary>
    ''' Reads the same keys back into mSerials; a missing key yields the default 1 for that field.
    ''' </summary>
    Public Sub Importa(ByRef NomeProFile As String)
        Dim dummy As New Microsoft.VisualBasic.Compatibility.VB6.FixedLengthString(5) ' temporary string
        mSerials.Numero = GetPrivateProfileInt(Me.strSezione, GetLocaleString(IDLingua, "str" & 1067), 1, NomeProFile)
        mSerials.Byte1 = GetPrivateProfileInt(Me.strSezione, GetLocaleString(IDLingua, "str" & 1309) & "1", 1, NomeProFile)
        mSerials.Byte2 = GetPrivateProfileInt(Me.strSezione, GetLocaleString(IDLingua, "str" & 1309) & "2", 1, NomeProFile)
        mSerials.Byte3 = GetPrivateProfileInt(Me.strSezione, GetLocaleString(IDLingua, "str" & 1309) & "3", 1, NomeProFile)
        mSerials.Byte4 = GetPrivateProfileInt(Me.strSezione, GetLocaleString(IDLingua, "str" & 1309) & "4", 1, NomeProFile)
    End Sub

    Public Function LoadFromXml(ByVal root As XmlNode) As Boolean
        Return mSerials.LoadFromXml(root)
    End Function
    Public Shared Function IsValidNode(ByVal root As XmlNode) As Boolean
        Return rkSerialsVO.IsValidNode(root)
    End Function

End Class
