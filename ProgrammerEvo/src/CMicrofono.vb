' Keeps one audio-module record in memory and moves it between several stores: a fixed-layout
' binary record for random-access files, a MODULOAUDIO XML element, an INI-style profile section,
' a report table row and a tree node. The class holds its state in an rkMicroVO; it converts that
' to rkMicro only for FilePut and FileGet. Property setters store the new value and, when it
' really changes, tell the parent CCentrale through send flags and AzzeraCRC. Esporta and Importa
' use the section name in strSezione, which only the Numero property sets, so Numero must be read
' or written before either of them is called.
Imports System.Runtime.InteropServices
Imports System.Drawing.Text
Imports ProgrammerEvo.CE64DipSwitch
Imports System.Xml
Imports Microsoft.VisualBasic.Compatibility

Friend Class CMicrofono
	
	''' <summary>
	''' Only XNode reads or writes this; Salva takes a parameter with the same name that hides it.
	''' </summary>
	Private xmlParentNode As XmlNode
	
	Private mParent As CCentrale
	
	Private bHasBeenRead As Boolean
	
	''' <summary>
	''' Profile section name, the localized string 1088 plus the module number, rebuilt on every get
	''' or set of Numero.
	''' </summary>
	Private strSezione As String
	
	''' <summary>
	''' Pack 1 keeps the bytes in file order with no padding: 1+2+25+50+1+1+2+2+2+129 = 215 bytes,
	''' the size the constructor checks.
	''' </summary>
	<StructLayout(LayoutKind.Sequential, Pack:=1)> _
	Private Structure rkMicro
		<VBFixedArray(0), MarshalAs(UnmanagedType.ByValArray, SizeConst:=1)> Public IDChar() As Byte
		Public Numero As Short
		<VBFixedArray(24), MarshalAs(UnmanagedType.ByValArray, SizeConst:=25)> Public Nome() As Byte'   25
		<VBFixedArray(49), MarshalAs(UnmanagedType.ByValArray, SizeConst:=50)> Public Descrizione() As Byte ' 50
		Public Area As Byte
		Public Modalità As Byte
		Public Presente As Short
		Public Escluso As Short
		Public VolumeAuto As Short
		<VBFixedArray(128), MarshalAs(UnmanagedType.ByValArray, SizeConst:=129)> Public Void() As Byte
		''' <summary>
		''' Converts the in-memory record to the file layout: strings become byte arrays and each
		''' Boolean becomes a 16-bit value.
		''' </summary>
		Public Sub init(ByVal valueObject As rkMicroVO)
			Me.IDChar = modMain.StringToBytesArray(valueObject.IDChar)
			Me.Nome = modMain.StringToBytesArray(valueObject.Nome)
			Me.Descrizione = modMain.StringToBytesArray(valueObject.Descrizione)
			Me.Numero = valueObject.Numero
			Me.Area = valueObject.Area
			Me.Modalità = valueObject.Modalità
			Me.Presente = modMain.BooleanToUInt16(valueObject.Presente)
			Me.Escluso = modMain.BooleanToUInt16(valueObject.Escluso)
			Me.VolumeAuto = modMain.BooleanToUInt16(valueObject.VolumeAuto)
		End Sub
	End Structure
	
	''' <summary>
	''' The in-memory state that every property, file, XML, profile and report method reads or
	''' writes.
	''' </summary>
	Private mMicro As rkMicroVO
	
	Private Structure rkMicroVO
		Dim IDChar As String
		Dim Numero As Short
		Dim Nome As String
		Dim Descrizione As String
		Dim Area As Byte
		Dim Modalità As Byte
		Dim Presente As Boolean
		Dim Escluso As Boolean
		Dim VolumeAuto As Boolean
		''' <summary>
		''' Reverse of rkMicro.init: byte arrays become strings and 16-bit flags become Booleans.
		''' </summary>
		Public Sub init(ByVal record As rkMicro)
			Me.IDChar = modMain.BytesArrayToString(record.IDChar)
			Me.Nome = modMain.BytesArrayToString(record.Nome)
			Me.Descrizione = modMain.BytesArrayToString(record.Descrizione)
			Me.Numero = record.Numero
			Me.Area = record.Area
			Me.Modalità = record.Modalità
			Me.Presente = modMain.UInt16ToBoolean(record.Presente)
			Me.Escluso = modMain.UInt16ToBoolean(record.Escluso)
			Me.VolumeAuto = modMain.UInt16ToBoolean(record.VolumeAuto)
		End Sub
		''' <summary>
		''' Each call appends a new MODULOAUDIO child, so saving twice under the same parent leaves
		''' two elements. Booleans are written as Boolean.ToString text, which Convert.ToBoolean in
		''' LoadFromXml reads back.
		''' </summary>
		Public Sub SaveXml(ByVal xmic As XmlNode)
			If xmic Is Nothing Then Return
			Dim x As XmlNode = xmic.OwnerDocument.CreateNode(XmlNodeType.Element, "MODULOAUDIO", "")
			xmic.AppendChild(x)
			Dim xAudio As XmlNode = x.OwnerDocument.CreateNode(XmlNodeType.Element, "IDChar", "")
			xAudio.InnerText = Me.IDChar.ToString
			x.AppendChild(xAudio)
			xAudio = x.OwnerDocument.CreateNode(XmlNodeType.Element, "Nome", "")
			xAudio.InnerText = Me.Nome.ToString
			x.AppendChild(xAudio)
			xAudio = x.OwnerDocument.CreateNode(XmlNodeType.Element, "Descrizione", "")
			xAudio.InnerText = Me.Descrizione.ToString
			x.AppendChild(xAudio)
			xAudio = x.OwnerDocument.CreateNode(XmlNodeType.Element, "Numero", "")
			xAudio.InnerText = Me.Numero.ToString
			x.AppendChild(xAudio)
			xAudio = x.OwnerDocument.CreateNode(XmlNodeType.Element, "Area", "")
			xAudio.InnerText = Me.Area.ToString
			x.AppendChild(xAudio)
			' The element name has no accent, and LoadFromXml matches this same spelling.
			xAudio = x.OwnerDocument.CreateNode(XmlNodeType.Element, "Modalita", "")
			xAudio.InnerText = Me.Modalità.ToString
			x.AppendChild(xAudio)
			xAudio = x.OwnerDocument.CreateNode(XmlNodeType.Element, "Presente", "")
			xAudio.InnerText = Me.Presente.ToString
			x.AppendChild(xAudio)
			xAudio = x.OwnerDocument.CreateNode(XmlNodeType.Element, "Escluso", "")
			xAudio.InnerText = Me.Escluso.ToString
			x.AppendChild(xAudio)
			xAudio = x.OwnerDocument.CreateNode(XmlNodeType.Element, "VolumeAuto", "")
			xAudio.InnerText = Me.VolumeAuto.ToString
			x.AppendChild(xAudio)
		End Sub
		''' <summary>
		''' Checks only the element name, not its children.
		''' </summary>
		Public Shared Function IsValidNode(ByVal node As XmlNode) As Boolean
			If node.Name = "MODULOAUDIO" Then
				Return True
			Else
				Return False
			End If
		End Function
		''' <summary>
		''' Fields are set one child at a time and unknown elements are skipped. If a conversion
		''' throws, for example a Numero outside Short range or non-numeric Area text, the function
		''' returns False, but the fields read before the failure keep their new values.
		''' </summary>
		Public Function LoadFromXml(ByVal root As XmlNode) As Boolean
			Dim n As String = String.Empty
			Dim success As Boolean = False
			Try
				For Each x As XmlNode In root.ChildNodes
					n = x.Name
					Select Case x.Name
						Case "IDChar"
							Me.IDChar = x.InnerText
						Case "Numero"
							Me.Numero = Convert.ToInt32(x.InnerText)
						Case "Nome"
							Me.Nome = x.InnerText
						Case "Descrizione"
							Me.Descrizione = x.InnerText
						Case "Area"
							Me.Area = Convert.ToByte(x.InnerText)
						Case "Modalita"
							Me.Modalità = Convert.ToByte(x.InnerText)
						Case "Presente"
							Me.Presente = Convert.ToBoolean(x.InnerText)
						Case "Escluso"
							Me.Escluso = Convert.ToBoolean(x.InnerText)
						Case "VolumeAuto"
							Me.VolumeAuto = Convert.ToBoolean(x.InnerText)
						Case Else
					End Select
				Next x
				success = True
			Catch ex As Exception
				n = ex.Message
			End Try
			Return success
		End Function
	End Structure
	
	''' <summary>
	''' Sets defaults for a new module: type letter H, area 1, mode 2, not present, not excluded.
	''' Numero stays 0.
	''' </summary>
	Private Sub Class_Initialize_Renamed(ByVal parent As CCentrale)
		Dim myrecord As rkMicro
		' If the structure layout changes, a message box shows the new size, but construction
		' carries on.
		If Len(myrecord) <> 215 Then
			MessageBox.Show(ToString & " record size invalid " & Len(myrecord))
		End If
		mParent = parent
		bHasBeenRead = False
		'    'modulo audio
		mMicro.Nome = ""
		mMicro.Descrizione = ""
		mMicro.IDChar = "H"
		mMicro.Area = 1
		mMicro.Presente = False
		mMicro.Escluso = False
		mMicro.VolumeAuto = False
		mMicro.Modalità = 2
	End Sub
	
	Public Sub New(ByVal parent As CCentrale)
		MyBase.New()
		Class_Initialize_Renamed(parent)
	End Sub
	
	Public Property XNode() As XmlNode
		Get
		    Return Me.xmlParentNode
		End Get
		Set(ByVal Value As XmlNode)
		    Me.xmlParentNode = Value
		End Set
	End Property
	
	Public ReadOnly Property IDChar() As String
		Get
			IDChar = mMicro.IDChar 'H
		End Get
	End Property
	
	Public Property HasBeenRead() As Boolean
		Get
			HasBeenRead = bHasBeenRead
		End Get
		Set(ByVal Value As Boolean)
			bHasBeenRead = Value
		End Set
	End Property
	
	Public Property Numero() As Short
		Get
			Numero = mMicro.Numero
			' Reading the number also rebuilds strSezione as a side effect.
			strSezione = GetLocaleString(IDLingua, "str" & 1088) & " " & mMicro.Numero
		End Get
		Set(ByVal Value As Short)
			mMicro.Numero = Value
			strSezione = GetLocaleString(IDLingua, "str" & 1088) & " " & mMicro.Numero
		End Set
	End Property
	
	Public Property Presente() As Boolean
		Get
			Presente = mMicro.Presente
		End Get
		Set(ByVal Value As Boolean)
			' The parent is notified only when the value really changes and editing is enabled;
			' the new value is stored in every case.
			If mMicro.Presente <> Value Then
				If mParent IsNot Nothing Then
					If mParent.EditEnabled Then
						mParent.ToBeSent_Nomi(11) = True
						If Not mParent Is Nothing Then
						    mParent.AzzeraCRC(79)
						End If
					End If
				End If
			End If
			mMicro.Presente = Value
		End Set
	End Property
	
	Public Property Descrizione() As String
		Get
			Descrizione = Trim(mMicro.Descrizione)
		End Get
		Set(ByVal Value As String)
			mMicro.Descrizione = Value
		End Set
	End Property
	
	Public Property Nome() As String
		Get
			Nome = Trim(mMicro.Nome)
		End Get
		Set(ByVal Value As String)
			' StrComp is nonzero when the trimmed texts differ, so a change in padding alone does
			' not reset the CRC.
			If StrComp(Trim(mMicro.Nome), Trim(Value)) Then
				If mParent IsNot Nothing Then
					If mParent.EditEnabled Then
					    mParent.AzzeraCRC(75)
					End If
				End If
			End If
			mMicro.Nome = Value
		End Set
	End Property
	
	Public Property Escluso() As Boolean
		Get
			Escluso = mMicro.Escluso
		End Get
		Set(ByVal Value As Boolean)
			If mMicro.Escluso <> Value Then
				If mParent IsNot Nothing Then
					If mParent.EditEnabled Then
						mParent.ToBeSent_Modules(9) = True
						mParent.AzzeraCRC(79)
					End If
				End If
			End If
			mMicro.Escluso = Value
		End Set
	End Property
	
	Public Property Modalità() As Byte
		Get
			Modalità = mMicro.Modalità
		End Get
		Set(ByVal Value As Byte)
			mMicro.Modalità = Value
		End Set
	End Property
	
	Public Property Area() As Byte
		Get
			Area = mMicro.Area
		End Get
		Set(ByVal Value As Byte)
			Dim aTmp As CArea
			' Unlike the other setters, this one does not check EditEnabled. Both the area being
			' left and the area being joined are flagged for sending. Area 0 means no area and
			' flags nothing. For example, a change from 3 to 5 marks A03 and A05.
			If mMicro.Area <> Value Then
				If Not mParent Is Nothing Then
				    mParent.AzzeraCRC(79)

				    'sgancio la precedente
                    If Not mMicro.Area = 0 Then
                        aTmp = mParent.Aree("A" & VB6.Format(mMicro.Area, "00"))
                        aTmp.ToBeSend = True
                    End If

                    'aggancio la nuova
                    If Not Value = 0 Then
                        aTmp = mParent.Aree("A" & VB6.Format(Value, "00"))
                        aTmp.ToBeSend = True
                    End If
                End If
			End If
			mMicro.Area = Value
		End Set
	End Property
	
	Public Property VolumeAuto() As Boolean
		Get
			VolumeAuto = mMicro.VolumeAuto
		End Get
		Set(ByVal Value As Boolean)
			mMicro.VolumeAuto = Value
		End Set
	End Property
	
	''' <summary>
	''' Writes the binary record at pos and also appends the XML element under the given node. It
	''' returns the record length (215) so the caller can work out the next position.
	''' </summary>
	Public Function Salva(ByVal FileNr As Short, ByVal pos As Integer, ByVal xmlParentNode As XmlNode) As Integer
		Dim mriv As rkMicro
		    
		mriv.init(mMicro)
		
		FilePut(FileNr, mriv, pos)
		mMicro.SaveXml(xmlParentNode)
		Salva = Len(mriv)
	End Function
	
	''' <summary>
	''' Replaces the whole in-memory state with the record read from the file. It does not update
	''' strSezione or HasBeenRead.
	''' </summary>
	Public Function Carica(ByVal FileNr As Short, ByVal RkNr As Integer) As Integer
		Dim mriv As rkMicro
		
        FileGet(FileNr, mriv, RkNr)
		mMicro.init(mriv)
		Carica = Len(mriv)
	End Function
	
	''' <summary>
	''' Only a present module gets a node. Its key and text use a two-digit number, for example
	''' Numero 7 gives key H07 and text "H07: name", with image index 19.
	''' </summary>
	Public Sub AggiungiNodo(ByRef tvwCorr As System.Windows.Forms.TreeView, ByRef Radice As TreeNode)
		Dim allarme As TreeNode
		
		If mMicro.Presente Then
			allarme = Radice.Nodes.Add("H" & VB6.Format(mMicro.Numero, "00"), "H" & VB6.Format(mMicro.Numero, "00") & ": " & Trim(mMicro.Nome), 19)
		End If
	End Sub
	
	Public Sub EliminaNodo(ByRef tvwCorr As System.Windows.Forms.TreeView, ByRef Radice As TreeNode)
		' Clears the selection first when the selected node is the one about to be removed.
		If tvwCorr.SelectedNode.Name.Equals(Radice.Name) Then
			tvwCorr.SelectedNode = Nothing
		End If
		If mMicro.Presente Then
			Radice.Remove()
		End If
	End Sub
	
	''' <summary>
	''' Keys are localized strings, so a file written in one language is read back by Importa only
	''' under the same key texts. Numbers and Booleans are passed as implicitly converted text.
	''' </summary>
	Public Sub Esporta(ByRef NomeProFile As String)
		
		WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & 1067), mMicro.Numero, NomeProFile)
		WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & 1313), Trim(mMicro.Nome), NomeProFile)
		WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & 1314), Trim(mMicro.Descrizione), NomeProFile)
		WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & 1069), mMicro.Presente, NomeProFile)
		WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & 1315), mMicro.Area, NomeProFile)
		WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & 1316), mMicro.Modalità, NomeProFile)
		WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & 1317), mMicro.Escluso, NomeProFile)
		WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & 1318), mMicro.VolumeAuto, NomeProFile)
	End Sub
	
	''' <summary>
	''' When a key is missing, number and area default to 1 and mode defaults to 2.
	''' </summary>
	Public Sub Importa(ByRef NomeProFile As String)
		Dim SupportString As New VB6.FixedLengthString(5)
		
		mMicro.Numero = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, "str" & 1067), 1, NomeProFile)
		GetPrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & 1313), "", mMicro.Nome, Len(mMicro.Nome) + 1, NomeProFile)
		GetPrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & 1314), "", mMicro.Descrizione, Len(mMicro.Descrizione), NomeProFile)
		GetPrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & 1069), "", SupportString.Value, Len(SupportString.Value) + 1, NomeProFile)
		' Any value other than the text in Falso, including an empty one, becomes True; the same
		' rule applies to Escluso and VolumeAuto.
		mMicro.Presente = CBool(IIf(SupportString.Value = Falso.Value, False, True))
		
		mMicro.Area = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, "str" & 1315), 1, NomeProFile)
		mMicro.Modalità = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, "str" & 1316), 2, NomeProFile)
		GetPrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & 1317), "", SupportString.Value, Len(SupportString.Value) + 1, NomeProFile)
		mMicro.Escluso = CBool(IIf(SupportString.Value = Falso.Value, False, True))
		
		GetPrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & 1318), "", SupportString.Value, Len(SupportString.Value) + 1, NomeProFile)
		mMicro.VolumeAuto = CBool(IIf(SupportString.Value = Falso.Value, False, True))
	End Sub
	
	''' <summary>
	''' Upserts one report row keyed by Numero: it finds the existing row or creates a new one,
	''' fills every column, adds the row only if it is new, then saves the table.
	''' </summary>
	Public Sub CreaDBReport()
		Dim adrs As DataRow
		Dim bNewRecord As Boolean
		
		bNewRecord = False
		
		With rkAscolto.Table
			' The key must be set before Rows.Find, which searches on the primary key.
			.PrimaryKey = New DataColumn() {.Columns("Numero")}
			If .Rows.Count = 0 Then
				adrs = .NewRow()
				bNewRecord = True
			Else
				adrs = .Rows.Find(mMicro.Numero)
				If adrs Is Nothing Then
					adrs = .NewRow()
					bNewRecord = True
				End If
			End If
			
			adrs.Item("IDChar") = "H"
			adrs.Item("Numero") = mMicro.Numero
			adrs.Item("IdCentrale") = "Y"
			adrs.Item("Nome") = Trim(mMicro.Nome)
			adrs.Item("Descrizione") = Trim(mMicro.Descrizione)
			adrs.Item("Presente") = mMicro.Presente
			adrs.Item("Area") = mMicro.Area
			adrs.Item("Escluso") = mMicro.Escluso
			adrs.Item("Modalità") = mMicro.Modalità
			adrs.Item("VolumeAuto") = mMicro.VolumeAuto
			If bNewRecord Then
				.Rows.Add(adrs)
			End If
			rkAscolto.UpdateData()
		End With
	End Sub
	
	''' <summary>
	''' Writes the fields directly, bypassing the setters, so no CRC reset or area send flag is
	''' raised.
	''' </summary>
	Public Sub SganciaAreaComune()
		mMicro.Area = 0
		mMicro.Presente = True
	End Sub
	
	''' <summary>
	''' Delegates to the record so the caller can load without reaching the private structure.
	''' </summary>
	Public Function LoadFromXml(ByVal root As XmlNode) As Boolean
		Return mMicro.LoadFromXml(root)
	End Function
	
	Public Shared Function IsValidNode(ByVal root As XmlNode) As Boolean
		Return CMicrofono.rkMicroVO.IsValidNode(root)
	End Function
	

End Class
