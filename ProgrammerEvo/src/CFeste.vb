' Keeps one numbered date entry (number, day, month, year, presence flag) for a CCentrale and
' converts it between a packed 215-byte binary record, an XML FESTA element, a private profile
' section and a report DataTable row. Values live in mFesta (rkFestaVO); rkFesta is the on-disk
' layout, and each structure's init copies the other's fields. Property setters that change a
' value call AzzeraCRCFeste so the parent learns of the edit. strSezione, the profile section
' name, is filled only by the Numero getter or setter, so Numero must be touched before Esporta or
' Importa.
Imports System.Xml
Imports Microsoft.VisualBasic.Compatibility
Imports Pelromex

Friend Class CFeste
  Private xmlParentNode As XmlNode
    Private strSezione As String

  Private mParent As CCentrale
  Private mFesta As rkFestaVO

  Public Property XNode As XmlNode
    Get
      Return xmlParentNode
    End Get
    Set(value As XmlNode)
      xmlParentNode = value
    End Set
  End Property

  Public ReadOnly Property IDChar() As String
    Get
      Return mFesta.IDChar
    End Get
  End Property
  ''' <summary>
  ''' Does nothing without a parent or while editing is disabled; otherwise flags the data to be
  ''' sent, and for every panel family except CE64 also calls AzzeraCRC(43).
  ''' </summary>
  Private Sub AzzeraCRCFeste()
    If Not mParent Is Nothing Then
      If mParent.EditEnabled Then
        mParent.ToBeSent_Festivita = True
        Select Case Utils.GetFamigliaCentrale(mParent.ModelloCentrale)
          Case Utils.PanelFamily.CE64
          Case Else
            mParent.AzzeraCRC(43)
        End Select
      End If
    End If
  End Sub

  Public Property Numero() As Byte
    Get
      Numero = mFesta.Numero
      ' Reading Numero also rebuilds strSezione, which Esporta and Importa use as the section
      ' name.
      strSezione = GetLocaleString(IDLingua, "str1344") & " " & mFesta.Numero
    End Get
    Set(ByVal vNewValue As Byte)
      ' Only a real change notifies the parent, so assigning the current value leaves its flags
      ' alone.
      If CBool(mFesta.Numero <> vNewValue) Then AzzeraCRCFeste()
      mFesta.Numero = vNewValue
      strSezione = GetLocaleString(IDLingua, "str1344") & " " & mFesta.Numero
    End Set
  End Property
  Public Property Giorno() As Byte
    Get
      Giorno = mFesta.Giorno
    End Get
    Set(ByVal vNewValue As Byte)
      If CBool(mFesta.Giorno <> vNewValue) Then AzzeraCRCFeste()
      mFesta.Giorno = vNewValue
    End Set
  End Property
  Public Property Mese() As Byte
    Get
      Mese = mFesta.Mese
    End Get
    Set(ByVal vNewValue As Byte)
      If CBool(mFesta.Mese <> vNewValue) Then AzzeraCRCFeste()
      mFesta.Mese = vNewValue
    End Set
  End Property
  Public Property Anno() As Short
    Get
      Anno = mFesta.Anno
    End Get
    Set(ByVal vNewValue As Short)
      If CBool(mFesta.Anno <> vNewValue) Then AzzeraCRCFeste()
      mFesta.Anno = vNewValue
    End Set
  End Property
  Public Property Presente() As Byte
    Get
      Presente = mFesta.Presente
    End Get
    Set(ByVal vNewValue As Byte)
      If CBool(mFesta.Presente <> vNewValue) Then AzzeraCRCFeste()
      mFesta.Presente = vNewValue
    End Set
  End Property
  Private Sub Class_Initialize_Renamed(parent As CCentrale)
    Dim recProva As rkFesta
    Dim strlen As Integer
    strlen = Len(recProva)
    mParent = parent
    ' With Pack:=1 the record is 1+1+1+1+2+1+208 = 215 bytes; a different size only shows a
    ' message and construction continues.
    If Not strlen = 215 Then MessageBox.Show(ToString & " record size invalid " & Len(recProva))
    mFesta.IDChar = "F"
  End Sub
  Public Sub New(parent As CCentrale)
    Class_Initialize_Renamed(parent)
  End Sub
  ''' <summary>
  ''' Writes the binary record at pos and then the FESTA element under XNode (nothing is written
  ''' when XNode is Nothing); returns the record length so the caller can step to the next position.
  ''' </summary>
  Public Function Salva(ByVal FileNr As Short, ByVal pos As Integer, xmlParentNode As XmlNode) As Integer
    Dim structLen As Integer
    Dim v_record As rkFesta
    v_record.init(mFesta)
    structLen = Len(v_record)
    FilePut(FileNr, v_record, pos)
    mFesta.SaveXml(Me.XNode)

    Salva = structLen
  End Function
  ''' <summary>
  ''' Reads the record at RkNr into mFesta without going through the setters, so the parent is not
  ''' notified; returns the record length.
  ''' </summary>
  Public Function Carica(ByVal FileNr As Short, ByVal RkNr As Integer) As Integer
    Dim structLen As Integer
    Dim v_record As rkFesta
    FileGet(FileNr, v_record, RkNr)
    structLen = Len(v_record)
    mFesta.init(v_record)
    Carica = structLen
  End Function
  Public Sub Esporta(ByRef NomeProFile As String)
    ' Values are written as text under keys taken from GetLocaleString, so the key names depend on
    ' the current IDLingua.
    WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str1067"), Trim$(mFesta.Numero), NomeProFile)
    WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str1354") & ":", Trim$(mFesta.Giorno), NomeProFile)
    WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str1355") & ":", Trim$(mFesta.Mese), NomeProFile)
    WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str1356") & ":", Trim$(mFesta.Anno), NomeProFile)
    WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str1069") & ":", Trim$(mFesta.Presente), NomeProFile)
  End Sub
  Public Sub Importa(ByRef NomeProFile As String)
    Dim strTMP As New VB6.FixedLengthString(5)
    With mFesta
      ' Missing keys give the current number for Numero and 0 for the other fields; values go
      ' straight into mFesta, bypassing the setters and the parent notification.
      .Numero = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, "str1067"), .Numero, NomeProFile)
      .Giorno = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, "str1354") & ":", 0, NomeProFile)
      .Mese = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, "str1355") & ":", 0, NomeProFile)
      .Anno = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, "str1356") & ":", 0, NomeProFile)
      .Presente = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, "str1069") & ":", 0, NomeProFile)

    End With
  End Sub

  Public Sub CreaDBReport()
    Dim FindRecord As Boolean
    FindRecord = False
    Dim mrsTmp As DataTable
    mrsTmp = modADOReport.rkFestività.Table
    ' Setting Numero as primary key is what lets Rows.Find look up the row by number.
    mrsTmp.PrimaryKey = New DataColumn() {mrsTmp.Columns("Numero")}
    Dim mrowTmp As DataRow
    ' A new row is made when the table is empty or no row has this number; otherwise the found row
    ' is overwritten in place.
    If mrsTmp.Rows.Count = 0 Then
      mrowTmp = mrsTmp.NewRow
      FindRecord = True
    Else
      mrowTmp = mrsTmp.Rows.Find(mFesta.Numero)
      If mrowTmp Is Nothing Then
        mrowTmp = mrsTmp.NewRow
        FindRecord = True
      End If
    End If

    mrowTmp("ID_CHAR") = "F"
    mrowTmp("ID_CENTRALE") = "Y"

    mrowTmp("Numero") = mFesta.Numero
    mrowTmp("Giorno") = mFesta.Giorno
    mrowTmp("Mese") = mFesta.Mese
    ' Year 9999 is shown as a localized text; any other year comes from DataFesta, so an
    ' impossible date such as 30/2/2023 shows "2000".
    mrowTmp("Anno") = IIf(mFesta.Anno = 9999, GetLocaleString(IDLingua, "str1755"), VB6.Format(DataFesta(), "YYYY"))
    mrowTmp("DataFesta") = DataFesta()
    mrowTmp("Presente") = mFesta.Presente
    ' Only new rows are added; a found row is already part of the table.
    If FindRecord Then mrsTmp.Rows.Add(mrowTmp)
    modADOReport.rkFestività.UpdateData()

    mrsTmp = Nothing
  End Sub

  Public Function DataFesta() As Date
    Try
      ' The Date constructor throws for out-of-range parts; for example day 31, month 4 falls back
      ' to 1 January 2000.
      DataFesta = New Date(mFesta.Anno, mFesta.Mese, mFesta.Giorno)
    Catch ex As Exception
      DataFesta = New Date(2000, 1, 1)
    End Try
  End Function

  Public Function LoadFromXml(root As XmlNode) As Boolean
    Return mFesta.LoadFromXml(root)
  End Function

  Public Shared Function IsValidNode(root As XmlNode) As Boolean
    Return rkFestaVO.IsValidNode(root)
  End Function

  <System.Runtime.InteropServices.StructLayout(System.Runtime.InteropServices.LayoutKind.Sequential, Pack:=1)>
  Private Structure rkFesta
    ''' <summary>
    ''' IDChar is a single byte and Void fills out the record to its fixed 215-byte length.
    ''' </summary>
    <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedArray(0)> Public IDChar() As Byte
    Public Numero As Byte
    Public Giorno As Byte
    Public Mese As Byte
    Public Anno As Short
    Public Presente As Byte
    <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=208), VBFixedArray(207)> Public Void() As Byte
    ''' <summary>
    ''' Copies every value field but not Void.
    ''' </summary>
    Public Sub init(ByVal valueObject As rkFestaVO)
      IDChar = StringToBytesArray(valueObject.IDChar)
      Numero = valueObject.Numero
      Giorno = valueObject.Giorno
      Mese = valueObject.Mese
      Anno = valueObject.Anno
      Presente = valueObject.Presente
    End Sub
  End Structure

  Private Structure rkFestaVO
    Public IDChar As String
    Public Numero As Byte
    Public Giorno As Byte
    Public Mese As Byte
    Public Anno As Short
    Public Presente As Byte
    ''' <summary>
    ''' Reverse of rkFesta.init, turning the one-byte IDChar back into a string.
    ''' </summary>
    Public Sub init(ByVal record As rkFesta)
      IDChar = BytesArrayToString(record.IDChar)
      Numero = record.Numero
      Giorno = record.Giorno
      Mese = record.Mese
      Anno = record.Anno
      Presente = record.Presente
    End Sub
    Public Sub SaveXml(xmic As XmlNode)
      ' Without a parent node nothing is written, which is how Salva skips XML when XNode is
      ' unset.
      If xmic Is Nothing Then Exit Sub
      Dim xmiNode As XmlNode

      Dim xmiParent As XmlNode
      ' A new FESTA element is appended on each call, so saving twice under the same node leaves
      ' two entries.
      xmiParent = xmic.OwnerDocument.CreateNode(XmlNodeType.Element, "FESTA", "")


      xmic.AppendChild(xmiParent)

      xmiNode = xmiParent.OwnerDocument.CreateNode(XmlNodeType.Element, "IDChar", "")
      xmiNode.InnerText = IDChar.ToString
      xmiParent.AppendChild(xmiNode)

      xmiNode = xmiParent.OwnerDocument.CreateNode(XmlNodeType.Element, "Numero", "")
      xmiNode.InnerText = Numero.ToString
      xmiParent.AppendChild(xmiNode)

      xmiNode = xmiParent.OwnerDocument.CreateNode(XmlNodeType.Element, "Giorno", "")
      xmiNode.InnerText = Giorno.ToString
      xmiParent.AppendChild(xmiNode)

      xmiNode = xmiParent.OwnerDocument.CreateNode(XmlNodeType.Element, "Mese", "")
      xmiNode.InnerText = Mese.ToString
      xmiParent.AppendChild(xmiNode)

      xmiNode = xmiParent.OwnerDocument.CreateNode(XmlNodeType.Element, "Anno", "")
      xmiNode.InnerText = Anno.ToString
      xmiParent.AppendChild(xmiNode)

      xmiNode = xmiParent.OwnerDocument.CreateNode(XmlNodeType.Element, "Presente", "")
      xmiNode.InnerText = Presente.ToString
      xmiParent.AppendChild(xmiNode)


    End Sub

    Public Shared Function IsValidNode(node As XmlNode) As Boolean
      ' Only the element name is checked, case-sensitively; its children are not inspected.
      If node.Name = "FESTA" Then Return True
      Return False
    End Function
    ''' <summary>
    ''' Unknown child names are ignored and absent ones keep their previous values. A bad value,
    ''' such as "300" for a Byte field, throws and ends the loop, leaving fields already read
    ''' updated, and the function returns False. Values are set directly, so the parent is not
    ''' notified.
    ''' </summary>
    Public Function LoadFromXml(root As XmlNode) As Boolean
      Dim nodo As XmlNode
      Dim localizedMessage As String = String.Empty

      Dim result As Boolean = False
      Try
        For Each nodo In root.ChildNodes
          localizedMessage = nodo.Name
          Select Case nodo.Name
            Case "IDChar"
              IDChar = nodo.InnerText
            Case "Numero"
              Numero = System.Convert.ToByte(nodo.InnerText)
            Case "Giorno"
              Giorno = System.Convert.ToByte(nodo.InnerText)
            Case "Mese"
              Mese = System.Convert.ToByte(nodo.InnerText)
            Case "Anno"
              Anno = System.Convert.ToInt16(nodo.InnerText)
            Case "Presente"
              Presente = System.Convert.ToByte(nodo.InnerText)
          End Select
        Next
        result = True
      Catch ex As Exception
        localizedMessage = ex.Message
      End Try
      Return result
    End Function

  End Structure
End Class
