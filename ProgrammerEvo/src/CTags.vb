' Keeps one tag record (an ID character, a number, a four-character code and a user byte) and
' moves it between a packed 215-byte binary file record, an XML element and a profile file. The
' packed rkTag structure is the file layout, and rkTagVO holds the working values in mTag and
' converts to and from it in Salva and Carica. Codice and Utente setters report real changes to
' the parent CCentrale through AzzeraCRC, while Numero, Carica, Importa and LoadFromXml change
' mTag without reporting. strSezione is set only through Numero, which must be read or written
' before Esporta or Importa.
Imports System.Runtime.InteropServices
Imports System.Xml
Imports Microsoft.VisualBasic.Compatibility
Friend Class CTags

    <StructLayout(LayoutKind.Sequential, Pack:=1)> _
    Private Structure rkTag
        ''' <summary>
        ''' With Pack:=1 the layout is 1 byte IDChar, 2 bytes Numero, 4 bytes Codice, 1 byte Utente
        ''' and 207 filler bytes, 1+2+4+1+207 = 215 bytes, the &amp;HD7 size checked at
        ''' construction.
        ''' </summary>
        <MarshalAs(UnmanagedType.ByValArray, sizeconst:=1), VBFixedArray(0)> Dim IDChar() As Byte
        Dim Numero As Short ' numero
        <MarshalAs(UnmanagedType.ByValArray, sizeconst:=2 * 2), VBFixedArray(3)> Dim Codice() As Byte ' codice
        Dim Utente As Byte ' utente
        <MarshalAs(UnmanagedType.ByValArray, sizeconst:=207), VBFixedArray(206)> Dim Void() As Byte
        ''' <summary>
        ''' Codice passes through StringToBytesArray into the four-byte array, and Void is not
        ''' assigned here.
        ''' </summary>
        Public Sub init(ByVal valueObject As rkTagVO)
            IDChar = StringToBytesArray(valueObject.IDChar)
            Numero = valueObject.Numero
            Codice = StringToBytesArray(valueObject.Codice)
            Utente = valueObject.Utente
        End Sub
    End Structure

    Private Structure rkTagVO
        Public IDChar As String
        Public Numero As Short ' numero
        Public Codice As String ' codice
        Public Utente As Byte ' utente
        Public Sub init(ByVal record As rkTag)
            IDChar = BytesArrayToString(record.IDChar)
            Numero = record.Numero
            Codice = BytesArrayToString(record.Codice)
            Utente = record.Utente
        End Sub
        ''' <summary>
        ''' Same "TAG" element shape as the serials record, with Codice written as its raw text
        ''' rather than a number.
        ''' </summary>
        Public Sub SaveXml(ByVal xmodinput As XmlNode)
            If xmodinput Is Nothing Then Exit Sub
            Dim xmodnode As XmlNode
            xmodnode = xmodinput.OwnerDocument.CreateNode(XmlNodeType.Element, "TAG", "")
            xmodinput.AppendChild(xmodnode)
            Dim xmodattr As XmlNode

            xmodattr = xmodnode.OwnerDocument.CreateNode(XmlNodeType.Element, "IDChar", "")
            xmodattr.InnerText = IDChar.ToString
            xmodnode.AppendChild(xmodattr)
            xmodattr = xmodnode.OwnerDocument.CreateNode(XmlNodeType.Element, "Numero", "")
            xmodattr.InnerText = Numero.ToString
            xmodnode.AppendChild(xmodattr)
            xmodattr = xmodnode.OwnerDocument.CreateNode(XmlNodeType.Element, "Codice", "")
            xmodattr.InnerText = Codice
            xmodnode.AppendChild(xmodattr)
            xmodattr = xmodnode.OwnerDocument.CreateNode(XmlNodeType.Element, "Utente", "")
            xmodattr.InnerText = Utente.ToString
            xmodnode.AppendChild(xmodattr)
        End Sub


        Public Shared Function IsValidNode(ByVal node As XmlNode) As Boolean
            If node.Name = "TAG" Then
                Return True
            Else
                Return False
            End If
        End Function

        ''' <summary>
        ''' Unknown child names are ignored; a bad Utente such as "256" or text that is not a number
        ''' makes Convert throw, which stops the loop and returns False with earlier fields already
        ''' set.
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
                        Case "Codice"
                            Me.Codice = attr.InnerText
                        Case "Utente"
                            Me.Utente = Convert.ToByte(attr.InnerText)
                    End Select

                Next
                rtVal = True
            Catch ex As Exception
                attrname = ex.Message
            End Try

            Return rtVal

        End Function

    End Structure


    Private xmlParentNode As XmlNode

    Private mParent As CCentrale
    ''' <summary>
    ''' Profile section name, built by Numero from localized string 1867, a space and the number.
    ''' </summary>
    Private strSezione As String

    Private mTag As rkTagVO

    Private Sub Class_Initialize_Renamed(ByVal parent As CCentrale)
        Dim dummySize As Short

        mParent = parent
        Dim record As rkTag
        If Len(record) <> &HD7 Then
            MessageBox.Show(Me.ToString & " record size invalid " & Len(record))
        End If
        ' Defaults are IDChar "E" and a Codice of four Chr(&HFF) characters, with Numero and
        ' Utente left at 0.
        mTag.IDChar = "E"
        mTag.Codice = ""

        For dummySize = 1 To 4
            mTag.Codice = mTag.Codice & Chr(&HFF)
        Next
    End Sub

    Public Sub New(ByVal parent As CCentrale)
        MyBase.New()
        Class_Initialize_Renamed(parent)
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
            Return mTag.IDChar
        End Get
    End Property
    ''' <summary>
    ''' Numero changes never call AzzeraCRC; reading it also rebuilds strSezione.
    ''' </summary>
    Public Property Numero() As Short
        Get
            Numero = mTag.Numero
            Me.strSezione = GetLocaleString(IDLingua, "str" & 1867) & " " & CStr(mTag.Numero)

        End Get
        Set(ByVal Value As Short)
            mTag.Numero = Value
            Me.strSezione = GetLocaleString(IDLingua, "str" & 1867) & " " & CStr(mTag.Numero)


        End Set
    End Property
    ''' <summary>
    ''' Acts only when a parent exists and editing is enabled. For the DEFENDER family it clears a
    ''' single CRC, and CE64 gets only the resend flag.
    ''' </summary>
    Private Sub AzzeraCRC()
        If Not (mParent Is Nothing) Then
            If mParent.EditEnabled Then
                ' The resend flag is set for every family; only DEFENDER also gets a CRC cleared.
                mParent.ToBeSent_Tags = True

                Select Case Pelromex.Utils.GetFamigliaCentrale(mParent.ModelloCentrale)
                    Case Pelromex.Utils.PanelFamily.DEFENDER
                        mParent.AzzeraCRC(39)
                    Case Pelromex.Utils.PanelFamily.CE64
                End Select
            End If
        End If
    End Sub
    ''' <summary>
    ''' The getter returns at most the first four characters, so a stored "123456" reads back as
    ''' "1234", while the setter keeps the full value. StrComp uses binary comparison by default, so
    ''' a change of letter case alone also counts as a change.
    ''' </summary>
    Public Property Codice() As String
        Get
            Return Left(mTag.Codice, 4)
        End Get
        Set(ByVal Value As String)
            If StrComp(mTag.Codice, Value) <> 0 Then
                AzzeraCRC()
            End If
            mTag.Codice = Value
        End Set
    End Property
    Public Property Utente() As Byte
        Get
            Utente = mTag.Utente
        End Get
        Set(ByVal Value As Byte)
            If mTag.Utente <> Value Then
                AzzeraCRC()
            End If
            mTag.Utente = Value
        End Set
    End Property


    '
    Public Function Salva(ByVal FileNr As Short, ByVal pos As Integer, ByVal xmlParentNode As XmlNode) As Integer
        ' Converts mTag to the packed layout, writes it at position pos of open file FileNr, adds
        ' the XML form under the XNode property when it is set, and returns the record length.
        Dim myTag As rkTag

        myTag.init(mTag)
        FilePut(FileNr, myTag, pos)
        mTag.SaveXml(XNode)
        Salva = Len(myTag)

    End Function

    Public Function Carica(ByVal FileNr As Short, ByVal RkNr As Integer) As Integer
        Dim myTag As rkTag

        ' The record read from the file replaces mTag without calling AzzeraCRC.
        FileGet(FileNr, myTag, RkNr)
        mTag.init(myTag)
        Carica = Len(myTag)
    End Function

    ''' <summary>
    ''' Numero and Utente are written with at least two digits, for example 5 as "05", and Codice is
    ''' written as stored.
    ''' </summary>
    Public Sub Esporta(ByRef NomeProFile As String)
        Dim dummy As String
        ' numero
        dummy = VB6.Format(mTag.Numero, "00")
        WritePrivateProfileString(Me.strSezione, GetLocaleString(IDLingua, "str" & 1067), dummy, NomeProFile)

        WritePrivateProfileString(Me.strSezione, GetLocaleString(IDLingua, "str" & 1309), mTag.Codice, NomeProFile)
        dummy = VB6.Format(mTag.Utente, "00")
        WritePrivateProfileString(Me.strSezione, GetLocaleString(IDLingua, "str" & 1289), dummy, NomeProFile)


    End Sub

    Public Sub Importa(ByRef NomeProFile As String)
        Dim dummy As New Microsoft.VisualBasic.Compatibility.VB6.FixedLengthString(5)
        ' A missing Numero or Utente key yields the default 1.
        mTag.Numero = GetPrivateProfileInt(Me.strSezione, GetLocaleString(IDLingua, "str" & 1067), 1, NomeProFile)
        ' The code is read from the key built on localized string 1309, with an empty default.
        GetPrivateProfileString(Me.strSezione, GetLocaleString(IDLingua, "str" & 1309), "", mTag.Codice, Len(mTag.Codice) + 1, NomeProFile)
        mTag.Utente = GetPrivateProfileInt(Me.strSezione, GetLocaleString(IDLingua, "str" & 1289), 1, NomeProFile)
    End Sub
    Public Function LoadFromXml(ByVal root As XmlNode) As Boolean
        Return mTag.LoadFromXml(root)
    End Function
    Public Shared Function IsValidNode(ByVal root As XmlNode) As Boolean
        Return rkTagVO.IsValidNode(root)
    End Function
End Class
