' Holds one connection record of a panel (number, name, area, defined flag, phone number, linked
' external module and a five-byte channel mask) and moves it between an in-memory value structure,
' a 215-byte fixed record for random-access files, XML nodes, profile files, a report DataTable
' and a TreeView. rkConnessioneVO is the live state and rkConnessione its file image, and the two
' init methods copy between them. Several setters set ToBeSend when a value changes and, on
' DEFENDER panels, clear the CRC of the external module named by ModuloAssociato. strSezione, the
' profile section used by Esporta and Importa, is rebuilt only when Numero is read or written on a
' DEFENDER panel, so that must happen before either is called.
Option Strict Off
Option Explicit On
Imports System.IO
Imports Microsoft.VisualBasic.Compatibility
Imports Pelromex.Utils
Friend Class CConnessione
	
	'Variabili locali con i valori correnti delle proprietà
	Private xmlParentNode As Xml.XmlNode
	Private mParentPanel As CCentrale 'Centrale a cui appartiene il nodo
	Private strSezione As String
	
	''' <summary>
	''' Single source of truth for every property below; Salva, Carica, the XML methods and the
	''' profile methods all read or fill this structure.
	''' </summary>
	Private mConnessione As rkConnessioneVO ' valore corrente delle proprietà in memoria
	
	'--- Inizio l'inizializzazione della classe impostando i valori di default
	Private Sub Class_Initialize_Renamed(ByVal parent As CCentrale)  '10.0.3.2 gestione SH2
		Dim testRKsize As rkConnessione
		
		' The expected 215 is the sum of the record fields: 1 + 2 + 25 + 2 + 4 + 30 + 1 + 2 + 1 +
		' 1 + 146 bytes of padding. A mismatch only shows a message box, so FilePut and FileGet
		' would then use records of a different size.
		If Len(testRKsize) <> 215 Then
			System.Windows.Forms.MessageBox.Show(Me.ToString & " record size invalid " & Len(testRKsize))
		End If
		mParentPanel = parent
		' Allocates the four-byte CH_Attivanti array; it has to run before any indexed access to
		' the channel mask.
		mConnessione.Initialize()
		mConnessione.Nome = ""
		mConnessione.NumeroTel = ""
		mConnessione.IDChar = "R"
		' A new connection starts as defined and not pending transmission; IDChar "R" is the
		' prefix AggiungiNodo puts in the tree node key.
		mConnessione.Definita = True
		mConnessione.ToBeSend = False
	End Sub
	Public Sub New(ByVal parent As CCentrale)
		MyBase.New()
		Class_Initialize_Renamed(parent)
	End Sub
	
	''' <summary>
	''' Node under which Salva appends the CONNESSIONE element; if it is Nothing, SaveXml writes
	''' nothing.
	''' </summary>
	Public Property XNode() As Xml.XmlNode
		Get
			XNode = xmlParentNode
		End Get
		Set(ByVal Value As Xml.XmlNode)
			xmlParentNode = Value
		End Set
	End Property

	Public ReadOnly Property IDChar() As String
		Get
			IDChar = mConnessione.IDChar
		End Get
	End Property
	
	'Dichiaro il nome della connessione
	Public Property Nome() As String
		Get
			' Trim strips the padding that fixed-length fields read from a file or profile can
			' carry.
			Nome = Trim(mConnessione.Nome)
		End Get
		Set(ByVal Value As String)
			'17/12/2010 prog evo 2.78 153 centrale
			Dim famigliaCentrale As PanelFamily
			' StrComp returns a nonzero value when the trimmed names differ, which counts as True
			' here, so a change only in padding triggers nothing. This setter never sets ToBeSend;
			' it flags the name table of the module instead.
			If StrComp(Trim(mConnessione.Nome), Trim(Value)) Then
				If Not mParentPanel Is Nothing Then
					If mParentPanel.EditEnabled Then
						famigliaCentrale = GetFamigliaCentrale(mParentPanel.ModelloCentrale) '06/07/2011 RemoteInterface
						Select Case famigliaCentrale
							Case PanelFamily.DEFENDER
								Dim modulo As CModuloEsterno
								modulo = mParentPanel.GetMPE(mConnessione.ModuloAssociato)
								If Not modulo Is Nothing Then
									' CType throws if the module returned for a DEFENDER panel is not a
									' CCTBUS.
									CType(modulo, CCTBUS).TobeSent_Nomi(5) = True
									modulo.AzzeraCRC(0) '2.1.0 151 centrale
								End If
							Case Else
						End Select
					End If
				End If
			End If
			mConnessione.Nome = Value
		End Set
	End Property
	
	'Dichiaro il numero della connessione
	Public Property Numero() As Short
		Get
			Dim famigliaCentrale As PanelFamily '06/07/2011 RemoteInterface
			Numero = mConnessione.Numero
			' The family lookup uses mParentPanel without a Nothing check, so reading Numero needs
			' a parent panel.
			famigliaCentrale = GetFamigliaCentrale(mParentPanel.ModelloCentrale) '06/07/2011 RemoteInterface
			Select Case famigliaCentrale
				Case PanelFamily.DEFENDER
					' Rebuilds the profile section name, for example Numero 7 with ModuloAssociato
					' 1 gives the localised text followed by " 07-1".
					strSezione = GetLocaleString(IDLingua, "str" & 1345) & " " & VB6.Format(mConnessione.Numero, "00") & "-" & VB6.Format(mConnessione.ModuloAssociato, "0")
				Case Else
			End Select
		End Get
		Set(ByVal Value As Short)
			If mConnessione.Numero <> Value Then
				' The CRC of the module is cleared before the new number is stored; the module is
				' chosen by ModuloAssociato, not by the number.
				mConnessione.ToBeSend = True '04/02/2013 SH2 960
				If mConnessione.Numero <> Value Then AzzeraCRCconn(mConnessione.Numero)
			End If
			mConnessione.Numero = Value
			Dim famigliaCentrale As PanelFamily '06/07/2011 RemoteInterface
			' The section name is rebuilt after the new value is stored, so it reflects the new
			' Numero.
			famigliaCentrale = GetFamigliaCentrale(mParentPanel.ModelloCentrale) '06/07/2011 RemoteInterface
			Select Case famigliaCentrale
				Case PanelFamily.DEFENDER
					strSezione = GetLocaleString(IDLingua, "str" & 1345) & " " & VB6.Format(mConnessione.Numero, "00") & "-" & VB6.Format(mConnessione.ModuloAssociato, "0")
				Case Else
			End Select
		End Set
	End Property
	
	''' <summary>
	''' Clears the CRC of the external module in ModuloAssociato, only on a DEFENDER panel with editing
	''' enabled.
	''' </summary>
	Private Sub AzzeraCRCconn(ByVal Numero As Integer)
		'2.1.0 151 centrale
		Dim modulo As CModuloEsterno
		Dim famigliaCentrale As PanelFamily
		If Not mParentPanel Is Nothing Then
			If mParentPanel.EditEnabled Then
				famigliaCentrale = GetFamigliaCentrale(mParentPanel.ModelloCentrale)
				Select Case famigliaCentrale
					Case PanelFamily.DEFENDER
						modulo = mParentPanel.GetMPE(mConnessione.ModuloAssociato)
						If Not modulo Is Nothing Then
							modulo.AzzeraCRC(0)
						End If
					Case Else
				End Select
			End If
		End If
	End Sub
	
	'Dichiaro l'appartenenza area della connessionbe
	Public Property Area() As Byte
		Get
			Area = mConnessione.Area
		End Get
		Set(ByVal Value As Byte)
			' Any real change marks the record for sending and clears the module CRC through
			' AzzeraCRCconn.
			If mConnessione.Area <> Value Then
				mConnessione.ToBeSend = True '04/02/2013 SH2 960
				AzzeraCRCconn(mConnessione.Numero)
			End If
			mConnessione.Area = Value
		End Set
	End Property
	
	'Dichiaro se la connessione è definita o no
	Public Property Definita() As Boolean
		Get
			Definita = mConnessione.Definita
		End Get
		Set(ByVal Value As Boolean)
			' Only ToBeSend is touched here; unlike Area and Numero, toggling Definita leaves the
			' module CRC as it is.
			If mConnessione.Definita <> Value Then
				mConnessione.ToBeSend = True '04/02/2013 SH2 960
			End If
			mConnessione.Definita = Value
		End Set
	End Property
	
	'Vettore che descrive a che canali è associata
	'Se il bit è ad 1 si allora si
	Default Public Property CH_Attivanti(ByVal Indice As Byte) As Byte
		Get
			' Indice is 1-based: 1 to 4 map to CH_Attivanti(0..3) and 5 to CH_Attivanti5, each
			' byte holding eight channels. Other indices read 0, and so does every index on a
			' non-DEFENDER panel. Indice 0 makes the Byte subtraction overflow.
			Dim famigliaCentrale As PanelFamily '06/07/2011 RemoteInterface
			'NOTA: modificata assegnazione indice perchè ora i canali iniziano da 1 (fino a 34)
			Indice = Indice - 1
			famigliaCentrale = GetFamigliaCentrale(mParentPanel.ModelloCentrale) '06/07/2011 RemoteInterface
			Select Case famigliaCentrale
				Case PanelFamily.DEFENDER
					
					' After the decrement, caller index 5 becomes 4 and reads CH_Attivanti5;
					' caller index 4 becomes 3 and reads the byte holding channels 25 to 32.
					Select Case Indice
						Case 0 To 0 + 3
							CH_Attivanti = mConnessione.CH_Attivanti(Indice)
						Case 4
							CH_Attivanti = mConnessione.CH_Attivanti5
					End Select
				Case Else
			End Select
		End Get
		Set(ByVal Value As Byte)
			'NOTA: modificata assegnazione indice perchè ora i canali iniziano da 1 (fino a 34)
			Indice = Indice - 1
			' Writes to indices outside 1 to 5, or on a non-DEFENDER panel, are dropped without error.
			Dim famigliaCentrale As PanelFamily '06/07/2011 RemoteInterface
			Dim modulo As CModuloEsterno
			famigliaCentrale = GetFamigliaCentrale(mParentPanel.ModelloCentrale) '06/07/2011 RemoteInterface
			Select Case famigliaCentrale
				Case PanelFamily.DEFENDER
					Select Case Indice
						Case 0 To 0 + 3
							' Unlike AzzeraCRCconn, this path clears the module CRC without
							' checking EditEnabled.
							If mConnessione.CH_Attivanti(Indice) <> Value Then
								mConnessione.ToBeSend = True '04/02/2013 SH2 960
								If Not mParentPanel Is Nothing Then
									modulo = mParentPanel.GetMPE(mConnessione.ModuloAssociato)
									If Not modulo Is Nothing Then
										modulo.AzzeraCRC(0) '2.1.0 151 centrale
									End If
								End If
							End If
							' The byte is stored whether or not it changed; only the side effects
							' depend on a change.
							mConnessione.CH_Attivanti(Indice) = Value
						Case 4
							If mConnessione.CH_Attivanti5 <> Value Then
								mConnessione.ToBeSend = True '04/02/2013 SH2 960
								If Not mParentPanel Is Nothing Then
									modulo = mParentPanel.GetMPE(mConnessione.ModuloAssociato)
									If Not modulo Is Nothing Then
										modulo.AzzeraCRC(0) '2.1.0 151 centrale
									End If
								End If
							End If
							mConnessione.CH_Attivanti5 = Value
					End Select
				Case Else
			End Select
		End Set
	End Property
	
	'Dichiaro il numero telefonico della connessione
	''' <summary>
	''' Names the callers use for CH_Attivanti, the 1-based mask of the linked channels (bytes 1 to
	''' 5): Connessioni in the pages, CodiceRapporto when sending, Date when reading, Opzioni when
	''' clearing.
	''' </summary>
	Public Property Connessioni(ByVal Indice As Byte) As Byte
		Get
			' Same 1-based index rules as CH_Attivanti, including the DEFENDER-only behaviour.
			Return CH_Attivanti(Indice)
		End Get
		Set(ByVal Value As Byte)
			CH_Attivanti(Indice) = Value
		End Set
	End Property
	Public ReadOnly Property CodiceRapporto(ByVal Indice As Byte) As Byte
		Get
			Return CH_Attivanti(Indice)
		End Get
	End Property
	Public WriteOnly Property [Date](ByVal Indice As Byte) As Byte
		Set(ByVal Value As Byte)
			CH_Attivanti(Indice) = Value
		End Set
	End Property
	Public WriteOnly Property Opzioni(ByVal Indice As Byte) As Byte
		Set(ByVal Value As Byte)
			CH_Attivanti(Indice) = Value
		End Set
	End Property
	
	Public Property NumeroTelefonico() As String
		Get
			NumeroTelefonico = Trim(mConnessione.NumeroTel)
		End Get
		Set(ByVal Value As String)
			' The comparison uses the stored and new values untrimmed, so a value differing only
			' in padding counts as a change, while the getter returns it trimmed.
			If StrComp(mConnessione.NumeroTel, Value) <> 0 Then
				mConnessione.ToBeSend = True '04/02/2013 SH2 960
				AzzeraCRCconn(mConnessione.Numero)
			End If
			mConnessione.NumeroTel = Value
		End Set
	End Property
	
	'Dichiaro se è da inviare
	Public Property ToBeSend() As Boolean
		Get
			ToBeSend = mConnessione.ToBeSend
		End Get
		Set(ByVal Value As Boolean)
			' Setting this directly neither clears the module CRC nor touches any other field.
			mConnessione.ToBeSend = Value
		End Set
	End Property
	
	Public Property ModuloEsterno() As Byte
		Get
			ModuloEsterno = mConnessione.ModuloAssociato
		End Get
		Set(ByVal Value As Byte)
			' No ToBeSend and no CRC reset here; the new module also changes the strSezione suffix
			' only the next time Numero is read or written.
			mConnessione.ModuloAssociato = Value
		End Set
	End Property
	
	'Scrivo il record in memoria
	Public Function Salva(ByVal FileNr As Short, ByVal pos As Integer, ByVal xmlParentNode As System.Xml.XmlNode) As Integer
		' The record is built fresh from mConnessione each time, so the 146 padding bytes come
		' from a new structure.
		Dim RemakNodo As New rkConnessione
		
		RemakNodo.init(mConnessione)
		' pos is the record number passed to FilePut, so the file is expected to be opened for
		' random access with 215-byte records.
		FilePut(FileNr, RemakNodo, pos)
		' SaveXml receives XNode, the field set through the property; within this method the
		' xmlParentNode argument shadows that field.
		mConnessione.SaveXml(XNode)
		' Returns the record length, 215, which callers can use to advance through the file.
		Salva = Len(RemakNodo)
	End Function
	
	'Carico il record dalla memoria alla variabile associata al Remark
	Public Function Carica(ByVal FileNr As Short, ByVal RkNr As Integer) As Integer
		Dim RemakNodo As New rkConnessione
		' FileGet fills the fixed record, and init converts its byte arrays and 16-bit flags back
		' to strings and Booleans.
		FileGet(FileNr, RemakNodo, RkNr)
		mConnessione.init(RemakNodo)
		Carica = Len(RemakNodo)
	End Function
	
	Public Sub Esporta(ByRef NomeProFile As String)
		Dim CRkOffset As Short
		
		' Every key is written under strSezione, so Numero must have been read or set on a
		' DEFENDER panel first for the section to carry this connection.
		WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & 1067), VB6.Format(mConnessione.Numero, "00"), NomeProFile)
		WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & 1385), Trim(mConnessione.Nome), NomeProFile)
		WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & 1057), CStr(mConnessione.Definita), NomeProFile)
		WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & 1051), CStr(mConnessione.Area), NomeProFile)
		' UBound is 3, so keys 1 to 4 are written here; key 5, the phone number and the module go
		' out only for DEFENDER panels. Importa reads the same keys.
		For CRkOffset = 0 To UBound(mConnessione.CH_Attivanti)
			' Keys are numbered from 1 to match the 1-based channel-byte indices of CH_Attivanti,
			' e.g. byte 0 goes under the localised prefix followed by "1:".
			WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & 1386) & CRkOffset + 1 & ":", CStr(mConnessione.CH_Attivanti(CRkOffset)), NomeProFile)
		Next 
		Dim famigliaCentrale As PanelFamily '06/07/2011 RemoteInterface
		famigliaCentrale = GetFamigliaCentrale(mParentPanel.ModelloCentrale) '06/07/2011 RemoteInterface
		Select Case famigliaCentrale
			Case PanelFamily.DEFENDER
				WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & 1386) & 5 & ":", CStr(mConnessione.CH_Attivanti5), NomeProFile)
				WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & 1387), Trim(mConnessione.NumeroTel), NomeProFile)
				WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & 1768) & ":", Trim(CStr(mConnessione.ModuloAssociato)), NomeProFile)
			Case Else
		End Select
	End Sub
	
	Public Sub Importa(ByRef NomeProFile As String)
		Dim CRkOffset As Short
		Dim Appo As New VB6.FixedLengthString(5)
		
		' A missing number key yields 1; strSezione is used as it stands and is not rebuilt from
		' the number just read.
		mConnessione.Numero = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, "str" & 1067), 1, NomeProFile)
		GetPrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & 1057), "", Appo.Value, Len(Appo.Value) + 1, NomeProFile)
		' Any text other than Falso.Value, including an empty or missing key, makes the connection
		' defined.
		mConnessione.Definita = IIf(Appo.Value = Falso.Value, False, True)
		GetPrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & 1385), "", mConnessione.Nome, Len(mConnessione.Nome) + 1, NomeProFile)
		mConnessione.Area = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, "str" & 1051), 0, NomeProFile)
		For CRkOffset = 0 To UBound(mConnessione.CH_Attivanti)
			' A missing channel key yields 0, clearing that byte of the mask.
			mConnessione.CH_Attivanti(CRkOffset) = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, "str" & 1386) & CRkOffset + 1 & ":", 0, NomeProFile)
		Next 
		Dim famigliaCentrale As PanelFamily '06/07/2011 RemoteInterface
		famigliaCentrale = GetFamigliaCentrale(mParentPanel.ModelloCentrale) '06/07/2011 RemoteInterface
		Select Case famigliaCentrale
			Case PanelFamily.DEFENDER
				' The fifth mask byte, the phone number and the module are read back only on
				' DEFENDER panels, matching what Esporta writes.
				mConnessione.CH_Attivanti5 = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, "str" & 1386) & 5 & ":", 0, NomeProFile)
				GetPrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & 1387), "", mConnessione.NumeroTel, Len(mConnessione.NumeroTel) + 1, NomeProFile)
				mConnessione.ModuloAssociato = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, "str" & 1768) & ":", 0, NomeProFile)
			Case Else
		End Select
	End Sub
	
	Public Sub CreaDBReport()
		Dim rsCon As System.Data.DataTable
		Dim RKCon As System.Data.DataRow
		Dim AggiungiRow As Boolean
		
		AggiungiRow = False
		
		Dim famigliaCentrale As PanelFamily '06/07/2011 RemoteInterface
		famigliaCentrale = GetFamigliaCentrale(mParentPanel.ModelloCentrale) '06/07/2011 RemoteInterface
		Select Case famigliaCentrale
			Case PanelFamily.DEFENDER
				' Only DEFENDER panels fill the report table; other families return without
				' touching it.
				rsCon = rkConnessioni.Table
				
				'Setto il campo chiave della tabella delle connessioni
				rsCon.PrimaryKey = New System.Data.DataColumn() {rsCon.Columns("Numero")}
				
				If rsCon.Rows.Count = 0 Then
					RKCon = rsCon.NewRow
					AggiungiRow = True
				Else
					' The key combines number and module, e.g. Numero 3 on module 1 gives 3 + 40 =
					' 43, so the same number on two modules gets two rows as long as Numero stays
					' below 40.
					RKCon = rsCon.Rows.Find(mConnessione.Numero + mConnessione.ModuloAssociato * 40)
					If RKCon Is Nothing Then
						RKCon = rsCon.NewRow
						AggiungiRow = True
					End If
				End If
				RKCon.Item("IDChar") = "R"
				RKCon.Item("Numero") = mConnessione.Numero + mConnessione.ModuloAssociato * 40
				RKCon.Item("Nome") = Trim(mConnessione.Nome)
				RKCon.Item("Area") = mConnessione.Area
				RKCon.Item("Definita") = mConnessione.Definita
				' Each mask bit becomes one column holding "x" when set: bit b of CH_Attivanti(k)
				' goes to column 8k + b + 1, e.g. CH_Attivanti(1) = 5 marks columns 9 and 11.
				RKCon.Item("CHAttivante1") = IIf(mConnessione.CH_Attivanti(0) And 1, "x", "")
				RKCon.Item("CHAttivante2") = IIf(mConnessione.CH_Attivanti(0) And 2, "x", "")
				RKCon.Item("CHAttivante3") = IIf(mConnessione.CH_Attivanti(0) And 4, "x", "")
				RKCon.Item("CHAttivante4") = IIf(mConnessione.CH_Attivanti(0) And 8, "x", "")
				RKCon.Item("CHAttivante5") = IIf(mConnessione.CH_Attivanti(0) And 16, "x", "")
				RKCon.Item("CHAttivante6") = IIf(mConnessione.CH_Attivanti(0) And 32, "x", "")
				RKCon.Item("CHAttivante7") = IIf(mConnessione.CH_Attivanti(0) And 64, "x", "")
				RKCon.Item("CHAttivante8") = IIf(mConnessione.CH_Attivanti(0) And 128, "x", "")
				RKCon.Item("CHAttivante9") = IIf(mConnessione.CH_Attivanti(1) And 1, "x", "")
				RKCon.Item("CHAttivante10") = IIf(mConnessione.CH_Attivanti(1) And 2, "x", "")
				RKCon.Item("CHAttivante11") = IIf(mConnessione.CH_Attivanti(1) And 4, "x", "")
				RKCon.Item("CHAttivante12") = IIf(mConnessione.CH_Attivanti(1) And 8, "x", "")
				RKCon.Item("CHAttivante13") = IIf(mConnessione.CH_Attivanti(1) And 16, "x", "")
				RKCon.Item("CHAttivante14") = IIf(mConnessione.CH_Attivanti(1) And 32, "x", "")
				RKCon.Item("CHAttivante15") = IIf(mConnessione.CH_Attivanti(1) And 64, "x", "")
				RKCon.Item("CHAttivante16") = IIf(mConnessione.CH_Attivanti(1) And 128, "x", "")
				RKCon.Item("CHAttivante17") = IIf(mConnessione.CH_Attivanti(2) And 1, "x", "")
				RKCon.Item("CHAttivante18") = IIf(mConnessione.CH_Attivanti(2) And 2, "x", "")
				RKCon.Item("CHAttivante19") = IIf(mConnessione.CH_Attivanti(2) And 4, "x", "")
				RKCon.Item("CHAttivante20") = IIf(mConnessione.CH_Attivanti(2) And 8, "x", "")
				RKCon.Item("CHAttivante21") = IIf(mConnessione.CH_Attivanti(2) And 16, "x", "")
				RKCon.Item("CHAttivante22") = IIf(mConnessione.CH_Attivanti(2) And 32, "x", "")
				RKCon.Item("CHAttivante23") = IIf(mConnessione.CH_Attivanti(2) And 64, "x", "")
				RKCon.Item("CHAttivante24") = IIf(mConnessione.CH_Attivanti(2) And 128, "x", "")
				RKCon.Item("CHAttivante25") = IIf(mConnessione.CH_Attivanti(3) And 1, "x", "")
				RKCon.Item("CHAttivante26") = IIf(mConnessione.CH_Attivanti(3) And 2, "x", "")
				RKCon.Item("CHAttivante27") = IIf(mConnessione.CH_Attivanti(3) And 4, "x", "")
				RKCon.Item("CHAttivante28") = IIf(mConnessione.CH_Attivanti(3) And 8, "x", "")
				RKCon.Item("CHAttivante29") = IIf(mConnessione.CH_Attivanti(3) And 16, "x", "")
				RKCon.Item("CHAttivante30") = IIf(mConnessione.CH_Attivanti(3) And 32, "x", "")
				RKCon.Item("CHAttivante31") = IIf(mConnessione.CH_Attivanti(3) And 64, "x", "")
				RKCon.Item("CHAttivante32") = IIf(mConnessione.CH_Attivanti(3) And 128, "x", "")
				' CH_Attivanti5 supplies channels 33 to 40 in the same bit order.
				RKCon.Item("CHAttivante33") = IIf(mConnessione.CH_Attivanti5 And 1, "x", "")
				RKCon.Item("CHAttivante34") = IIf(mConnessione.CH_Attivanti5 And 2, "x", "")
				RKCon.Item("CHAttivante35") = IIf(mConnessione.CH_Attivanti5 And 4, "x", "")
				RKCon.Item("CHAttivante36") = IIf(mConnessione.CH_Attivanti5 And 8, "x", "")
				RKCon.Item("CHAttivante37") = IIf(mConnessione.CH_Attivanti5 And 16, "x", "")
				RKCon.Item("CHAttivante38") = IIf(mConnessione.CH_Attivanti5 And 32, "x", "")
				RKCon.Item("CHAttivante39") = IIf(mConnessione.CH_Attivanti5 And 64, "x", "")
				RKCon.Item("CHAttivante40") = IIf(mConnessione.CH_Attivanti5 And 128, "x", "")
				RKCon.Item("NumeroTelefonico") = mConnessione.NumeroTel
				RKCon.Item("ModuloEsterno") = mConnessione.ModuloAssociato
				
				' A row found by the key is updated in place; only a new row is added to the
				' table.
				If AggiungiRow Then
					rsCon.Rows.Add(RKCon)
				End If
				rkConnessioni.UpdateData()
				rsCon = Nothing
			Case Else
		End Select
	End Sub
	
	Public Sub AggiungiNodo(ByRef tvwCorr As System.Windows.Forms.TreeView, ByRef Radice As System.Windows.Forms.TreeNode)
		'--- Aggiunge il nodo appena creato ai nodi esistenti
		
		
		Dim famigliaCentrale As PanelFamily '06/07/2011 RemoteInterface
		Dim Nodx As System.Windows.Forms.TreeNode
		Dim creaNodo As Boolean 'Se Vero può inserire la connessione in TreeView
		Dim NodoRadice, NodoNome As String
		Dim indice, bit As Short
		Dim appo As CDialler
		
		famigliaCentrale = GetFamigliaCentrale(mParentPanel.ModelloCentrale) '06/07/2011 RemoteInterface
		Select Case famigliaCentrale
			Case PanelFamily.DEFENDER
				' Nodes are built only for the tree named "trvwCentrale"; for any other tree
				' creaNodo stays False and nothing is added.
				If tvwCorr.Name = "trvwCentrale" Then
					' Radice's last character is compared numerically with ModuloAssociato, e.g. a
					' parent named "R1" matches module 1, and an area of 0 hides the connection.
					creaNodo = (mConnessione.Area <> 0) And (Right(Radice.Name, 1) = mConnessione.ModuloAssociato)
					If Left(Radice.Name, 1) = "R" Then
						' The key is set only under a parent whose name starts with "R"; otherwise
						' NodoRadice stays Nothing and the check below adds no node.
						NodoRadice = mConnessione.IDChar & VB6.Format(mConnessione.Numero, "00") & "-" & VB6.Format(Right(Radice.Name, 1), "0")
					End If
					NodoNome = mConnessione.IDChar & VB6.Format(mConnessione.Numero, "00") & "-" & VB6.Format(Right(Radice.Name, 1), "0") & ": " & Trim(mConnessione.Nome)
				End If
				
				If creaNodo And Not NodoRadice Is Nothing And Not NodoNome Is Nothing Then
					' Key and text share the prefix, e.g. "R07-1" and "R07-1: Name", and 24 is the
					' image index passed to Nodes.Add.
					Nodx = Radice.Nodes.Add(NodoRadice, NodoNome, 24)
					' Maps the number to a 1-based mask byte and a bit, e.g. Numero 10 gives
					' indice 2 and bit 1.
					indice = (mConnessione.Numero - 1) \ 8 + 1
					bit = (mConnessione.Numero - 1) Mod 8
					
					If Not mParentPanel Is Nothing Then
						Dim modulo As CModuloEsterno
						modulo = mParentPanel.GetMPE(Right(Radice.Name, 1))
						If Not modulo Is Nothing Then
							' CType throws if the module returned for this DEFENDER panel is not a
							' CCTBUS.
							appo = CType(modulo, CCTBUS).Dialler
						End If
					End If
				End If
			Case Else
		End Select
	End Sub
	
	Public Sub EliminaNodo(ByRef tvwCorr As System.Windows.Forms.TreeView, ByRef Radice As System.Windows.Forms.TreeNode)
		'--- Elimina il nodo appena passato dall'interfaccia utente selezionato per la cancellazione
		
		Dim indice, bit As Short
		Dim Appo As CDialler
		Dim famigliaCentrale As PanelFamily '06/07/2011 RemoteInterface
		
		' The tree must have a selected node here; it is cleared first when it is the node being
		' removed.
		If tvwCorr.SelectedNode.Name.Equals(Radice.Name) Then
			tvwCorr.SelectedNode = Nothing
		End If
		Radice.Remove()
		' Same mapping as AggiungiNodo: Numero 17 gives indice 3 and bit 0.
		indice = (mConnessione.Numero - 1) \ 8 + 1
		bit = (mConnessione.Numero - 1) Mod 8
		If mParentPanel Is Nothing = False Then
			famigliaCentrale = GetFamigliaCentrale(mParentPanel.ModelloCentrale) '06/07/2011 RemoteInterface
			Select Case famigliaCentrale
				Case PanelFamily.DEFENDER
				Case Else
			End Select
		End If
	End Sub
	
	Public Sub SganciaAreaComune()
		' Sets the area to 0 without marking the record for sending or clearing the CRC;
		' AggiungiNodo then shows no node for it.
		mConnessione.Area = 0
	End Sub
	
	Public Function LoadFromXml(ByVal root As System.Xml.XmlNode) As Boolean
		LoadFromXml = mConnessione.LoadFromXml(root)
	End Function
	
	''' <summary>
	''' Shared so callers can test a node before creating an instance; only the element name is
	''' checked.
	''' </summary>
	Public Shared Function IsValidNode(ByVal root As System.Xml.XmlNode) As Boolean
		IsValidNode = rkConnessioneVO.IsValidNode(root)
	End Function
	
	''' <summary>
	''' Pack 1 and sequential layout with the fixed-array sizes give the 215-byte record checked in
	''' the constructor; the field order is the byte order in the file.
	''' </summary>
	<System.Runtime.InteropServices.StructLayout(System.Runtime.InteropServices.LayoutKind.Sequential, Pack:=1)> _
	Private Structure rkConnessione
		<System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1), VBFixedArray(0)> Public IDChar() As Byte
		Public Numero As Short
		<System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=25), VBFixedArray(24)> Public Nome() As Byte
		Public Definita As Short
		<VBFixedArray(3)> Public CH_Attivanti() As Byte
		<System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=30), VBFixedArray(29)> Public NumeroTel() As Byte
		Public Area As Byte
		Public ToBeSend As Short
		Public ModuloAssociato As Byte
		Public CH_Attivanti5 As Byte
		''' <summary>
		''' Padding that brings the record to its fixed length; init never fills it.
		''' </summary>
		<System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=146), VBFixedArray(145)> Public Void() As Byte
		
		Public Sub init(ByVal valueObject As rkConnessioneVO)
			IDChar = StringToBytesArray(valueObject.IDChar)
			Nome = StringToBytesArray(valueObject.Nome)
			NumeroTel = StringToBytesArray(valueObject.NumeroTel)
			Definita = BooleanToUInt16(valueObject.Definita)
			ToBeSend = BooleanToUInt16(valueObject.ToBeSend)
			Numero = valueObject.Numero
			' Arrays are reference types, so this shares the value structure's array rather than
			' copying its bytes.
			CH_Attivanti = valueObject.CH_Attivanti
			Area = valueObject.Area
			ModuloAssociato = valueObject.ModuloAssociato
			CH_Attivanti5 = valueObject.CH_Attivanti5
		End Sub
	End Structure
	
	Private Structure rkConnessioneVO
		
		Public IDChar As String
		Public Numero As Short 'Chiave primaria autoincrement a 1
		Public Nome As String 'Stringa descrittiva della connessione
		Public Definita As Boolean 'Dichiara se il record è immediatamente attivo
		''' <summary>
		''' Holds mask bytes 1 to 4 after Initialize; the fifth byte lives in CH_Attivanti5.
		''' </summary>
		Public CH_Attivanti() As Byte
		Public NumeroTel As String 'Stringa che contiene il numero telefonico da comporre
		Public Area As Byte 'Area di appartenenza
		Public ToBeSend As Boolean
		
		'Canale di appartenenza
		'N.B. 24/2/2012
		'ho aggiunto la variabile ModuloAssociato perchè rappresenta il
		'modulo esterno ad esempio per il CB64-F prima bit 0 era di default MPE1 ora con l'introduzione del MPE2
		'può essere il modulo 0 o 1
		Public ModuloAssociato As Byte
		Public CH_Attivanti5 As Byte
		
		'Inizializzo correttamente tutte le risorse della classe
		Public Sub Initialize()
			' Four elements, indices 0 to 3, matching VBFixedArray(3) in the file record.
			ReDim CH_Attivanti(3)
		End Sub
		
		'Inizializzo correttamente tutte le risorse della classe con i valori contenuti nel record
		'Memorizzati con il file di configurazione
		Public Sub init(ByVal record As rkConnessione)
			IDChar = BytesArrayToString(record.IDChar)
			Nome = BytesArrayToString(record.Nome)
			NumeroTel = BytesArrayToString(record.NumeroTel)
			Definita = UInt16ToBoolean(record.Definita)
			ToBeSend = UInt16ToBoolean(record.ToBeSend)
			Numero = record.Numero
			' Replaces the array from Initialize with the record's array, so its length is
			' whatever the file record held.
			CH_Attivanti = record.CH_Attivanti
			Area = record.Area
			ModuloAssociato = record.ModuloAssociato
			CH_Attivanti5 = record.CH_Attivanti5
		End Sub
		
		''' <summary>
		''' Appends a new CONNESSIONE element on each call, so saving twice under the same node
		''' leaves two elements.
		''' </summary>
		Public Sub SaveXml(ByVal xmodinput As System.Xml.XmlNode)
			Dim connessione As Xml.XmlNode
			Dim node As Xml.XmlNode
			Dim i As Integer
			
			If xmodinput Is Nothing Then
				Exit Sub
			End If
			
			connessione = xmodinput.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "CONNESSIONE", "")
			xmodinput.AppendChild(connessione)
			
			
			node = connessione.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "IDChar", "")
			node.InnerText = IDChar.ToString
			connessione.AppendChild(node)
			
			node = connessione.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "Nome", "")
			node.InnerText = Nome
			connessione.AppendChild(node)
			
			node = connessione.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "Numero", "")
			node.InnerText = Numero.ToString
			connessione.AppendChild(node)
			'--- Salvo la definizione della struttura
			node = connessione.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "Definita", "")
			' Boolean.ToString writes "True" or "False", which Convert.ToBoolean in LoadFromXml
			' reads back.
			node.InnerText = Definita.ToString
			connessione.AppendChild(node)
			
			node = connessione.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "NumeroTel", "")
			node.InnerText = NumeroTel
			connessione.AppendChild(node)
			
			node = connessione.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "Area", "")
			node.InnerText = Area.ToString
			connessione.AppendChild(node)
		
			node = connessione.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "ModuloAssociato", "")
			node.InnerText = ModuloAssociato.ToString
			connessione.AppendChild(node)
			
			node = connessione.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "CH_Attivanti5", "")
			node.InnerText = CH_Attivanti5.ToString
			connessione.AppendChild(node)
			
			' The mask group is written only when the array holds bytes, as sub-elements
			' CH_Attivanti0 to CH_Attivanti3.
			If Not CH_Attivanti Is Nothing And CH_Attivanti.Length > 0 Then
				node = connessione.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "CH_Attivanti", "")
				connessione.AppendChild(node)
				For i = 0 To CH_Attivanti.Length - 1
					Dim subNode As Xml.XmlNode
					subNode = connessione.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "CH_Attivanti" & i.ToString, "")
					subNode.InnerText = CH_Attivanti(i).ToString
					node.AppendChild(subNode)
				Next i
			End If
		End Sub
	
		Public Shared Function IsValidNode(ByVal node As System.Xml.XmlNode) As Boolean
			If node.Name = "CONNESSIONE" Then
				Return True
			Else
				Return False
			End If
		End Function
	
		Public Function LoadFromXml(ByVal root As System.Xml.XmlNode) As Boolean
			Dim Name, err As String
			Dim childNode As Xml.XmlNode
			Dim i As Integer
			Name = String.Empty
			err = String.Empty
			LoadFromXml = False
			Try
				' Elements are matched by name, so their order does not matter and unknown names
				' are ignored.
				For Each childNode In root.ChildNodes
					Name = childNode.Name
					Select Case childNode.Name
						Case "IDChar"
							Me.IDChar = childNode.InnerText
						Case "Numero"
							Me.Numero = Convert.ToInt16(childNode.InnerText)
						Case "Nome"
							Me.Nome = childNode.InnerText
						Case "Definita"
							Me.Definita = Convert.ToBoolean(childNode.InnerText)
						Case "NumeroTel"
							Me.NumeroTel = childNode.InnerText
						Case "Area"
							Me.Area = Convert.ToByte(childNode.InnerText)
						Case "ModuloAssociato"
							Me.ModuloAssociato = Convert.ToByte(childNode.InnerText)
						Case "CH_Attivanti5"
							Me.CH_Attivanti5 = Convert.ToByte(childNode.InnerText)
						Case "CH_Attivanti"
							Dim children As Integer
							children = childNode.ChildNodes.Count
							' Sub-elements are read by position, not by name; with four children
							' the loop stops at the length check on its fifth pass.
							For i = 0 To children
								If i > Me.CH_Attivanti.Length - 1 Then
									Exit For
								End If
								' CH_Attivanti must already be allocated, as Initialize does,
								' because the bytes are written into the existing array.
								Me.CH_Attivanti(i) = Convert.ToByte(childNode.ChildNodes(i).InnerText)
							Next i
					End Select
				Next childNode
				' Reached only when every conversion succeeded; on an exception the method returns
				' False and fields set before the failure keep their new values.
				LoadFromXml = True
			Catch exc As Exception
				err = exc.Message
			End Try
		End Function
	End Structure
End Class
