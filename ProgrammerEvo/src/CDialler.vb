Option Strict Off
Option Explicit On

Imports System.Runtime.InteropServices
Imports Microsoft.VisualBasic.Compatibility
Imports Pelromex
Imports Pelromex.Utils
''' <summary>
''' Holds one panel's dialler settings in an RkDiallerTypeVO. Setters that see a changed value mark
''' ToBeSend through SetToBeSent. The same data is kept as a 215-byte binary record, as XML, as
''' profile-file keys and as a report row.
''' </summary>
Friend Class CDialler
    ''' <summary>
    ''' Salva passes this node to SaveXml. When it is Nothing, only the binary record is written.
    ''' </summary>
    Private xmlParentNode As System.Xml.XmlNode
    Public Property XNode() As System.Xml.XmlNode
        Get
            Return xmlParentNode
        End Get
        Set(ByVal Value As System.Xml.XmlNode)
            xmlParentNode = Value
        End Set
    End Property
    Private mParent As CCentrale
    Private strSezione As String
    '********************************
    Private mDialler As RkDiallerTypeVO
    '********************************

    Public Sub init(ByVal value As CDialler)
        ' Assigning the structure copies its fields, but the arrays (Opzioni, Connessioni,
        ' CodiceCRC_Centrale) are still the same objects. Both CDialler instances then edit the
        ' same bytes. mParent, strSezione and XNode are not copied.
        mDialler = value.mDialler
    End Sub

    'task=ciclo presente nelle funzioni di caricamento e salvataggio (giugno 2006)
    Private Sub Class_Initialize_Renamed(ByVal parent As CCentrale)
        Dim rkDialler As RkDiallerType
        ' Len adds up the declared fixed sizes, so it works on a structure that was never filled.
        ' The sum is 1 IDChar + 3 single bytes + 3 Opzioni + 30 NumeroSicurezza + 8 Connessioni +
        ' 106 CRC + 2 ToBeSend + 4 SIM bytes + 2 OpzioniArea + 3 CodiceDTMF + 1 TempoBlocco + 1
        ' Numero + 14 CRCModificato + 37 Void = 215. A field change that alters this total shifts
        ' every record already stored in a file.
        If Len(rkDialler) <> 215 Then MessageBox.Show(Me.ToString() + " record size invalid " + CStr(Len(rkDialler)))

        mParent = parent
        ' Initialize must come first, because it creates the arrays and the BitVar that the next
        ' two lines clear; before it they are Nothing.
        mDialler.Initialize()
        'task <<<
        mDialler.CRCModificato.clear()
        Array.Clear(mDialler.CodiceCRC_Centrale, 0, mDialler.CodiceCRC_Centrale.Length)
        'task >>>
        mDialler.CodiceDTMF = ""
        mDialler.NumeroSicurezza = ""
        mDialler.IDChar = "D"
        ' The section name and every key name in Esporta and Importa come from GetLocaleString for
        ' the current IDLingua. Importa therefore finds a profile file's values only under the
        ' same strings they were written with.
        strSezione = GetLocaleString(IDLingua, "str" & CStr(1414)) 'DATI DIALLER
        mDialler.ToBeSend = False

        'TEMPORANEI*********************
        mDialler.CodiceDTMF = "555"
        mDialler.OpzioniArea = &H521
        mDialler.AnnoSIM = 248
        'TEMPORANEI*********************
    End Sub
    ''' <summary>
    ''' parent may be Nothing, and then SetToBeSent only sets the flag. Esporta, Importa and
    ''' CreaDBReport read mParent.ModelloCentrale, so they need a parent.
    ''' </summary>
    Public Sub New(ByVal parent As CCentrale)
        MyBase.New()
        Class_Initialize_Renamed(parent)
    End Sub
    Public ReadOnly Property IDChar() As String
        Get
            'UPGRADE_WARNING: Couldn't resolve default property of object This.IDChar. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            IDChar = mDialler.IDChar
        End Get
    End Property
    Public Property CanaliADAttivi() As Byte
        Get
            'UPGRADE_WARNING: Couldn't resolve default property of object This.CanaliADAttivi. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            CanaliADAttivi = mDialler.CanaliADAttivi
        End Get
        Set(ByVal Value As Byte)
            ' This setter sets ToBeSend itself instead of calling SetToBeSent. A change here
            ' therefore never reaches the parent's AzzeraCRC call.
            If mDialler.CanaliADAttivi <> value Then mDialler.ToBeSend = True
            mDialler.CanaliADAttivi = value
        End Set
    End Property
    Public Property Prefisso() As Byte
        Get
            'UPGRADE_WARNING: Couldn't resolve default property of object This.Prefisso. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            Prefisso = mDialler.Prefisso
        End Get
        Set(ByVal Value As Byte)
            If mDialler.Prefisso <> value Then SetToBeSent()
            mDialler.Prefisso = value
        End Set
    End Property
    Public Property IndCentrale() As Byte
        Get
            'UPGRADE_WARNING: Couldn't resolve default property of object This.IndCentrale. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            IndCentrale = mDialler.IndCentrale
        End Get
        Set(ByVal Value As Byte)
            If mDialler.IndCentrale <> value Then SetToBeSent()
            mDialler.IndCentrale = value
        End Set
    End Property
    Default Public Property Opzioni(ByVal Indice As Byte) As Byte
        Get
            ' Callers index from 1, and both 0 and 1 address element 0. With 3 elements, Indice 3
            ' reads element 2 and Indice 4 throws IndexOutOfRangeException.
            If Indice > 0 Then Indice = Indice - 1
            'UPGRADE_WARNING: Couldn't resolve default property of object This.Opzioni. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            Opzioni = CByte(Trim(mDialler.Opzioni(Indice)))
        End Get
        Set(ByVal Value As Byte)
            Try
                ' Inside the Try, an out-of-range Indice is dropped without an error and ToBeSend
                ' stays as it was.
                If Indice > 0 Then Indice = Indice - 1
                If mDialler.Opzioni(Indice) <> value Then SetToBeSent()
                mDialler.Opzioni(Indice) = value
            Catch ex As Exception
            End Try
        End Set
    End Property
    ''' <summary>
    ''' Names the callers use for Opzioni (option bytes 1 to 3): Config in the dialler page,
    ''' ReportLine for the defaults of a new panel.
    ''' </summary>
    Public ReadOnly Property Config(ByVal Indice As Byte) As Byte
        Get
            Return Opzioni(Indice)
        End Get
    End Property
    Public WriteOnly Property ReportLine(ByVal Indice As Byte) As Byte
        Set(ByVal Value As Byte)
            Opzioni(Indice) = Value
        End Set
    End Property
    Public Property NumeroSicurezza() As String
        Get
            'UPGRADE_WARNING: Couldn't resolve default property of object This.NumeroSicurezza. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            NumeroSicurezza = Trim(mDialler.NumeroSicurezza)
        End Get
        Set(ByVal Value As String)
            ' The getter trims, but the stored value is compared untrimmed. Assigning the trimmed
            ' text of a padded value back therefore counts as a change.
            If StrComp(mDialler.NumeroSicurezza, value) <> 0 Then SetToBeSent()
            mDialler.NumeroSicurezza = value
        End Set
    End Property
    Public Property Connessioni(ByVal Indice As Byte) As Byte
        Get
            ' Indexing is 1-based as in Opzioni: Indice 1 to 8 map to elements 0 to 7, and 0 also
            ' maps to 0. Indice 9 or more throws, because there is no Try here.
            If Indice > 0 Then Indice = Indice - 1
            'UPGRADE_WARNING: Couldn't resolve default property of object This.Connessioni. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            Connessioni = mDialler.Connessioni(Indice)
        End Get
        Set(ByVal Value As Byte)
            If Indice > 0 Then Indice = Indice - 1
            If mDialler.Connessioni(Indice) <> value Then SetToBeSent()
            mDialler.Connessioni(Indice) = value
        End Set
    End Property
    ''' <summary>
    ''' Writing the flag here bypasses SetToBeSent, so setting or clearing it never triggers
    ''' AzzeraCRC.
    ''' </summary>
    Public Property ToBeSend() As Boolean
        Get
            'UPGRADE_WARNING: Couldn't resolve default property of object This.ToBeSend. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            ToBeSend = mDialler.ToBeSend
        End Get
        Set(ByVal Value As Boolean)
            mDialler.ToBeSend = value
        End Set
    End Property
    ''' <summary>
    ''' The getter returns the internal array itself, so writes through it change the record without
    ''' touching ToBeSend. The setter copies exactly the internal length (106 after Initialize). The
    ''' value must have at least that many bytes or Array.Copy throws, and extra bytes are ignored.
    ''' Neither the getter nor the setter marks ToBeSend.
    ''' </summary>
    Public Property CodiceCRC_Centrale() As Byte()
        Get
            'UPGRADE_WARNING: Couldn't resolve default property of object This.CodiceCRC_Centrale. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            CodiceCRC_Centrale = mDialler.CodiceCRC_Centrale
        End Get
        Set(ByVal value As Byte())
            'UPGRADE_WARNING: Couldn't resolve default property of object This.CodiceCRC_Centrale. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            Array.Copy(value, mDialler.CodiceCRC_Centrale, mDialler.CodiceCRC_Centrale.Length)
        End Set
    End Property
    'task <<<
    Public Property CRCModificato As BitVar
        Get
            Return mDialler.CRCModificato
        End Get
        Set(value As BitVar)
            ' Only val is assigned; the existing CRCModificato object is kept and ToBeSend does
            ' not change.
            mDialler.CRCModificato.val = value.val
        End Set
    End Property
    'task >>>
    Public Property GiornoSIM() As Byte
        Get
            'UPGRADE_WARNING: Couldn't resolve default property of object This.GiornoSIM. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            GiornoSIM = mDialler.GiornoSIM
        End Get
        Set(ByVal Value As Byte)
            If mDialler.GiornoSIM <> value Then SetToBeSent()
            mDialler.GiornoSIM = value
        End Set
    End Property
    Public Property MeseSIM() As Byte
        Get
            'UPGRADE_WARNING: Couldn't resolve default property of object This.MeseSIM. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            MeseSIM = mDialler.MeseSIM
        End Get
        Set(ByVal Value As Byte)
            If mDialler.MeseSIM <> value Then SetToBeSent()
            mDialler.MeseSIM = value
        End Set
    End Property
    Public Property AnnoSIM() As Byte
        Get
            'UPGRADE_WARNING: Couldn't resolve default property of object This.AnnoSIM. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            AnnoSIM = mDialler.AnnoSIM
        End Get
        Set(ByVal Value As Byte)
            If mDialler.AnnoSIM <> value Then SetToBeSent()
            mDialler.AnnoSIM = value
        End Set
    End Property
    Public Property SogliaSIM() As Byte
        Get
            'UPGRADE_WARNING: Couldn't resolve default property of object This.SogliaSIM. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            SogliaSIM = mDialler.SogliaSIM
        End Get
        Set(ByVal Value As Byte)
            If mDialler.SogliaSIM <> value Then SetToBeSent()
            mDialler.SogliaSIM = value
        End Set
    End Property
    ''' <summary>
    ''' Esporta and Importa use this value as the profile section. Changing it moves where both of
    ''' them read and write.
    ''' </summary>
    Public Property strSezione_n() As String
        Get
            strSezione_n = strSezione
        End Get
        Set(ByVal Value As String)
            strSezione = value
        End Set
    End Property
    Public Property OpzioniArea() As Short
        Get
            'UPGRADE_WARNING: Couldn't resolve default property of object This.OpzioniArea. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            OpzioniArea = mDialler.OpzioniArea
        End Get
        Set(ByVal Value As Short)
            If mDialler.OpzioniArea <> value Then SetToBeSent()
            mDialler.OpzioniArea = value
        End Set
    End Property
    Public Property CodiceDTMF() As String
        Get
            'UPGRADE_WARNING: Couldn't resolve default property of object This.CodiceDTMF. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            CodiceDTMF = mDialler.CodiceDTMF
        End Get
        Set(ByVal Value As String)
            If value <> mDialler.CodiceDTMF Then SetToBeSent()
            mDialler.CodiceDTMF = value
        End Set
    End Property
    Public Property TempoBlocco() As Byte
        Get
            'UPGRADE_WARNING: Couldn't resolve default property of object This.TempoBlocco. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            TempoBlocco = mDialler.TempoBlocco
        End Get
        Set(ByVal Value As Byte)
            If mDialler.TempoBlocco <> value Then SetToBeSent()
            mDialler.TempoBlocco = value
        End Set
    End Property
    ''' <summary>
    ''' Writes one 215-byte record through FilePut at pos, then adds a DIALLER element under XNode.
    ''' The returned size lets the caller step to the next record.
    ''' </summary>
    Public Function Salva(ByVal FileNr As Short, ByVal pos As Integer, ByVal xmlParentNode As System.Xml.XmlNode) As Integer
        Dim rkDialler As RkDiallerType
        rkDialler.init(mDialler)
        'UPGRADE_WARNING: Couldn't resolve default property of object mDialler.CodiceCRC_Centrale. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        'UPGRADE_WARNING: Couldn't resolve default property of object mDialler.CodiceCRC_Centrale. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        DumpCRC(CodiceCRC_Centrale)
        FilePut(FileNr, rkDialler, pos)

        mDialler.SaveXml(XNode)
        Return Len(rkDialler)
    End Function
    ''' <summary>
    ''' Reads record RkNr and replaces every field, including ToBeSend as stored in the file. It
    ''' returns the fixed record size, not a count of bytes actually read.
    ''' </summary>
    Public Function Carica(ByVal FileNr As Short, ByVal RkNr As Integer) As Integer
        Dim rkDialler As RkDiallerType
        FileGet(FileNr, rkDialler, RkNr)

        ' This relies on the constructor's Initialize, because init copies into the val of the
        ' existing CRCModificato.
        mDialler.init(rkDialler)
        Carica = Len(rkDialler)
    End Function
    ''' <summary>
    ''' Each key is the localized label plus a 1-based index and a colon; for example the third
    ''' option is the label followed by " 3:". The SIM keys are written only for the DEFENDER family,
    ''' matching the check in Importa.
    ''' </summary>
    Public Sub Esporta(ByRef NomeProFile As String)
        Dim i As Short

        WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & CStr(1415)), CStr(mDialler.CanaliADAttivi), NomeProFile)
        WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & CStr(1416)), CStr(mDialler.Prefisso), NomeProFile)
        WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & CStr(1417)), CStr(mDialler.IndCentrale), NomeProFile)

        For i = 0 To UBound(mDialler.Opzioni)
            WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & CStr(1418)) & " " & CStr(i + 1) & ":", CStr(mDialler.Opzioni(i)), NomeProFile)
        Next i
        WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & CStr(1419)), Trim(mDialler.NumeroSicurezza), NomeProFile)
        For i = 0 To UBound(mDialler.Connessioni)
            WritePrivateProfileString(strSezione, CStr(GetLocaleString(IDLingua, "str" & CStr(1420))) & " " & CStr(i + 1) & ":", CStr(mDialler.Connessioni(i)), NomeProFile)
        Next i
        If GetFamigliaCentrale(CInt(mParent.ModelloCentrale)) = PanelFamily.DEFENDER Then
            WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & CStr(5601)), CStr(mDialler.GiornoSIM), NomeProFile)
            WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & CStr(5602)), CStr(mDialler.MeseSIM), NomeProFile)
            WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & CStr(5603)), CStr(mDialler.AnnoSIM), NomeProFile)
            WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & CStr(5600)), CStr(mDialler.SogliaSIM), NomeProFile)
        End If
    End Sub

    ''' <summary>
    ''' Values go straight into mDialler and bypass the property setters. Importing therefore never
    ''' sets ToBeSend or calls SetToBeSent. A missing key reads as 0.
    ''' </summary>
    Public Sub Importa(ByRef NomeProFile As String)
        Dim i As Short
        With mDialler
            .CanaliADAttivi = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, "str" & CStr(1415)), 0, NomeProFile)
            .Prefisso = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, "str" & CStr(1416)), 0, NomeProFile)
            .IndCentrale = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, "str" & CStr(1417)), 0, NomeProFile)
            For i = 0 To UBound(.Opzioni)
                .Opzioni(i) = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, "str" & CStr(1418)) & " " & CStr(i + 1) & ":", 0, NomeProFile)
            Next i
            ' The current length of NumeroSicurezza sets both the zero-filled default and the
            ' buffer size passed. With the empty value set by the constructor, that size is 1.
            GetPrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & CStr(1419)), New String("0", Len(.NumeroSicurezza)), .NumeroSicurezza, Len(.NumeroSicurezza) + 1, NomeProFile)
            For i = 0 To UBound(.Connessioni)
                .Connessioni(i) = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, "str" & CStr(1420)) & " " & CStr(i + 1) & ":", 0, NomeProFile)
            Next i
            If GetFamigliaCentrale(CInt(mParent.ModelloCentrale)) = PanelFamily.DEFENDER Then
                GetPrivateProfileString(strSezione, "CRC :", "", BitConverter.ToString(mDialler.CodiceCRC_Centrale), mDialler.CodiceCRC_Centrale.Length + 1, NomeProFile)
                WritePrivateProfileString(strSezione, "CRC :", BitConverter.ToString(mDialler.CodiceCRC_Centrale), NomeProFile)
                .GiornoSIM = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, "str" & CStr(5601)), 0, NomeProFile)
                .MeseSIM = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, "str" & CStr(5602)), 0, NomeProFile)
                .AnnoSIM = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, "str" & CStr(5603)), 0, NomeProFile)
                .SogliaSIM = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, "str" & CStr(5600)), 0, NomeProFile)
            End If
        End With
    End Sub
    ''' <summary>
    ''' Fills or updates one row per dialler, keyed by Numero, and only for the DEFENDER family. For other
    ''' families the table is left as it is.
    ''' </summary>
    Public Sub CreaDBReport()
        Dim ubound_Renamed As Integer


        Dim rk As DataRow

        '************************* Nuovo
        Dim NuovoRecord As Boolean = False
        '*************************
        Dim FA As Pelromex.Utils.PanelFamily
        FA = GetFamigliaCentrale(CInt(mParent.ModelloCentrale))
        Select Case FA
            Case PanelFamily.DEFENDER
                With rkDialler.Table
                    ' With this primary key, Rows.Find looks rows up by Numero. A second call for
                    ' the same Numero overwrites that row instead of adding another.
                    .PrimaryKey = New DataColumn() {.Columns("Numero")}
                    If .Rows.Count = 0 Then
                        rk = .NewRow
                        NuovoRecord = True
                    Else
                        rk = .Rows.Find(mDialler.Numero)
                        If rk Is Nothing Then
                            rk = .NewRow
                            NuovoRecord = True
                        End If
                    End If

                    rk("IDChar") = "D"
                    rk("Numero") = mDialler.Numero
                    rk("IdCentrale") = "Y"
                    rk("Nome") = Costanti.Dialler_Nome

                    rk("CanaleAD1") = IIf((mDialler.OpzioniArea And &H4) = &H4, "x", "")
                    rk("CanaleAD2") = ""
                    rk("CanaleAD3") = ""
                    rk("CanaleAD4") = ""
                    rk("CanaleAD5") = ""
                    rk("CanaleAD6") = ""
                    rk("CanaleAD7") = ""
                    rk("CanaleAD8") = ""
                    rk("Prefisso") = Chr(mDialler.Prefisso)
                    rk("IndCentrale") = mDialler.IndCentrale
                    rk("LineaPSTN") = IIf((mDialler.Opzioni(0) And &H1) = &H1, "x", "")
                    rk("Alzata") = IIf((mDialler.Opzioni(0) And &H2) = &H2, "x", "")
                    rk("Toni") = IIf((mDialler.Opzioni(0) And &H4) = &H4, "x", "")
                    ' This is the upper nibble of the first option byte; for example &H35 gives 3.
                    rk("Squilli") = (mDialler.Opzioni(0) And &HF0) \ 16
                    rk("ChiamataSicurezza") = IIf((mDialler.Opzioni(1) And &H4) = &H4, "x", "")
                    rk("TeleAssistenza") = IIf((mDialler.Opzioni(1) And &H20) = &H20, "x", "")
                    rk("ModemVoceDati") = IIf((mDialler.Opzioni(1) And &H80) = &H80, "x", "")
                    rk("TelegestioneSeriale") = IIf((mDialler.OpzioniArea And &H2) = &H2, "x", "")
                    rk("TelegestioneModem") = IIf((mDialler.OpzioniArea And &H20) = &H20, "x", "")
                    rk("TelegestioneDTMF") = IIf((mDialler.OpzioniArea And &H40) = &H40, "x", "")
                    rk("GuadagnoModem") = mDialler.SogliaSIM
                    rk("SerialeStampa") = IIf((mDialler.OpzioniArea And &H1) = &H1, "x", "")
                    rk("BaudRate") = mDialler.CodiceDTMF
                    rk("VocePresente") = IIf((mDialler.Opzioni(1) And &H10) = &H10, "x", "")
                    ' A first character of &HFF leaves the field blank. Otherwise its code is a
                    ' 0-based entry shown 1-based, so code 0 prints "Rubrica N. 1".
                    ' An empty NumeroSicurezza also leaves the field blank.
                    If mDialler.NumeroSicurezza = "" OrElse Asc(Left(mDialler.NumeroSicurezza, 1)) = &HFF Then
                        rk("CodiceSicurezza") = ""
                    Else
                        rk("CodiceSicurezza") = "Rubrica N. " & Asc(mDialler.NumeroSicurezza) + 1
                    End If
                    ' A zero day or month prints the placeholder. Otherwise AnnoSIM is an offset
                    ' added to 2008.
                    If mDialler.GiornoSIM = 0 Or mDialler.MeseSIM = 0 Then
                        rk("ScaSIM") = "00/00/0000"
                    Else
                        rk("ScaSIM") = VB6.Format(CStr(mDialler.GiornoSIM) & "/" & CStr(mDialler.MeseSIM) & "/" & CStr(mDialler.AnnoSIM + 2008), "DD/MM/YYYY")
                    End If
                    ' Bits 8 to 10 give 0 to 7; for example &H0300 gives 3. Masking first keeps
                    ' the result in range even when OpzioniArea is negative.
                    rk("NTen") = (mDialler.OpzioniArea And &H700) \ &H100
                    rk("BloAce") = IIf((mDialler.OpzioniArea And &H800) = &H800, "x", "")
                    ' Bits 13 and 14 give 0 to 3, so one of the four cases always matches; for
                    ' example &H4000 gives 2.
                    Select Case (mDialler.OpzioniArea And &H6000) \ &H2000
                        Case 0
                            rk("BloRub") = GetLocaleString(IDLingua, "str" & CStr(5626)) 'RETE
                        Case 1
                            rk("BloRub") = GetLocaleString(IDLingua, "str" & CStr(5629)) 'VOCE
                        Case 2
                            rk("BloRub") = GetLocaleString(IDLingua, "str" & CStr(5628)) 'VOCE E DATI
                        Case 3
                            rk("BloRub") = GetLocaleString(IDLingua, "str" & CStr(5627)) 'DATI
                    End Select

                    ubound_Renamed = UBound(mDialler.Connessioni)
                    For i As Integer = 0 To ubound_Renamed
                        ' Column names are 1-based: Connessioni1 to Connessioni8 for the 8
                        ' elements.
                        rk.Item("Connessioni" & (i + 1)) = mDialler.Connessioni(i)
                    Next
                    ' The row is added only after all columns are set, so Numero already holds its
                    ' value when the key constraint is checked.
                    If NuovoRecord Then .Rows.Add(rk)
                    rkDialler.UpdateData()
                End With
        End Select
    End Sub

    Public Function LoadFromXml(ByVal root As Xml.XmlNode) As Boolean
        Return mDialler.LoadFromXml(root)
    End Function

    ''' <summary>
    ''' A shared check for an element named DIALLER, the name SaveXml writes.
    ''' </summary>
    Public Shared Function IsValidNode(ByVal root As Xml.XmlNode) As Boolean
        Return RkDiallerTypeVO.IsValidNode(root)
    End Function

    ''' <summary>
    ''' The flag is set in every case. The CRC reset runs only when there is a parent, editing is
    ''' enabled, the panel is DEFENDER and Numero is not &amp;HFF. It also needs the parent to return a
    ''' module for that Numero.
    ''' </summary>
    Private Sub SetToBeSent()
        mDialler.ToBeSend = True

        ' Without a parent, only the flag changes.
        If mParent Is Nothing Then Exit Sub

        If mParent.EditEnabled Then
            Dim fa As PanelFamily
            fa = GetFamigliaCentrale(CInt(mParent.ModelloCentrale))
            Select Case fa
                Case PanelFamily.DEFENDER
                    If mDialler.Numero <> &HFF Then
                        Dim Costante_Dialler As CModuloEsterno
                        Costante_Dialler = mParent.GetMPE(mDialler.Numero)
                        If Not Costante_Dialler Is Nothing Then Costante_Dialler.AzzeraCRC(0)
                    End If
            End Select
        End If
    End Sub


    ''' <summary>
    ''' The setter does not mark ToBeSend. SetToBeSent uses Numero as the key to find the module,
    ''' and CreaDBReport uses it to find the row.
    ''' </summary>
    Public Property Numero As Byte
        Get
            Return mDialler.Numero
        End Get
        Set(value As Byte)
            mDialler.Numero = value
        End Set
    End Property

    ''' <summary>
    ''' This is the layout that FileGet and FilePut read and write, so field order and sizes must
    ''' stay as they are. VBFixedArray takes an upper bound: VBFixedArray(2) is 3 bytes and
    ''' VBFixedArray(105) is 106. Void fills the record out to 215 bytes, so a new field has to take
    ''' its bytes from Void to keep the size.
    ''' </summary>
    <StructLayout(LayoutKind.Sequential, Pack:=1)>
    Private Structure RkDiallerType
        <VBFixedArray(0)> <MarshalAs(UnmanagedType.ByValArray, SizeConst:=1)> Public IDChar() As Byte 'DIALLER
        Public CanaliADAttivi As Byte
        Public Prefisso As Byte
        Public IndCentrale As Byte
        <VBFixedArray(2)> Public Opzioni() As Byte
        <VBFixedArray(29)> <MarshalAs(UnmanagedType.ByValArray, SizeConst:=30)> Public NumeroSicurezza() As Byte
        <VBFixedArray(7)> Public Connessioni() As Byte
        <VBFixedArray(105)> <MarshalAs(UnmanagedType.ByValArray, SizeConst:=106)> Public CodiceCRC_Centrale() As Byte 'aggiunto a seguito del problema della programmazione controllata (giugno 2006)
        ''' <summary>
        ''' In VB file I/O a Boolean takes 2 bytes, and the 215-byte total counts it that way.
        ''' </summary>
        Public ToBeSend As Boolean
        Public GiornoSIM As Byte
        Public MeseSIM As Byte
        Public AnnoSIM As Byte
        Public SogliaSIM As Byte
        Public OpzioniArea As Short
        <VBFixedArray(2)> <MarshalAs(UnmanagedType.ByValArray, SizeConst:=3)> Public CodiceDTMF() As Byte
        Public TempoBlocco As Byte
        Public Numero As Byte 'in HS area seriale numero seriale
        'task <<<
        <VBFixedArray(13)> <MarshalAs(UnmanagedType.ByValArray, SizeConst:=14)> Public CRCModificato() As Byte
        'task >>>
        <VBFixedArray(36)> <MarshalAs(UnmanagedType.ByValArray, SizeConst:=37)> Public Void() As Byte
        Public Sub init(ByVal valueObject As RkDiallerTypeVO)
            'UPGRADE_WARNING: Couldn't resolve default property of object this.IDChar. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            IDChar = StringToBytesArray(valueObject.IDChar)
            'UPGRADE_WARNING: Couldn't resolve default property of object this.NumeroSicurezza. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            NumeroSicurezza = StringToBytesArray(valueObject.NumeroSicurezza)
            ' This array matches the 106 bytes of the record. valueObject.CodiceCRC_Centrale must
            ' not be longer, or Array.Copy throws. A shorter source leaves the remaining bytes at
            ' zero.
            ReDim CodiceCRC_Centrale(105)
            'UPGRADE_WARNING: Couldn't resolve default property of object valueObject.CodiceCRC_Centrale. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            'UPGRADE_WARNING: Couldn't resolve default property of object this.CodiceCRC_Centrale. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            Array.Copy(valueObject.CodiceCRC_Centrale, CodiceCRC_Centrale, valueObject.CodiceCRC_Centrale.Length)
            'UPGRADE_WARNING: Couldn't resolve default property of object this.CodiceDTMF. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            CodiceDTMF = StringToBytesArray(valueObject.CodiceDTMF)
            'UPGRADE_WARNING: Couldn't resolve default property of object this.CanaliADAttivi. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            CanaliADAttivi = valueObject.CanaliADAttivi
            'UPGRADE_WARNING: Couldn't resolve default property of object this.Prefisso. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            Prefisso = valueObject.Prefisso
            'UPGRADE_WARNING: Couldn't resolve default property of object this.IndCentrale. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            IndCentrale = valueObject.IndCentrale
            'UPGRADE_WARNING: Couldn't resolve default property of object this.GiornoSIM. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            GiornoSIM = valueObject.GiornoSIM
            'UPGRADE_WARNING: Couldn't resolve default property of object this.MeseSIM. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            MeseSIM = valueObject.MeseSIM
            'UPGRADE_WARNING: Couldn't resolve default property of object this.AnnoSIM. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            AnnoSIM = valueObject.AnnoSIM
            'UPGRADE_WARNING: Couldn't resolve default property of object this.SogliaSIM. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            SogliaSIM = valueObject.SogliaSIM
            'UPGRADE_WARNING: Couldn't resolve default property of object this.OpzioniArea. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            OpzioniArea = valueObject.OpzioniArea
            'UPGRADE_WARNING: Couldn't resolve default property of object this.TempoBlocco. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            TempoBlocco = valueObject.TempoBlocco
            'UPGRADE_WARNING: Couldn't resolve default property of object this.Opzioni. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            Opzioni = valueObject.Opzioni
            'UPGRADE_WARNING: Couldn't resolve default property of object this.Connessioni. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            Connessioni = valueObject.Connessioni
            Numero = valueObject.Numero
            'UPGRADE_WARNING: Couldn't resolve default property of object this.ToBeSend. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            ToBeSend = CBool(BooleanToUInt16(valueObject.ToBeSend))
            'task <<<
            ReDim CRCModificato(13)
            ' The same rule holds for the 14-byte CRCModificato: a longer val makes Array.Copy
            ' throw.
            Array.Copy(valueObject.CRCModificato.val, CRCModificato, valueObject.CRCModificato.val.Length)
            'task >>>
        End Sub
    End Structure
    ''' <summary>
    ''' This is the in-memory form of the record, with text fields held as strings. Initialize must
    ''' run before it is used.
    ''' </summary>
    Private Structure RkDiallerTypeVO
        Public IDChar As String 'DIALLER
        Public CanaliADAttivi As Byte
        Public Prefisso As Byte
        Public IndCentrale As Byte
        Public Opzioni() As Byte
        Public NumeroSicurezza As String
        Public Connessioni() As Byte
        Public CodiceCRC_Centrale() As Byte 'aggiunto a seguito del problema della programmazione controllata (giugno 2006)
        Public ToBeSend As Boolean
        Public GiornoSIM As Byte
        Public MeseSIM As Byte
        Public AnnoSIM As Byte
        Public SogliaSIM As Byte
        Public OpzioniArea As Short
        Public CodiceDTMF As String
        Public TempoBlocco As Byte
        Public Numero As Byte 'in HS area seriale numero seriale
        'task <<<
        Public CRCModificato As BitVar
        'task >>>
        Public Sub Initialize()
            ' ReDim takes upper bounds: 105, 2 and 7 give 106, 3 and 8 elements, matching the
            ' record.
            ReDim CodiceCRC_Centrale(105)
            ReDim Opzioni(2)
            ReDim Connessioni(7)
            CRCModificato = New BitVar(106)
        End Sub

        Public Sub init(ByVal record As RkDiallerType)
            'UPGRADE_WARNING: Couldn't resolve default property of object record.IDChar. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            IDChar = BytesArrayToString(record.IDChar)
            'UPGRADE_WARNING: Couldn't resolve default property of object record.NumeroSicurezza. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            NumeroSicurezza = BytesArrayToString(record.NumeroSicurezza)
            'task <<<
            'UPGRADE_WARNING: Couldn't resolve default property of object record.CodiceCRC_Centrale. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            CodiceCRC_Centrale = record.CodiceCRC_Centrale
            'task >>>
            DumpCRC(CodiceCRC_Centrale)
            'UPGRADE_WARNING: Couldn't resolve default property of object record.CodiceDTMF. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            CodiceDTMF = BytesArrayToString(record.CodiceDTMF)
            'UPGRADE_WARNING: Couldn't resolve default property of object record.CanaliADAttivi. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            CanaliADAttivi = record.CanaliADAttivi
            'UPGRADE_WARNING: Couldn't resolve default property of object record.Prefisso. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            Prefisso = record.Prefisso
            'UPGRADE_WARNING: Couldn't resolve default property of object record.IndCentrale. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            IndCentrale = record.IndCentrale
            'UPGRADE_WARNING: Couldn't resolve default property of object record.GiornoSIM. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            GiornoSIM = record.GiornoSIM
            'UPGRADE_WARNING: Couldn't resolve default property of object record.MeseSIM. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            MeseSIM = record.MeseSIM
            'UPGRADE_WARNING: Couldn't resolve default property of object record.AnnoSIM. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            AnnoSIM = record.AnnoSIM
            'UPGRADE_WARNING: Couldn't resolve default property of object record.SogliaSIM. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            SogliaSIM = record.SogliaSIM
            'UPGRADE_WARNING: Couldn't resolve default property of object record.OpzioniArea. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            OpzioniArea = record.OpzioniArea
            'UPGRADE_WARNING: Couldn't resolve default property of object record.TempoBlocco. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            TempoBlocco = record.TempoBlocco
            'UPGRADE_WARNING: Couldn't resolve default property of object record.Opzioni. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            Opzioni = record.Opzioni
            'UPGRADE_WARNING: Couldn't resolve default property of object record.Connessioni. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            Connessioni = record.Connessioni
            'UPGRADE_WARNING: Couldn't resolve default property of object record.ToBeSend. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            ToBeSend = CBool(UInt16ToBoolean(record.ToBeSend))
            Numero = record.Numero
            'task <<<
            'UPGRADE_WARNING: Couldn't resolve default property of object CRCModificato(CI). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            Array.Copy(record.CRCModificato, CRCModificato.val, record.CRCModificato.Length)
            'task >>>
        End Sub
        ''' <summary>
        ''' Numero, ToBeSend and CRCModificato are not written here, so a load from this XML leaves
        ''' those fields as they were. The element names must match the cases in LoadFromXml.
        ''' </summary>
        Public Sub SaveXml(ByVal xarea As System.Xml.XmlNode)
            Dim XDataContainer As System.Xml.XmlNode
            Dim xnd As System.Xml.XmlNode

            If xarea Is Nothing Then
                Return
            End If


            'adds dialler in xml
            XDataContainer = xarea.OwnerDocument.CreateNode(System.Xml.XmlNodeType.Element, "DIALLER", "")
            ' Each call appends a new DIALLER element, so saving twice under the same node leaves
            ' two of them.
            xarea.AppendChild(XDataContainer)

            xnd = XDataContainer.OwnerDocument.CreateNode(System.Xml.XmlNodeType.Element, "IDChar", "")
            'UPGRADE_WARNING: Couldn't resolve default property of object IDChar. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            'UPGRADE_WARNING: Couldn't resolve default property of object xnd.InnerText. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            xnd.InnerText = IDChar.ToString
            XDataContainer.AppendChild(xnd)

            xnd = XDataContainer.OwnerDocument.CreateNode(System.Xml.XmlNodeType.Element, "CanaliADAttivi", "")
            'UPGRADE_WARNING: Couldn't resolve default property of object CanaliADAttivi. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            'UPGRADE_WARNING: Couldn't resolve default property of object xnd.InnerText. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            xnd.InnerText = CanaliADAttivi.ToString
            XDataContainer.AppendChild(xnd)

            xnd = XDataContainer.OwnerDocument.CreateNode(System.Xml.XmlNodeType.Element, "Prefisso", "")
            'UPGRADE_WARNING: Couldn't resolve default property of object Prefisso. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            'UPGRADE_WARNING: Couldn't resolve default property of object xnd.InnerText. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            xnd.InnerText = Prefisso.ToString
            XDataContainer.AppendChild(xnd)

            xnd = XDataContainer.OwnerDocument.CreateNode(System.Xml.XmlNodeType.Element, "IndCentrale", "")
            'UPGRADE_WARNING: Couldn't resolve default property of object IndCentrale. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            'UPGRADE_WARNING: Couldn't resolve default property of object xnd.InnerText. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            xnd.InnerText = IndCentrale.ToString
            XDataContainer.AppendChild(xnd)

            xnd = XDataContainer.OwnerDocument.CreateNode(System.Xml.XmlNodeType.Element, "NumeroSicurezza", "")
            'UPGRADE_WARNING: Couldn't resolve default property of object NumeroSicurezza. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            'UPGRADE_WARNING: Couldn't resolve default property of object xnd.InnerText. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            xnd.InnerText = NumeroSicurezza
            XDataContainer.AppendChild(xnd)

            xnd = XDataContainer.OwnerDocument.CreateNode(System.Xml.XmlNodeType.Element, "CodiceCRC_Centrale", "")
            Dim tmp() As Byte = CodiceCRC_Centrale
            'UPGRADE_WARNING: Couldn't resolve default property of object xnd.InnerText. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            xnd.InnerText = Convert.ToBase64String(tmp)
            XDataContainer.AppendChild(xnd)

            xnd = XDataContainer.OwnerDocument.CreateNode(System.Xml.XmlNodeType.Element, "GiornoSIM", "")
            'UPGRADE_WARNING: Couldn't resolve default property of object GiornoSIM. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            'UPGRADE_WARNING: Couldn't resolve default property of object xnd.InnerText. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            xnd.InnerText = GiornoSIM.ToString
            XDataContainer.AppendChild(xnd)

            xnd = XDataContainer.OwnerDocument.CreateNode(System.Xml.XmlNodeType.Element, "MeseSIM", "")
            'UPGRADE_WARNING: Couldn't resolve default property of object MeseSIM. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            'UPGRADE_WARNING: Couldn't resolve default property of object xnd.InnerText. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            xnd.InnerText = MeseSIM.ToString
            XDataContainer.AppendChild(xnd)

            xnd = XDataContainer.OwnerDocument.CreateNode(System.Xml.XmlNodeType.Element, "AnnoSIM", "")
            'UPGRADE_WARNING: Couldn't resolve default property of object AnnoSIM. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            'UPGRADE_WARNING: Couldn't resolve default property of object xnd.InnerText. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            xnd.InnerText = AnnoSIM.ToString
            XDataContainer.AppendChild(xnd)

            xnd = XDataContainer.OwnerDocument.CreateNode(System.Xml.XmlNodeType.Element, "SogliaSIM", "")
            'UPGRADE_WARNING: Couldn't resolve default property of object SogliaSIM. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            'UPGRADE_WARNING: Couldn't resolve default property of object xnd.InnerText. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            xnd.InnerText = SogliaSIM.ToString
            XDataContainer.AppendChild(xnd)

            xnd = XDataContainer.OwnerDocument.CreateNode(System.Xml.XmlNodeType.Element, "OpzioniArea", "")
            'UPGRADE_WARNING: Couldn't resolve default property of object OpzioniArea. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            'UPGRADE_WARNING: Couldn't resolve default property of object xnd.InnerText. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            xnd.InnerText = OpzioniArea.ToString
            XDataContainer.AppendChild(xnd)

            xnd = XDataContainer.OwnerDocument.CreateNode(System.Xml.XmlNodeType.Element, "CodiceDTMF", "")
            'UPGRADE_WARNING: Couldn't resolve default property of object CodiceDTMF. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            'UPGRADE_WARNING: Couldn't resolve default property of object xnd.InnerText. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            xnd.InnerText = CodiceDTMF
            XDataContainer.AppendChild(xnd)

            xnd = XDataContainer.OwnerDocument.CreateNode(System.Xml.XmlNodeType.Element, "TempoBlocco", "")
            'UPGRADE_WARNING: Couldn't resolve default property of object TempoBlocco. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            'UPGRADE_WARNING: Couldn't resolve default property of object xnd.InnerText. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            xnd.InnerText = TempoBlocco.ToString
            XDataContainer.AppendChild(xnd)

            If Opzioni IsNot Nothing And Opzioni.Length > 0 Then
                'adds opzioni
                xnd = XDataContainer.OwnerDocument.CreateNode(System.Xml.XmlNodeType.Element, "Opzioni", "")
                XDataContainer.AppendChild(xnd)
                For i As Integer = 0 To Opzioni.Length - 1
                    ' The child names are 0-based (Opzioni0 to Opzioni2), but LoadFromXml reads
                    ' children by position and ignores these names.
                    Dim tmpNode As System.Xml.XmlNode = XDataContainer.OwnerDocument.CreateNode(System.Xml.XmlNodeType.Element, "Opzioni" & i.ToString, "")
                    'UPGRADE_WARNING: Couldn't resolve default property of object tmpNode.InnerText. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    tmpNode.InnerText = Opzioni(i).ToString
                    xnd.AppendChild(tmpNode)
                Next
            End If
            'adds connessioni
            If Connessioni IsNot Nothing And Connessioni.Length > 0 Then
                xnd = XDataContainer.OwnerDocument.CreateNode(System.Xml.XmlNodeType.Element, "Connessioni", "")
                XDataContainer.AppendChild(xnd)
                For i As Integer = 0 To Connessioni.Length - 1
                    Dim tmpNode As System.Xml.XmlNode = XDataContainer.OwnerDocument.CreateNode(System.Xml.XmlNodeType.Element, "Connessioni" & i.ToString, "")
                    'UPGRADE_WARNING: Couldn't resolve default property of object tmpNode.InnerText. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    tmpNode.InnerText = Connessioni(i).ToString
                    xnd.AppendChild(tmpNode)
                Next
            End If
        End Sub

        Public Shared Function IsValidNode(ByVal node As Xml.XmlNode) As Boolean
            ' The match on the element name is exact and case-sensitive, and node must not be
            ' Nothing.
            If node.Name = "DIALLER" Then
                Return True
            Else
                Return False
            End If
        End Function

        ''' <summary>
        ''' root is the DIALLER element. Unknown child names are skipped, and fields whose child is
        ''' absent keep their values. On the first conversion error the loop stops and False is
        ''' returned; fields set before the error stay changed.
        ''' </summary>
        Public Function LoadFromXml(ByVal root As Xml.XmlNode) As Boolean
            Dim lastName As String = String.Empty
            Dim res = False
            Try
                For Each xnd As Xml.XmlNode In root.ChildNodes
                    lastName = xnd.Name
                    Select Case xnd.Name

                        Case "IDChar"
                            'UPGRADE_WARNING: Couldn't resolve default property of object xnd.InnerText. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                            IDChar = xnd.InnerText
                        Case "CanaliADAttivi"
                            'UPGRADE_WARNING: Couldn't resolve default property of object xnd.InnerText. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                            CanaliADAttivi = Convert.ToByte(xnd.InnerText)
                        Case "Prefisso"
                            'UPGRADE_WARNING: Couldn't resolve default property of object xnd.InnerText. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                            Prefisso = Convert.ToByte(xnd.InnerText)
                        Case "IndCentrale"
                            'UPGRADE_WARNING: Couldn't resolve default property of object xnd.InnerText. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                            IndCentrale = Convert.ToByte(xnd.InnerText)
                        Case "NumeroSicurezza"
                            'UPGRADE_WARNING: Couldn't resolve default property of object xnd.InnerText. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                            NumeroSicurezza = xnd.InnerText
                        ' The decoded length replaces the array as it is. Salva later copies it
                        ' into 106 bytes and throws if it is longer.
                        Case "CodiceCRC_Centrale"
                            'UPGRADE_WARNING: Couldn't resolve default property of object xnd.InnerText. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                            CodiceCRC_Centrale = Convert.FromBase64String(xnd.InnerText)
                        Case "GiornoSIM"
                            'UPGRADE_WARNING: Couldn't resolve default property of object xnd.InnerText. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                            GiornoSIM = Convert.ToByte(xnd.InnerText)
                        Case "MeseSIM"
                            'UPGRADE_WARNING: Couldn't resolve default property of object xnd.InnerText. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                            MeseSIM = Convert.ToByte(xnd.InnerText)
                        Case "AnnoSIM"
                            'UPGRADE_WARNING: Couldn't resolve default property of object xnd.InnerText. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                            AnnoSIM = Convert.ToByte(xnd.InnerText)
                        Case "SogliaSIM"
                            'UPGRADE_WARNING: Couldn't resolve default property of object xnd.InnerText. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                            SogliaSIM = Convert.ToByte(xnd.InnerText)
                        ' SaveXml writes the signed Short, so negative values round-trip. Text
                        ' outside the Short range throws and ends the load.
                        Case "OpzioniArea"
                            'UPGRADE_WARNING: Couldn't resolve default property of object xnd.InnerText. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                            OpzioniArea = Convert.ToInt16(xnd.InnerText)
                        Case "CodiceDTMF"
                            'UPGRADE_WARNING: Couldn't resolve default property of object xnd.InnerText. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                            CodiceDTMF = xnd.InnerText
                        Case "TempoBlocco"
                            'UPGRADE_WARNING: Couldn't resolve default property of object xnd.InnerText. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                            TempoBlocco = Convert.ToByte(xnd.InnerText)
                        Case "Opzioni"
                            Dim c1 As Integer = xnd.ChildNodes.Count
                            ' The loop runs to c1 inclusive and is stopped by the length check.
                            ' Children are matched by position, not by name. Extra children are
                            ' ignored. If there are fewer children than Opzioni.Length,
                            ' ChildNodes(cont1) returns Nothing and the load ends with False.
                            For cont1 = 0 To c1
                                If cont1 > (Opzioni.Length - 1) Then
                                    Exit For
                                End If
                                'UPGRADE_WARNING: Couldn't resolve default property of object xnd.ChildNodes(cont1).InnerText. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                                Opzioni(cont1) = Convert.ToByte(xnd.ChildNodes(cont1).InnerText)
                            Next
                        Case "Connessioni"
                            Dim c2 As Integer = xnd.ChildNodes.Count
                            ' The same positional rule applies to the 8 Connessioni.
                            For cont2 = 0 To c2
                                If cont2 > (Connessioni.Length - 1) Then
                                    Exit For
                                End If
                                'UPGRADE_WARNING: Couldn't resolve default property of object xnd.ChildNodes(cont2).InnerText. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                                Connessioni(cont2) = Convert.ToByte(xnd.ChildNodes(cont2).InnerText)
                            Next
                    End Select
                Next
                ' res becomes True only when every child has converted.
                res = True
            Catch ex As Exception
                lastName = ex.Message
            End Try
            Return res
        End Function
    End Structure

End Class
