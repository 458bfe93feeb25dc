' Holds one time-programming record for the parent CCentrale and moves it between four forms: a
' packed 215-byte record in an open random-access file (Salva and Carica), an XML element (SaveXml
' and LoadFromXml), a private profile section (Esporta and Importa) and a report table row
' (CreaDBReport). All state lives in the value structure mProgOr, and its init methods convert it
' to and from the packed structure used for file I/O. Property setters raise ToBeSend when a value
' changes. The load paths write mProgOr directly, so they do not raise it.
Option Strict Off
Option Explicit On
Imports System.Runtime.InteropServices
Imports System.Xml
Imports Pelromex.Utils


Friend Class CProgOrario

    ''' <summary>
    ''' Pack 1 keeps the fields contiguous. By VB Len sizes they take 1 + 3×8 + 2 + 1 + 2 = 30
    ''' bytes, and the Void pad of 185 bytes (indices 0 to 184) brings the record to the 215 bytes
    ''' checked in Class_Initialize_Renamed. Adding a field means shrinking Void by the same amount,
    ''' or that size check reports a mismatch.
    ''' </summary>
    <StructLayout(LayoutKind.Sequential, Pack:=1)> Private Structure rkProgOr
        '*****************************************
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=1), VBFixedArray(0)> Dim IDChar() As Byte
        Dim DataOraLegale As Date
        Dim DataOraSolare As Date
        Dim DataOraCentrale As Date
        Dim ToBeSend As Short
        Dim Opzioni As Byte
        Dim SincronizzaOra As Short
        '*****************************************
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=(215 _
            - 30)), VBFixedArray(184)> Dim Void() As Byte

        ''' <summary>
        ''' The two Boolean flags are stored as Short through BooleanToUInt16. ToBeSend is written
        ''' too, so Carica restores the pending-send state along with the data.
        ''' </summary>
        Public Sub init(ByVal valueObject As rkProgOrVO)
            IDChar = StringToBytesArray(valueObject.IDChar)
            DataOraLegale = valueObject.DataOraLegale
            DataOraSolare = valueObject.DataOraSolare
            DataOraCentrale = valueObject.DataOraCentrale
            Opzioni = valueObject.Opzioni
            ToBeSend = BooleanToUInt16(valueObject.ToBeSend)
            SincronizzaOra = BooleanToUInt16(valueObject.SincronizzaOra)
        End Sub
        '****************************************************

    End Structure
    ''' <summary>
    ''' Working copy behind every property of the class. The six fields other than ToBeSend are the
    ''' ones serialized to XML.
    ''' </summary>
    Private Structure rkProgOrVO
        '*****************************************
        Dim IDChar As String
        Dim DataOraLegale As Date
        Dim DataOraSolare As Date
        Dim DataOraCentrale As Date
        Dim ToBeSend As Boolean
        Dim Opzioni As Byte
        Dim SincronizzaOra As Boolean
        '****************************************************
        Public Sub init(ByVal record As rkProgOr)

            ' Overwrites every field, ToBeSend included, with the record read by Carica.
            IDChar = BytesArrayToString(record.IDChar)
            DataOraLegale = record.DataOraLegale
            DataOraSolare = record.DataOraSolare
            DataOraCentrale = record.DataOraCentrale
            Opzioni = record.Opzioni
            ToBeSend = UInt16ToBoolean(record.ToBeSend)
            SincronizzaOra = UInt16ToBoolean(record.SincronizzaOra)
        End Sub


        ''' <summary>
        ''' Does nothing when xmic is Nothing, which is the case when XNode was never set. Dates use
        ''' the invariant culture so LoadFromXml parses them the same on any locale. ToBeSend is not
        ''' written, so XML cannot restore it.
        ''' </summary>
        Public Sub SaveXml(ByVal xmic As XmlNode)
            Dim xic, xdns As XmlNode

            If (xmic Is Nothing) Then Return
            xic = xmic.OwnerDocument.CreateNode(XmlNodeType.Element, "PROGORARIO", "")
            xmic.AppendChild(xic)

            xdns = xic.OwnerDocument.CreateNode(XmlNodeType.Element, "IDChar", "") : xdns.InnerText = IDChar.ToString : xic.AppendChild(xdns)
            xdns = xic.OwnerDocument.CreateNode(XmlNodeType.Element, "DataOraLegale", "") : xdns.InnerText = DataOraLegale.ToString(System.Globalization.CultureInfo.InvariantCulture) : xic.AppendChild(xdns)
            xdns = xic.OwnerDocument.CreateNode(XmlNodeType.Element, "DataOraSolare", "") : xdns.InnerText = DataOraSolare.ToString(System.Globalization.CultureInfo.InvariantCulture) : xic.AppendChild(xdns)
            xdns = xic.OwnerDocument.CreateNode(XmlNodeType.Element, "DataOraCentrale", "") : xdns.InnerText = DataOraCentrale.ToString(System.Globalization.CultureInfo.InvariantCulture) : xic.AppendChild(xdns)
            xdns = xic.OwnerDocument.CreateNode(XmlNodeType.Element, "Opzioni", "") : xdns.InnerText = Opzioni.ToString : xic.AppendChild(xdns)
            xdns = xic.OwnerDocument.CreateNode(XmlNodeType.Element, "SincronizzaOra", "") : xdns.InnerText = SincronizzaOra.ToString : xic.AppendChild(xdns)

        End Sub

        ''' <summary>
        ''' Checks only the element name, so content errors show up only in LoadFromXml.
        ''' </summary>
        Public Shared Function IsValidNode(ByVal node As XmlNode) As Boolean
            If node.Name = "PROGORARIO" Then
                Return True
            Else
                Return False
            End If
        End Function

        ''' <summary>
        ''' Fields are assigned by child name in document order. Unknown names are skipped, and
        ''' absent ones keep their current value. A conversion failure returns False, and fields
        ''' assigned before it keep their new values. For example,
        ''' &lt;Opzioni&gt;300&lt;/Opzioni&gt; overflows Convert.ToByte and stops the loop at that
        ''' element.
        ''' </summary>
        Public Function LoadFromXml(ByVal root As XmlNode) As Boolean
            Dim sErrore As String = String.Empty, res As Boolean = False
            Try
                For Each xdns As XmlNode In root.ChildNodes
                    sErrore = xdns.Name
                    Select Case xdns.Name
                        Case "IDChar"
                            Me.IDChar = xdns.InnerText
                        Case "DataOraLegale"
                            Me.DataOraLegale = Convert.ToDateTime(xdns.InnerText, System.Globalization.CultureInfo.InvariantCulture)
                        Case "DataOraSolare"
                            Me.DataOraSolare = Convert.ToDateTime(xdns.InnerText, System.Globalization.CultureInfo.InvariantCulture)
                        Case "DataOraCentrale"
                            Me.DataOraCentrale = Convert.ToDateTime(xdns.InnerText, System.Globalization.CultureInfo.InvariantCulture)
                        Case "Opzioni"
                            Me.Opzioni = Convert.ToByte(xdns.InnerText)
                        Case "SincronizzaOra"
                            ' SaveXml writes Boolean.ToString output, which CBool reads back.
                            ' Other non-numeric text throws and fails the load.
                            Me.SincronizzaOra = CBool(xdns.InnerText)
                    End Select
                Next
                res = True
            Catch ex As System.Exception
                sErrore = ex.Message
            End Try
            Return res
        End Function
    End Structure

    ''' <summary>
    ''' XML parent under which Salva writes its copy.
    ''' </summary>
    Private xmlParentNode As XmlNode
    ''' <summary>
    ''' Read by Esporta and Importa to decide whether the option fields apply.
    ''' </summary>
    Private mParent As CCentrale

    ''' <summary>
    ''' Localized section name, loaded once at construction and shared by Esporta and Importa.
    ''' </summary>
    Dim strSezione As String
    Dim mProgOr As rkProgOrVO
    Public Property XNode() As XmlNode
        Get
            Return xmlParentNode
        End Get
        Set(ByVal Value As XmlNode)
            xmlParentNode = Value
        End Set
    End Property


    Public ReadOnly Property IDChar() As String
        Get
            Return mProgOr.IDChar
        End Get
    End Property
    Public Property DataOraLegale() As Date
        Get
            Return mProgOr.DataOraLegale
        End Get
        Set(ByVal Value As Date)
            ' A difference of even one tick marks the record for sending. Assigning the same value
            ' leaves the flag as it was.
            If (DateTime.Compare(mProgOr.DataOraLegale,Value)<>0) Then mProgOr.ToBeSend=True 
            mProgOr.DataOraLegale = Value
        End Set
    End Property
    Public Property DataOraSolare() As Date
        Get
            Return mProgOr.DataOraSolare
        End Get
        Set(ByVal Value As Date)
            If (DateTime.Compare(mProgOr.DataOraSolare,Value)<>0) Then mProgOr.ToBeSend = True
            mProgOr.DataOraSolare = Value
        End Set
    End Property

    Public Property DataOraCentrale() As Date
        Get
            Return mProgOr.DataOraCentrale
        End Get
        Set(ByVal Value As Date)
            If (DateTime.Compare(mProgOr.DataOraCentrale,Value)<>0) Then mProgOr.ToBeSend = True 
            mProgOr.DataOraCentrale = Value
        End Set
    End Property

    ''' <summary>
    ''' Only this setter can clear the flag. The other setters only ever raise it.
    ''' </summary>
    Public Property ToBeSend() As Boolean
        Get
            Return mProgOr.ToBeSend
        End Get
        Set(ByVal Value As Boolean)
            mProgOr.ToBeSend = Value
        End Set
    End Property

    Public Property Opzioni() As Byte
        Get
            Return mProgOr.Opzioni
        End Get
        Set(ByVal Value As Byte)
            If (mProgOr.Opzioni<>Value) Then mProgOr.ToBeSend=True 
            mProgOr.Opzioni = Value
        End Set
    End Property

    Public Property SincronizzaOra() As Boolean
        Get
            Return mProgOr.SincronizzaOra
        End Get
        Set(ByVal Value As Boolean)
            ' Raises ToBeSend on every True assignment, even when the value is unchanged.
            ' Assigning False never raises it.
            If Value Then
                mProgOr.ToBeSend = True
            End If
            mProgOr.SincronizzaOra = Value
        End Set
    End Property

    ''' <summary>
    ''' The size check only shows a message and construction carries on. IDChar has no setter, so
    ''' only Carica or LoadFromXml replace this initial value.
    ''' </summary>
    Private Sub Class_Initialize_Renamed(ByVal parent As CCentrale)
        Dim [structure] As rkProgOr
        If Len([structure]) <> 215 Then
            MessageBox.Show(Me.ToString & " record size invalid " & Len([structure]))
        End If

        mParent = parent
        mProgOr.IDChar = "G"

        strSezione = GetLocaleString(IDLingua, "str" & 1342)
        mProgOr.ToBeSend = False
    End Sub

    Public Sub New(ByVal parent As CCentrale)
        MyBase.New()
        Class_Initialize_Renamed(parent)
    End Sub

    ''' <summary>
    ''' Writes the packed record at position pos of FileNr, then the XML copy under XNode. It
    ''' returns the record length, 215 when the layout matches.
    ''' </summary>
    Public Function Salva(ByVal FileNr As Short, ByVal pos As Integer, ByVal xmlParentNode As XmlNode) As Integer
        Dim strc As rkProgOr
        strc.init(mProgOr)
        FilePut(FileNr, strc, pos)
        mProgOr.SaveXml(Me.XNode)
        Return (Len(strc))
    End Function

    ''' <summary>
    ''' Replaces the whole working copy, ToBeSend included, and returns the record length like
    ''' Salva.
    ''' </summary>
    Public Function Carica(ByVal FileNr As Short, ByVal RkNr As Integer) As Integer
        Dim strc As rkProgOr
        FileGet(FileNr, strc, RkNr)
        mProgOr.init(strc)
        Return (Len(strc))
    End Function

    Public Sub Esporta(ByRef NomeProFile As String)

        WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & 1347) & ":", Compatibility.VB6.Format(mProgOr.DataOraLegale, "DD/MM/YY hh:mm:ss"), NomeProFile)
        WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & 1348) & ":", Compatibility.VB6.Format(mProgOr.DataOraSolare, "DD/MM/YY hh:mm:ss"), NomeProFile)
        WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & 1349) & ":", Compatibility.VB6.Format(mProgOr.DataOraCentrale, "DD/MM/YY hh:mm:ss"), NomeProFile)

        ' Options and clock sync exist only on the DEFENDER family. Importa reads them back under the
        ' same condition.
        If GetFamigliaCentrale(mParent.ModelloCentrale) = PanelFamily.DEFENDER Then
            WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & 5609), CStr(mProgOr.Opzioni), NomeProFile)
            WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & 5097) & " :", CStr(mProgOr.SincronizzaOra), NomeProFile)
        End If

    End Sub

    Public Sub Importa(ByRef NomeProFile As String)

        Dim temp As New Compatibility.VB6.FixedLengthString(5)
        Dim LetString As New Compatibility.VB6.FixedLengthString(20)


        '**************************** PROGRAMMAZIONI ORARIO ******************
        GetPrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & 1347) & ":", "", LetString.Value, Len(mProgOr.DataOraLegale) + 1, NomeProFile)
        ' ParseExact needs day, month, two-digit year and 24-hour time. Other text throws out of
        ' Importa and leaves the later fields unread.
        mProgOr.DataOraLegale = DateTime.ParseExact(LetString.Value, "dd/MM/yy HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture, System.Globalization.DateTimeStyles.AllowWhiteSpaces)
        GetPrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & 1348) & ":", "", LetString.Value, Len(mProgOr.DataOraSolare) + 1, NomeProFile)
        mProgOr.DataOraSolare = DateTime.ParseExact(LetString.Value, "dd/MM/yy HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture, System.Globalization.DateTimeStyles.AllowWhiteSpaces)
        GetPrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & 1349) & ":", "", LetString.Value, Len(mProgOr.DataOraCentrale) + 1, NomeProFile)
        mProgOr.DataOraCentrale = DateTime.ParseExact(LetString.Value, "dd/MM/yy HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture, System.Globalization.DateTimeStyles.AllowWhiteSpaces)

        If GetFamigliaCentrale(mParent.ModelloCentrale) = PanelFamily.DEFENDER Then
            ' GetPrivateProfileInt yields the default 1 when the key is missing.
            mProgOr.Opzioni = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, "str" & 5609), 1, NomeProFile)
            GetPrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & 5097) & " :", "", temp.Value, Len(temp.Value) + 1, NomeProFile)
            ' Only text equal to Falso.Value after trimming gives False. Any other content reads
            ' as True.
            mProgOr.SincronizzaOra = IIf(Trim(temp.Value) = Falso.Value, False, True)
        End If

    End Sub

    ''' <summary>
    ''' Updates the first row of rkProgOrario.Table. A row is created and added only when the table
    ''' is empty. UpdateData runs in both cases. The options and sync flag are not reported.
    ''' </summary>
    Public Sub CreaDBReport()

        Dim NewRecord As Boolean = False
        Dim T As System.Data.DataTable = rkProgOrario.Table
        Dim R As System.Data.DataRow
        If T.Rows.Count = 0 Then
            R = T.NewRow
            NewRecord = True
        Else
            R = T.Rows(0)
        End If

        R.Item("ID_CHAR") = "G"
        R.Item("ID_CENTRALE") = "Y"
        R.Item("DataOraLegale") = mProgOr.DataOraLegale
        R.Item("DataOraSolare") = mProgOr.DataOraSolare
        R.Item("DataOraCentrale") = mProgOr.DataOraCentrale

        If NewRecord Then T.Rows.Add(R)
        rkProgOrario.UpdateData()
        T = Nothing

    End Sub

    Public Function LoadFromXml(ByVal root As XmlNode) As Boolean
        Return Me.mProgOr.LoadFromXml(root)
    End Function

    Public Shared Function IsValidNode(ByVal root As XmlNode) As Boolean
        Return rkProgOrVO.IsValidNode(root)
    End Function

End Class
