Imports System.Xml
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6

''' <summary>
''' Core of the keypad: construction, properties over mKeyPad, the .dat record (rkKeyPad, 298
''' bytes), the tree nodes and the INI export read back by Importa.
''' </summary>
Partial Friend Class CTastiera

    ''' <summary>
    ''' Only XNode reads and writes this field. Salva writes the XML under its own xmlParentNode
    ''' parameter, which shadows this field inside that method, so setting XNode does not change
    ''' where Salva writes.
    ''' </summary>
    Private xmlParentNode As XmlNode
    Private mParent As CCentrale
    ''' <summary>
    ''' Starts False in the constructor and changes only through HasBeenRead. Nothing else in this
    ''' class reads it.
    ''' </summary>
    Private bHasBeenRead As Boolean
    ''' <summary>
    ''' INI section used by Esporta and Importa; set whenever Numero is read or written.
    ''' </summary>
    Private strSezione As String

    ''' <summary>
    ''' Both constructors share this. Fields are set directly on mKeyPad, not through the
    ''' properties, so building a keypad never calls SetToBeSent and never resets a CRC on the
    ''' parent.
    ''' </summary>
    Private Sub Class_Initialize_Renamed(ByVal parent As CCentrale)
        Dim l_rec As New rkKeyPad
        ' The expected length adds up as 95 bytes from IDChar through Contrasto, plus 203 for the
        ' key arrays, ToBeSend, ModelloTastiera, PartTotSuper and the 76-byte reserve, giving 298.
        ' A mismatch only shows a message, and construction continues.
        If Len(l_rec) <> 298 Then MessageBox.Show(Me.ToString & " record size invalid " & Len(l_rec))
        mParent = parent
        bHasBeenRead = False
        ' This must run before anything touches the five key arrays. Without it they stay Nothing,
        ' so SaveXml would skip those groups and LoadFromXml would fail on them.
        mKeyPad.Initialize()
        mKeyPad.IDChar = "T"
        mKeyPad.Nome = ""
        mKeyPad.Descrizione = ""
        ' Value 1 sets only bit 0, so a new keypad belongs to area 1 alone.
        mKeyPad.AreeTastiera = 1
        mKeyPad.Presente = False
        mKeyPad.ToBeSend = False
    End Sub
    Public Sub New(ByVal parent As CCentrale)
        Class_Initialize_Renamed(parent)
    End Sub
    Public Sub New()
        ' With no parent, SetToBeSent only marks ToBeSend, and the Nome setter flags nothing.
        Class_Initialize_Renamed(Nothing)
    End Sub

    ''' <summary>
    ''' Marks the keypad and, while editing is enabled, resets the keypads CRC of the parent and
    ''' marks its fitted-modules record (ToBeSent_Modules(0)) for sending.
    ''' </summary>
    Private Sub SetToBeSent()
        ' This is set before the parent check, so the flag reaches the saved record even with no
        ' parent or with editing disabled.
        mKeyPad.ToBeSend = True
        If mParent Is Nothing Then Exit Sub
        ' The colon keeps both statements under the same If, so the CRC reset and the modules flag
        ' happen together and only while editing is enabled.
        If mParent.EditEnabled Then mParent.AzzeraCRC(CRC_TASTIERE_DATA) : mParent.ToBeSent_Modules(0) = True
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
            Return mKeyPad.IDChar
        End Get
    End Property
    Public Property HasBeenRead() As Boolean
        Get
            Return bHasBeenRead
        End Get
        Set(ByVal Value As Boolean)
            bHasBeenRead = Value
        End Set
    End Property
    Public Property ToBeSend() As Boolean
        Get
            Return mKeyPad.ToBeSend
        End Get
        Set(ByVal Value As Boolean)
            mKeyPad.ToBeSend = Value
        End Set
    End Property
    Public Property Numero() As Short
        Get
            Numero = mKeyPad.Numero
            ' For Numero 3 the section is the localized keypad text, a space and "3", with no
            ' padding, unlike the tree key "T03" built in AggiungiNodo.
            strSezione = GetLocaleString(IDLingua, "str" & 1072) & " " & mKeyPad.Numero
        End Get
        Set(ByVal Value As Short)
            ' The comparison runs before the assignment, so setting the same number flags nothing.
            If mKeyPad.Numero <> Value Then SetToBeSent()
            mKeyPad.Numero = Value
            strSezione = GetLocaleString(IDLingua, "str" & 1072) & " " & mKeyPad.Numero
        End Set
    End Property
    Public Property Nome() As String
        Get
            ' Only the returned copy is trimmed. The stored name keeps whatever padding was
            ' assigned.
            Return Trim(mKeyPad.Nome)
        End Get
        Set(ByVal Value As String)
            ' A name change flags the keypad names (group 7) and the names CRC, not ToBeSend.
            If StrComp(Trim(mKeyPad.Nome), Trim(Value)) <> 0 Then
                If Not mParent Is Nothing Then
                    If mParent.EditEnabled Then
                        mParent.ToBeSent_Nomi(7) = True
                        mParent.AzzeraCRC(47)
                    End If
                End If
            End If
            ' The name is stored untrimmed. Because the setter compares trimmed values, a change
            ' that only alters padding, such as "Hall " to "Hall", flags nothing.
            mKeyPad.Nome = Value
        End Set
    End Property
    Public Property Descrizione() As String
        Get
            Return Trim(mKeyPad.Descrizione)
        End Get
        Set(ByVal Value As String)
            ' Unlike the other setters, a change here neither marks the keypad nor touches any
            ' parent CRC.
            mKeyPad.Descrizione = Value
        End Set
    End Property
    Public Property Presente() As Boolean
        Get
            Return mKeyPad.Presente
        End Get
        Set(ByVal Value As Boolean)
            ' This setter and each one after it in this file follow the same rule: compare with
            ' the stored value, call SetToBeSent only on a real change, then assign.
            If mKeyPad.Presente <> Value Then SetToBeSent()
            mKeyPad.Presente = Value
        End Set
    End Property
    Public Property Escluso() As Boolean
        Get
            Return mKeyPad.Escluso
        End Get
        Set(ByVal Value As Boolean)
            If mKeyPad.Escluso <> Value Then SetToBeSent()
            mKeyPad.Escluso = Value
        End Set
    End Property
    Public Property NLinee() As Short
        Get
            Return mKeyPad.NLinee
        End Get
        Set(ByVal Value As Short)
            If mKeyPad.NLinee <> Value Then SetToBeSent()
            mKeyPad.NLinee = Value
        End Set
    End Property
    Public Property ModuloIngressi() As Short
        Get
            Return mKeyPad.ModuloIngressi
        End Get
        Set(ByVal Value As Short)
            If mKeyPad.ModuloIngressi <> Value Then SetToBeSent()
            mKeyPad.ModuloIngressi = Value
        End Set
    End Property
    ''' <summary>
    ''' One bit per area: bit 0 is area 1.
    ''' </summary>
    Public Property AreeTastiera() As Byte
        Get
            Return mKeyPad.AreeTastiera
        End Get
        Set(ByVal Value As Byte)
            If mKeyPad.AreeTastiera <> Value Then SetToBeSent()
            mKeyPad.AreeTastiera = Value
        End Set
    End Property
    Public Property IlluminazioneTasti() As Byte
        Get
            Return mKeyPad.IlluminazioneTasti
        End Get
        Set(ByVal Value As Byte)
            If mKeyPad.IlluminazioneTasti <> Value Then SetToBeSent()
            mKeyPad.IlluminazioneTasti = Value
        End Set
    End Property
    Public Property IlluminazioneLCD() As Byte
        Get
            Return mKeyPad.IlluminazioneLCD
        End Get
        Set(ByVal Value As Byte)
            If mKeyPad.IlluminazioneLCD <> Value Then SetToBeSent()
            mKeyPad.IlluminazioneLCD = Value
        End Set
    End Property
    Public Property LED() As Byte
        Get
            Return mKeyPad.LED
        End Get
        Set(ByVal Value As Byte)
            If mKeyPad.LED <> Value Then SetToBeSent()
            mKeyPad.LED = Value
        End Set
    End Property
    Public Property Buzzer() As Byte
        Get
            Return mKeyPad.Buzzer
        End Get
        Set(ByVal Value As Byte)
            If mKeyPad.Buzzer <> Value Then SetToBeSent()
            mKeyPad.Buzzer = Value
        End Set
    End Property
    Public Property TempoIlluminazione() As Short
        Get
            Return mKeyPad.TempoIlluminazione
        End Get
        Set(ByVal Value As Short)
            If mKeyPad.TempoIlluminazione <> Value Then SetToBeSent()
            mKeyPad.TempoIlluminazione = Value
        End Set
    End Property
    Public Property Contrasto() As Short
        Get
            Return mKeyPad.Contrasto
        End Get
        Set(ByVal Value As Short)
            If mKeyPad.Contrasto <> Value Then SetToBeSent()
            mKeyPad.Contrasto = Value
        End Set
    End Property
    Public Property ModelloTastiera() As Byte
        Get
            Return mKeyPad.ModelloTastiera
        End Get
        Set(ByVal Value As Byte)
            If mKeyPad.ModelloTastiera <> Value Then SetToBeSent()
            mKeyPad.ModelloTastiera = Value
        End Set
    End Property
    ''' <summary>
    ''' Bit n marks super key n as total; bit n + NMAX_SUPERTASTI does the same for its second action.
    ''' </summary>
    Public Property PartTotSuper() As Integer
        Get
            Return mKeyPad.PartTotSuper
        End Get
        Set(ByVal Value As Integer)
            If mKeyPad.PartTotSuper <> Value Then SetToBeSent()
            mKeyPad.PartTotSuper = Value
        End Set
    End Property
    ''' <summary>
    ''' The action code of a super key (0..11); Supertasto reads the same value.
    ''' </summary>
    Public Property AzioneTasto(ByVal Indice As Short) As Byte
        Get
            ' Indice is not checked. After Initialize the arrays hold 12 elements, so an index
            ' outside 0..11 throws IndexOutOfRangeException here and in the other indexed
            ' properties.
            Return mKeyPad.AzioneTasto(Indice)
        End Get
        Set(ByVal Value As Byte)
            If mKeyPad.AzioneTasto(Indice) <> Value Then SetToBeSent()
            mKeyPad.AzioneTasto(Indice) = Value
        End Set
    End Property
    ''' <summary>
    ''' Read-only alias that returns the same AzioneTasto element.
    ''' </summary>
    Public ReadOnly Property Supertasto(ByVal Indice As Short) As Byte
        Get
            Return mKeyPad.AzioneTasto(Indice)
        End Get
    End Property
    Public Property SecondaAzioneTasto(ByVal Indice As Short) As Byte
        Get
            Return mKeyPad.SecondaAzioneTasto(Indice)
        End Get
        Set(ByVal Value As Byte)
            If mKeyPad.SecondaAzioneTasto(Indice) <> Value Then SetToBeSent()
            mKeyPad.SecondaAzioneTasto(Indice) = Value
        End Set
    End Property
    ''' <summary>
    ''' Target of a super key: a partition mask, a user or output number or a command, after
    ''' AzioneTasto.
    ''' </summary>
    Public Property UscitaTasto(ByVal Indice As Short) As Short
        Get
            Return mKeyPad.UscitaTasto(Indice)
        End Get
        Set(ByVal Value As Short)
            If mKeyPad.UscitaTasto(Indice) <> Value Then SetToBeSent()
            mKeyPad.UscitaTasto(Indice) = Value
        End Set
    End Property
    Public Property SecondaUscitaTasto(ByVal Indice As Short) As Short
        Get
            Return mKeyPad.SecondaUscitaTasto(Indice)
        End Get
        Set(ByVal Value As Short)
            If mKeyPad.SecondaUscitaTasto(Indice) <> Value Then SetToBeSent()
            mKeyPad.SecondaUscitaTasto(Indice) = Value
        End Set
    End Property
    ''' <summary>
    ''' Users allowed on a super key, one bit per user.
    ''' </summary>
    Public Property AbilitazioneSuperTasti(ByVal Indice As Short) As Integer
        Get
            Return mKeyPad.AbilitazioneSuperTasti(Indice)
        End Get
        Set(ByVal Value As Integer)
            If mKeyPad.AbilitazioneSuperTasti(Indice) <> Value Then SetToBeSent()
            mKeyPad.AbilitazioneSuperTasti(Indice) = Value
        End Set
    End Property

    ''' <summary>
    ''' Writes the record at pos and the XML under the given node; returns the record length.
    ''' </summary>
    Public Function Salva(ByVal FileNr As Short, ByVal pos As Integer, ByVal xmlParentNode As XmlNode) As Integer
        Dim l_rec As New rkKeyPad
        ' init copies array references, so the record and mKeyPad share the same key arrays while
        ' FilePut writes them.
        l_rec.init(mKeyPad)
        FilePut(FileNr, l_rec, pos)
        mKeyPad.SaveXml(xmlParentNode)
        ' This is 298 when the layout matches the constructor's check.
        Return Len(l_rec)
    End Function
    Public Function Carica(ByVal FileNr As Short, ByVal RkNr As Integer) As Integer
        Dim l_rec As New rkKeyPad
        ' FileGet fills l_rec. init then takes over its arrays, replacing the ones Initialize
        ' created.
        FileGet(FileNr, l_rec, RkNr)
        ' Carica leaves strSezione as it was, so Numero must be read after loading for Esporta to
        ' use the loaded number.
        mKeyPad.init(l_rec)
        Return Len(l_rec)
    End Function

    ''' <summary>
    ''' Only present keypads get a node: key "T02", text "T02: " and the name.
    ''' </summary>
    Public Sub AggiungiNodo(ByRef tvwCorr As TreeView, ByRef Radice As TreeNode)
        If mKeyPad.Presente And Not Radice Is Nothing Then
            ' The key and the label share a prefix built from IDChar and Numero padded to at least
            ' two digits. Numero 2 gives key "T02" and the text "T02: " plus the trimmed name,
            ' while Numero 123 gives "T123". The image index is 14.
            Radice.Nodes.Add(mKeyPad.IDChar & VB6.Format(mKeyPad.Numero, "00"), mKeyPad.IDChar & VB6.Format(mKeyPad.Numero, "00") & ": " & Trim(mKeyPad.Nome), 14)
        End If
    End Sub
    Public Sub EliminaNodo(ByRef tvwCorr As TreeView, ByRef Radice As TreeNode)
        If Radice Is Nothing Then Exit Sub
        ' The nodes are compared by Name only. Clearing the selection first keeps the tree from
        ' holding a selected node that is about to be removed.
        If tvwCorr.SelectedNode IsNot Nothing AndAlso tvwCorr.SelectedNode.Name.Equals(Radice.Name) Then
            tvwCorr.SelectedNode = Nothing
        End If
        ' This removes Radice itself from its parent, not a child of it, and only for a present
        ' keypad, matching the condition in AggiungiNodo.
        If mKeyPad.Presente Then Radice.Remove()
    End Sub

    ''' <summary>
    ''' Writes the keys Importa reads, in the same section strSezione (set through Numero).
    ''' </summary>
    Public Sub Esporta(ByRef NomeProFile As String)
        Dim b As Integer
        With mKeyPad
            ' Each key name is the localized text of the given string number. Values come straight
            ' from mKeyPad, not through the getters, so only Nome and Descrizione are trimmed, and
            ' that happens explicitly.
            Scrivi(1067, .Numero, NomeProFile)
            WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & 1319), Trim(.Nome), NomeProFile)
            Scrivi(1069, .Presente, NomeProFile)
            Scrivi(1320, .NLinee, NomeProFile)
            WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & 1321), Trim(.Descrizione), NomeProFile)
            Scrivi(1322, .Escluso, NomeProFile)
            Scrivi(1323, .ModuloIngressi, NomeProFile)
            Scrivi(1324, .AreeTastiera, NomeProFile)
            Scrivi(1325, .IlluminazioneTasti, NomeProFile)
            Scrivi(1326, .IlluminazioneLCD, NomeProFile)
            Scrivi(1327, .LED, NomeProFile)
            Scrivi(1328, .Buzzer, NomeProFile)
            Scrivi(1329, .TempoIlluminazione, NomeProFile)
            Scrivi(1330, .Contrasto, NomeProFile)
            ' The first three keys each have their own localized name. For b = 1 the action goes
            ' under string 1332 and the output under string 1335. The second-action keys put
            ' string 5610 in front of those same names.
            For b = 0 To 2
                Scrivi(1331 + b, .AzioneTasto(b), NomeProFile)
                Scrivi(1334 + b, .UscitaTasto(b), NomeProFile)
                WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & 5610) & GetLocaleString(IDLingua, "str" & (1331 + b)), CStr(.SecondaAzioneTasto(b)), NomeProFile)
                WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & 5610) & GetLocaleString(IDLingua, "str" & (1334 + b)), CStr(.SecondaUscitaTasto(b)), NomeProFile)
            Next
            ' Keys 5 to 12 carry elements 3 to 10 (index plus two); the second ones elements 3 to
            ' 11 (index plus one), as Importa reads them.
            For b = 3 To 10
                WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & 1343) & " " & (b + 2) & " :", CStr(.AzioneTasto(b)), NomeProFile)
                WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & 1160) & " " & (b + 2) & " :", CStr(.UscitaTasto(b)), NomeProFile)
            Next
            For b = 3 To 11
                ' For b = 3 the key is string 5610, then string 1343, then " 4 :", so this
                ' numbering runs one lower than in the loop above.
                WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & 5610) & GetLocaleString(IDLingua, "str" & 1343) & " " & (b + 1) & " :", CStr(.SecondaAzioneTasto(b)), NomeProFile)
                WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & 5610) & GetLocaleString(IDLingua, "str" & 1160) & " " & (b + 1) & " :", CStr(.SecondaUscitaTasto(b)), NomeProFile)
            Next
            For b = 0 To Costanti.NMAX_SUPERTASTI - 1
                ' The index follows the localized text with no space between them. For b = 0 the
                ' key is the text of string 5611 followed by "0 :".
                WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & 5611) & b & " :", CStr(.AbilitazioneSuperTasti(b)), NomeProFile)
            Next
            Scrivi(5612, .ModelloTastiera, NomeProFile)
            Scrivi(5613, .PartTotSuper, NomeProFile)
        End With
    End Sub
    ''' <summary>
    ''' Valore is boxed to Object and turned to text by CStr, so a Short 5 becomes "5" and a Boolean
    ''' becomes "True" or "False".
    ''' </summary>
    Private Sub Scrivi(ByVal IDStringa As Integer, ByVal Valore As Object, ByRef NomeProFile As String)
        WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & IDStringa), CStr(Valore), NomeProFile)
    End Sub

End Class
