' Shared module for a Windows Forms program. It holds global state, a table of opcode names,
' INI-file access, localization of the user interface and the refresh logic for the main form's
' status bar and buttons. INI reads and writes go through one cached reader, which is rebuilt only
' when a different file path is given. InitLocaleDictionary must run before any localization.
' After that, forms are translated by walking their control trees and replacing text with strings
' looked up by numeric IDs kept in Tag or ToolTipText. The status routines compare their inputs
' with private last-seen values, so they repaint, alert or ask for a disconnect only when
' something has changed.
Imports Microsoft.VisualBasic.Compatibility.VB6
Imports ProgrammerEvo.Org.Mentalis.Files
Imports UserCE64T.COperatore
Imports System
Imports System.Text
Imports System.Windows.Forms

Module modMain

    ''' <summary>
    ''' Two 106-byte buffers (indexes 0 to 105) shared with the rest of the program; nothing in this
    ''' module reads or writes them.
    ''' </summary>
    Public CRC(105) As Byte
    Public CodiceCRC(105) As Byte

    ''' <summary>
    ''' Cached INI reader shared by the profile functions; InitReader replaces it only when the
    ''' requested file path differs.
    ''' </summary>
    Private m_IniReader As Org.Mentalis.Files.IniReader
    ''' <summary>
    ''' Loaded string dictionary; it stays Nothing until InitLocaleDictionary runs, so
    ''' GetLocaleString cannot be used before that.
    ''' </summary>
    Private LangDict As FileIni
    ''' <summary>
    ''' Last-shown values used by VisualizzaStatoConnessione, AggiornaStatusBar and
    ''' AggiornaPulsantiEMenu to skip repaints and repeated alerts when nothing has changed. OldConn
    ''' starts False, so a first call that reports a disconnected link leaves the link text
    ''' untouched.
    ''' </summary>
    Private OldConn As Boolean
    Private OLDRC As Short
    Private OLDSessione As Short
    Private OLDRA As Short
    Private OLDSR As Short
    Private OLDCOnnessa As Boolean

    ''' <summary>
    ''' Name/value pair for one protocol opcode; opnames is an array of these, searched by value.
    ''' </summary>
    <System.Runtime.InteropServices.StructLayout(System.Runtime.InteropServices.LayoutKind.Sequential)> Public Structure OpCodeConsts
        Dim opcode As String
        Dim value As Integer
        Public Sub New(a As String, b As Integer)
            opcode = a
            value = b
        End Sub
    End Structure

    ''' <summary>
    ''' Session kinds; the values 0, 1 and 2 are the same numbers AggiornaStatusBar tests in its
    ''' TipoSess parameter.
    ''' </summary>
    Public Enum TipoSessione
        CONFIGURAZIONE = 0
        TASTIERA_VIRTUALE = 1
        MONITORAGGIO = 2
    End Enum

    ''' <summary>
    ''' Opcode table scanned linearly by GetOpCodeString. Two entries are above 255 and the entries
    ''' are not sorted by value, so a lookup has to walk the whole array.
    ''' </summary>
    Public opnames() As OpCodeConsts = {New OpCodeConsts("O_AREA_STRUCT", &H1S), _
                                       New OpCodeConsts("O_LINEA_STRUCT", &H2S), _
                                       New OpCodeConsts("O_USCITA_STRUCT", &H3S), _
                                       New OpCodeConsts("O_PART_STRUCT", &H4S), _
                                       New OpCodeConsts("O_USER_STRUCT", &H5S), _
                                       New OpCodeConsts("O_PO_STRUCT", &H6S), _
                                       New OpCodeConsts("O_ACTION_STRUCT", &H7S), _
                                       New OpCodeConsts("O_FEST_STRUCT", &H8S), _
                                       New OpCodeConsts("O_KEYB_STRUCT", &H9S), _
                                       New OpCodeConsts("O_NOMI", &HAS), _
                                       New OpCodeConsts("O_NOMI_SHORT", &HBS), _
                                       New OpCodeConsts("O_MODULI_STRUCT", &HCS), _
                                       New OpCodeConsts("O_MOD_IN_OUT_STRUCT", &HDS), _
                                       New OpCodeConsts("O_ALIMENT_STRUCT", &HES), _
                                       New OpCodeConsts("O_ASC_AMB_STRUCT", &HFS), _
                                       New OpCodeConsts("O_RUBRICA_STRUCT", &H10S), _
                                       New OpCodeConsts("O_CANALE_STRUCT", &H11S), _
                                       New OpCodeConsts("O_CANALE_AD_STRUCT", &H12S), _
                                       New OpCodeConsts("O_COMB_OPT_STRUCT", &H13S), _
                                       New OpCodeConsts("O_EEPROM", &H14S), _
                                       New OpCodeConsts("O_MEM_EV_100", &H16S), _
                                       New OpCodeConsts("O_ENABLE_ADMIN", &H17S), _
                                       New OpCodeConsts("O_AREE_STRUCT_ALL", &H18S), _
                                       New OpCodeConsts("O_LINEE_STRUCT_ALL", &H19S), _
                                       New OpCodeConsts("O_PART_STRUCT_ALL", &H1AS), _
                                       New OpCodeConsts("O_ACTION_STRUCT_AREA", &H1BS), _
                                       New OpCodeConsts("O_KEYB_STRUCT_ALL", &H1CS), _
                                       New OpCodeConsts("O_MODULI_STRUCT_ALL", &H1DS), _
                                       New OpCodeConsts("O_MOD_IN_OUT_STRUCT_ALL", &H1ES), _
                                       New OpCodeConsts("O_CHIAVI_EL", &H1FS), _
                                       New OpCodeConsts("O_SERIALS_MOD", &H70S), _
                                       New OpCodeConsts("O_COM_LIN_ALL", &H71S), _
                                       New OpCodeConsts("O_CRC_REQ", &H72S), _
                                       New OpCodeConsts("O_SW_VERSION", &H73S), _
                                       New OpCodeConsts("O_STATO_KEYB", &H31S), _
                                       New OpCodeConsts("O_KEY_PRESSED", &H32S), _
                                       New OpCodeConsts("O_COM_AREA", &H53S), _
                                       New OpCodeConsts("O_COM_USC_ALL", &H54S), _
                                       New OpCodeConsts("O_END_SCARICO", &H55S), _
                                       New OpCodeConsts("O_CENTRALE", &H7AS), _
                                       New OpCodeConsts("O_CRC_REQ_B", &H8CS), _
                                       New OpCodeConsts("O_SW_VERSION_B", &H8DS), _
                                       New OpCodeConsts("O_SERIALS_MOD_B", &H8AS), _
                                       New OpCodeConsts("O_MPE_STRUCT", &H7ES), _
                                       New OpCodeConsts("O_CHIAVI_EL_B", &H89S), _
                                       New OpCodeConsts("O_AREA_STRUCT_B", &H74S), _
                                       New OpCodeConsts("O_PART_STRUCT_B", &H78S), _
                                       New OpCodeConsts("O_KEYB_STRUCT_B", &H7CS), _
                                       New OpCodeConsts("O_LINEA_STRUCT_B", &H75S), _
                                       New OpCodeConsts("O_USCITA_STRUCT_B", &H76S), _
                                       New OpCodeConsts("O_USER_STRUCT_B", &H79S), _
                                       New OpCodeConsts("O_ACTION_STRUCT_AREA_B", &H8BS), _
                                       New OpCodeConsts("O_SUPERT_STRUCT", &H7DS), _
                                       New OpCodeConsts("O_EVENTI_STRUCT", &H77S), _
                                       New OpCodeConsts("O_COMB_OPT_STRUCT_B", &H85S), _
                                       New OpCodeConsts("O_COMB_OPT_STRUCT_AREA", &H86S), _
                                       New OpCodeConsts("O_CANALE_STRUCT_B", &H80S), _
                                       New OpCodeConsts("O_CANALE_AD1_STRUCT", &H81S), _
                                       New OpCodeConsts("O_CANALE_AD2_STRUCT", &H82S), _
                                       New OpCodeConsts("O_CANALE_SMS_STRUCT", &H83S), _
                                       New OpCodeConsts("O_CANALE_TELE_STRUCT", &H84S), _
                                       New OpCodeConsts("O_RUBRICA_STRUCT_B", &H7FS), _
                                       New OpCodeConsts("O_END_INVIO", &H8ES), _
                                       New OpCodeConsts("O_EEPROM_B", &H87S), _
                                       New OpCodeConsts("O_MEM_EV", &H88S), _
                                       New OpCodeConsts("O_ML_NETWORK_STRUCT", &H8FS), _
                                       New OpCodeConsts("O_IFR_COMMON_CFG", &H90S), _
                                       New OpCodeConsts("O_IFR_DEV_NUM", &H91S), _
                                       New OpCodeConsts("O_IFR_DEV_STRUCT", &H92S), _
                                       New OpCodeConsts("O_IFR_KEY_STRUCT", &H93S), _
                                       New OpCodeConsts("O_IFR_MOD_VIRT_STRUCT", &H94S), _
                                       New OpCodeConsts("O_EMPTY", &H0S), _
                                       New OpCodeConsts("O_MODULI_STRUCT_R", &H1000S), _
                                       New OpCodeConsts("O_MPE_STRUCT_R", &H1001S), _
                                       New OpCodeConsts("O_PANEL_SERIAL", &HA0S)}

    ''' <summary>
    ''' Single-byte Windows code page used by both conversions between byte buffers and strings, so
    ''' one byte corresponds to one character.
    ''' </summary>
    Private m_Encoding As Encoding = Encoding.GetEncoding("windows-1252")

    Public RitardoTimer As Single
    Public RichiestaDiVerifica As Boolean
    Public VerificaModuli As Boolean
    Public TempoTrascorso As Short
    Public DAINVIO As Boolean
    ''' <summary>
    ''' Step list laid out as four rows by N columns: row 0 holds an opcode and rows 1 to 3 hold its
    ''' parameters. AddListStep grows it one column at a time.
    ''' </summary>
    Public ListStep(,) As Short
    Public PrimoAccesso As Boolean
    Public Contatore As Short
    Public StringaOrario As String
    Public Ore As Byte
    Public Minuti As Byte
    Public Secondi As Byte
    Public CONSENSI_ADMIN As Byte
    Public NOT_ENABLE_ADMIN As Byte
    ''' <summary>
    ''' Language id passed to every GetLocaleString call in this module; the lookup ignores it, so
    ''' the dictionary loaded by InitLocaleDictionary decides the language.
    ''' </summary>
    Public IDLingua As Short
    ''' <summary>
    ''' While True, HandleMenuStripMenuItemStrings copies each menu item's Text into its Tag before
    ''' translating, so menu items must start with the numeric string ID as their text.
    ''' </summary>
    Public First As Boolean
    Public EventoLed As Byte
    Public PctFlagOn As Boolean
    Public BkgrndActivity As Boolean
    Public UpDownActivity As Boolean

    ''' <summary>
    ''' Keeps one reader alive across profile calls. The path test is an exact, case-sensitive
    ''' string match, so the same file spelled differently gets a new reader.
    ''' </summary>
    Private Sub InitReader(fileName As String)
        If m_IniReader Is Nothing Then
            m_IniReader = New Org.Mentalis.Files.IniReader(fileName)
        Else
            If Not m_IniReader.Filename.Equals(fileName) Then
                m_IniReader = New Org.Mentalis.Files.IniReader(fileName)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Appends a step while keeping the last column as the final entry. One column is added, and
    ''' only the opcode of the old last column is copied into it. The old last column is then
    ''' overwritten with the new step. Example: with one column holding opcode 0, adding (5, 1, 2,
    ''' 3) leaves column 0 = 5,1,2,3 and column 1 = opcode 0 with zero parameters. ListStep must
    ''' already be allocated.
    ''' </summary>
    Public Sub AddListStep(ByVal opcode As Short, Optional ByVal parameter1 As Short = 0, Optional ByVal parameter2 As Short = 0, Optional ByVal parameter3 As Short = 0)
        Dim i As Integer
        ' The current last column index passes through CByte, so it has to stay within 0 to 255
        ' for the conversion to succeed.
        i = CByte(UBound(ListStep, 2))
        ReDim Preserve ListStep(3, i + 1)
        ListStep(0, i + 1) = ListStep(0, i)
        ListStep(0, i) = opcode
        ListStep(1, i) = parameter1
        ListStep(2, i) = parameter2
        ListStep(3, i) = parameter3
    End Sub

    ''' <summary>
    ''' Finds an opcode's symbolic name by value. The loop does not stop at a match, so a later
    ''' entry with the same value would win. An unknown value returns an empty string.
    ''' </summary>
    Public Function GetOpCodeString(ByVal op As Integer) As String
        Dim j As Integer
        Dim Stringa As String
        Stringa = ""
        For j = 0 To opnames.Length - 1
            If opnames(j).value = op Then
                Stringa = opnames(j).opcode
            End If
        Next
        Return Stringa
    End Function

    Public Sub DumpListStep()
        Dim i, j As Integer
        Dim Stringa As String
        i = CByte(UBound(ListStep, 2))
        For j = 0 To i
            Stringa = ""
            For i = 0 To opnames.Length - 1
                If opnames(i).value = ListStep(0, j) Then
                    Stringa = opnames(i).opcode
                End If
            Next
        Next
    End Sub

    ''' <summary>
    ''' INI read with the argument list of the Windows profile call. The reader's text for the
    ''' section and key, with lpDefault as its fallback, goes back through lpReturnedString, and its
    ''' length is the result. nSize is not used, so nothing is truncated.
    ''' </summary>
    Public Function GetPrivateProfileString(lpApplicationName As String, lpKeyName As String, lpDefault As String, ByRef lpReturnedString As String, nSize As Integer, lpFileName As String) As Integer
        Dim stringa As String
        InitReader(lpFileName)
        stringa = m_IniReader.ReadString(lpApplicationName, lpKeyName, lpDefault)
        lpReturnedString = stringa
        GetPrivateProfileString = stringa.Length
    End Function

    ''' <summary>
    ''' Reads an integer setting through the cached reader, passing nDefault as the fallback.
    ''' </summary>
    Public Function GetPrivateProfileInt(lpApplicationName As String, lpKeyName As String, nDefault As Integer, lpFileName As String) _
    As Integer
        InitReader(lpFileName)
        GetPrivateProfileInt = m_IniReader.ReadInteger(lpApplicationName, lpKeyName, nDefault)
    End Function

    ''' <summary>
    ''' Writes through the cached reader and returns the written text's length on success or 0 on
    ''' failure. Writing an empty string also returns 0, so the result alone cannot tell that case
    ''' from a failure.
    ''' </summary>
    Public Function WritePrivateProfileString(lpApplicationName As String, lpKeyName As String, lpString As String, lpFileName As String) As Integer
        Dim result As Boolean

        InitReader(lpFileName)
        result = m_IniReader.Write(lpApplicationName, lpKeyName, lpString)
        If result = True Then
            WritePrivateProfileString = lpString.Length
        Else
            WritePrivateProfileString = 0
        End If

    End Function

    ''' <summary>
    ''' Reverses the order of two-character groups, taking them from the right: "A1B2C3" becomes
    ''' "C3B2A1". With an odd length, the single leftover character from the left ends up last:
    ''' "ABCDE" gives "DE" + "BC" + "A". Strings of two characters or fewer come back unchanged, and
    ''' the argument itself is never modified.
    ''' </summary>
    Public Function InvertiStringa(ByRef LStringa As String) As String
        Dim Stringa As String
        Dim Tronca As String
        If Len(LStringa) > 2 Then
            Stringa = Right(LStringa, 2)
            Tronca = Left(LStringa, Len(LStringa) - 2)
            InvertiStringa = Stringa + InvertiStringa(Tronca)
        Else
            InvertiStringa = LStringa
        End If
    End Function

    ''' <summary>
    ''' Translates a form: first its title from the ID in the form's Tag, then every top-level
    ''' control, with LocalizeControl recursing into nested ones.
    ''' </summary>
    Public Sub AggiornaStringhe(ByRef frm As Form)
        '25/03/02
        Try
            frm.Text = GetLocaleString(IDLingua, "str" & CShort(frm.Tag))
        Catch ex As Exception
        End Try

        For Each Ctrl As Control In frm.Controls
            LocalizeControl(Ctrl)
        Next
    End Sub

    ''' <summary>
    ''' Loads the string file for a language from the program directory: 0 picks the Italian file,
    ''' 10000 the French one and any other value the English one. It must run before any
    ''' localization call, and calling it again replaces the dictionary.
    ''' </summary>
    Public Sub InitLocaleDictionary(ByVal language As Integer)
        Dim dictionaryPath As String

        dictionaryPath = My.Application.Info.DirectoryPath()

        Select Case language
            Case 0            ' Italiano
                dictionaryPath = IO.Path.Combine(dictionaryPath, "resources_ita.ini")
            Case 10000        ' Francese
                dictionaryPath = IO.Path.Combine(dictionaryPath, "resources_fra.ini")
            Case Else         ' Default: Inglese
                dictionaryPath = IO.Path.Combine(dictionaryPath, "resources_eng.ini")
        End Select

        LangDict = New FileIni(dictionaryPath)
        LangDict.Load()
    End Sub

    ''' <summary>
    ''' Looks a key such as "str1025" up in the [strings] group of the loaded dictionary; the
    ''' language argument plays no part.
    ''' </summary>
    Public Function GetLocaleString(ByVal language As Integer, ByRef resource As String) As String
        Return LangDict.GetGroupByName("[strings]").GetValueByKey(resource)
    End Function

    ''' <summary>
    ''' Translates one control, then all of its children recursively. The string ID comes from a
    ''' different place per control type. Labels, list view columns and plain controls use Tag, and
    ''' buttons use the part of Tag after the first dash. Grid columns use ToolTipText. Plain
    ''' controls and grid columns are translated only when the ID is above 1000, and Val turns
    ''' non-numeric text into 0, so such controls are skipped.
    ''' </summary>
    Private Sub LocalizeControl(ByVal ctl As Control)
        Dim itm As Object
        Dim strButton As String = Nothing
        Dim Contenuto As Short
        If (TypeOf ctl Is Label) Then
            'lblAllChiavi In gestione "Programma Chiavi elettroniche"
            If (ctl.Name = "lblAllChiavi") Then
                ' This label is translated without checking its Tag first, so it needs a numeric
                ' Tag.
                ctl.Text = GetLocaleString(IDLingua, "str" & CShort(ctl.Tag))
            Else
                If ctl.Tag <> "" Then
                    ctl.Text = GetLocaleString(IDLingua, "str" & CShort(ctl.Tag))
                End If
            End If
        ElseIf (TypeOf ctl Is ListView) Then
            ' Every column needs a numeric Tag here, since CShort throws otherwise and nothing in
            ' this method catches the error.
            For Each itm In CType(ctl, ListView).Columns
                itm.Text = GetLocaleString(IDLingua, "str" & CShort(itm.Tag))
            Next
        ElseIf (TypeOf ctl Is Button) Then
            Dim btn As Button = ctl
            If btn.Tag IsNot Nothing Then
                ' InStr returns 0 when there is no dash, so Mid then starts at 1 and uses the
                ' whole Tag: "Ok-1234" yields "1234", and "1234" stays "1234".
                strButton = Mid(btn.Tag, InStr(1, btn.Tag, "-") + 1)                       'Estrae la stringa in Inglese
            End If
            If strButton IsNot Nothing Then
                If strButton <> "" Then
                    btn.Text = GetLocaleString(IDLingua, "str" & CShort(strButton))
                End If
            End If
        ElseIf (TypeOf ctl Is ToolStrip) Then
            Dim ctlToolStrip As ToolStrip = ctl
            ' MenuStrip derives from ToolStrip, so it has to be told apart inside this branch.
            ' Menu items get their Text only, while other tool strip items also get a tooltip.
            If TypeOf ctl Is MenuStrip Then
                For Each item As ToolStripItem In ctlToolStrip.Items
                    HandleMenuStripMenuItemStrings(item)
                Next
            Else
                For Each item As ToolStripItem In ctlToolStrip.Items
                    HandleToolStripToolStripItemStrings(item)
                Next
            End If
        ElseIf (TypeOf ctl Is ToolStripPanel) Then
            Dim ctlToolStripPanel As ToolStripPanel = ctl
            ' Controls docked in a tool strip panel sit in its rows, so each row's controls are
            ' translated here.
            For Each row As ToolStripPanelRow In ctlToolStripPanel.Rows
                Dim controls As Control() = row.Controls
                For Each panelctl As Control In controls
                    LocalizeControl(panelctl)
                Next
            Next
        ElseIf (TypeOf ctl Is DataGridView) Then
            Dim dgv As DataGridView = ctl
            Dim dgvc As DataGridViewColumn
            Dim intId As Integer
            For Each dgvc In dgv.Columns
                ' Grid columns carry their ID in ToolTipText. Val gives 0 for empty or non-numeric
                ' text, which fails the test against 1000.
                intId = Val(dgvc.ToolTipText)
                If intId > 1000 Then dgvc.HeaderText = CStr(GetLocaleString(IDLingua, "str" & CShort(intId)))
            Next
        Else
            Contenuto = 0
            Contenuto = Val(ctl.Tag)
            If Contenuto > 1000 Then
                ' Controls named chkbx or txctrl keep their text even when they carry an ID.
                If ctl.Name <> "chkbx" And ctl.Name <> "txctrl" Then
                    ctl.Text = GetLocaleString(IDLingua, "str" & Contenuto)
                End If
            End If

            Contenuto = 0
            ' localize ToolTipText properties
            Dim prop As System.Reflection.PropertyInfo = ctl.GetType().GetProperty("ToolTipText")

            'Carica le stringhe del Tooltiptext
            If Not IsNothing(prop) Then
                ' Any control type that exposes a ToolTipText property is handled through
                ' reflection. Its value is read as an ID and replaced by the translated text when
                ' above 1000. Once translated, text that does not start with digits gives 0 from
                ' Val, so a later pass leaves it alone.
                Contenuto = Val(prop.GetValue(ctl, Nothing))
                If Contenuto > 1000 Then
                    prop.SetValue(ctl, CStr(GetLocaleString(IDLingua, "str" & Contenuto)), Nothing)
                End If
            End If
        End If
        ' Repaint so the new text shows at once.
        ctl.Refresh()

        ' Recursion reaches the children of every control type, including the types handled above.
        If ctl.Controls.Count > 0 Then
            For Each ctl2 As Control In ctl.Controls
                LocalizeControl(ctl2)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Translates a menu item and, recursively, its drop-down items. While First is True, the
    ''' item's Text is first saved to Tag, so on that pass Text must hold the numeric ID. Later
    ''' passes reuse the saved Tag. A Tag that is not numeric makes CShort throw.
    ''' </summary>
    Private Sub HandleMenuStripMenuItemStrings(ByVal item As ToolStripItem)

        If First Then
            item.Tag = item.Text
        End If
        If item.Tag IsNot Nothing Then
            If item.Tag <> "" Then
                item.Text = GetLocaleString(IDLingua, "str" & CShort(item.Tag))
            End If
        End If
        If TypeOf item Is ToolStripDropDownItem Then
            Dim menu As ToolStripDropDownItem = item
            If menu.DropDownItems.Count > 0 Then
                For Each dropDownItem As ToolStripItem In menu.DropDownItems
                    HandleMenuStripMenuItemStrings(dropDownItem)
                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same walk for tool strip items, but the ID is read only from Tag, and the translated text
    ''' also becomes the tooltip with " ..." appended. Items without a Tag keep their text.
    ''' </summary>
    Private Sub HandleToolStripToolStripItemStrings(ByVal item As ToolStripItem)
        If item.Tag IsNot Nothing Then
            If item.Tag.ToString <> "" Then
                item.Text = GetLocaleString(IDLingua, "str" & CShort(item.Tag))
                item.ToolTipText = GetLocaleString(IDLingua, "str" & CShort(item.Tag)) & " ..."
            End If
        End If
        If TypeOf item Is ToolStripDropDownItem Then
            Dim menu As ToolStripDropDownItem = item
            If menu.DropDownItems.Count > 0 Then
                For Each dropDownItem As ToolStripItem In menu.DropDownItems
                    HandleToolStripToolStripItemStrings(dropDownItem)
                Next
            End If
        End If
    End Sub

    'UTILITA'
    Public Function Minimo(ByVal x As Single, ByVal y As Single) As Single
        ' Returns x unless y is strictly smaller, so a tie returns x.
        Dim TmpMin As Single
        TmpMin = x
        If x > y Then TmpMin = y
        Minimo = TmpMin
    End Function

    ''' <summary>
    ''' True maps to &amp;HFFFF, which as a Short is -1 with all bits set; False maps to 0.
    ''' </summary>
    Public Function BooleanToUInt16(ByVal b As Boolean) As Short
        If b = True Then BooleanToUInt16 = &HFFFFS Else BooleanToUInt16 = &H0S
    End Function

    ''' <summary>
    ''' Any non-zero value counts as True, so both the -1 from BooleanToUInt16 and a value such as 1
    ''' read back as True.
    ''' </summary>
    Public Function UInt16ToBoolean(ByVal v As Short) As Boolean
        If v <> 0 Then
            UInt16ToBoolean = True
        Else
            UInt16ToBoolean = False
        End If
    End Function

    ''' <summary>
    ''' Decodes a zero-terminated byte buffer: the text stops at the first zero byte, and a buffer
    ''' without one is decoded whole. Nothing, or a buffer starting with zero, gives an empty
    ''' string.
    ''' </summary>
    Public Function BytesArrayToString(ByVal bytes As Byte()) As String
        Dim length As Integer

        If bytes Is Nothing Then
            Return ""
        End If

        If bytes.Length > 0 Then
            If bytes(0) = 0 Then
                Return ""
            End If
        End If

        length = UBound(bytes)
        For index As Integer = 0 To length
            If bytes(index) = 0 Then
                ' ReDim Preserve builds a shorter copy held only by the local parameter, so the
                ' caller's array keeps its full length. Example: {65, 66, 0, 67} is cut to {65,
                ' 66} and decodes to "AB".
                ReDim Preserve bytes(index - 1)
                Exit For
            End If
        Next

        Return m_Encoding.GetString(bytes)
    End Function

    ''' <summary>
    ''' Encodes with the same code page, one byte per character. Nothing becomes an empty array, and
    ''' no terminating zero is added.
    ''' </summary>
    Public Function StringToBytesArray(ByVal value As String) As Byte()
        If value Is Nothing Then
            value = ""
        End If

        Return m_Encoding.GetBytes(value)
    End Function

    ''' <summary>
    ''' Refreshes status bar item 3 (session text and LED) and item 1 (user text and icon). Each
    ''' text is rewritten only when the new string differs. OLDSessione and OLDSR keep the last
    ''' session and request state, so the session text is rebuilt only when one of them changes.
    ''' </summary>
    Public Sub AggiornaStatusBar(ByVal Connessione As Boolean, ByVal Sessione As Short, ByVal RA As Short, ByVal UtenteCorrente As Short, ByVal TipoSess As Short)
        Dim StringaUtente As String
        StringaUtente = ""

        'if active a vnc session and disconnect from centralino 
        If Sessione < 0 Then
            ' A negative session value is shown with its number and an error LED and sets the main
            ' form's disconnect flag, once per distinct value.
            If OLDSessione <> Sessione Then
                If (fmainform.sbStatusBar.Items.Item(3).Text <> GetLocaleString(IDLingua, "str" & 1166) & " : " & GetLocaleString(IDLingua, "str" & 1843) & " (" & Sessione & ")") Then
                    fmainform.sbStatusBar.Items.Item(3).Text = GetLocaleString(IDLingua, "str" & 1166) & " : " & GetLocaleString(IDLingua, "str" & 1843) & " (" & Sessione & ")"
                    fmainform.sbStatusBar.Items.Item(3).Image = My.Resources.led_error
                End If
                fmainform.Disconnect_needed = True
                OLDSessione = Sessione
            End If
            ' In this branch, the user text comes from the current operator's level rather than
            ' from UtenteCorrente; levels 3 and 4 share one string.
            Select Case OperatoreCorrente.Livello
                Case CE64TLivelli.Livello0
                    StringaUtente = GetLocaleString(IDLingua, "str" & 1305)
                Case CE64TLivelli.Livello1
                    StringaUtente = GetLocaleString(IDLingua, "str" & 1306)
                Case CE64TLivelli.Livello2
                    StringaUtente = GetLocaleString(IDLingua, "str" & 1307)
                Case CE64TLivelli.Livello3, CE64TLivelli.Livello4
                    StringaUtente = GetLocaleString(IDLingua, "str" & 1289)
                Case Else
                    StringaUtente = ""
            End Select
        Else
            If Connessione = False Then
                If fmainform.sbStatusBar.Items.Item(3).Text <> "" Then
                    fmainform.sbStatusBar.Items.Item(3).Text = ""
                    fmainform.sbStatusBar.Items.Item(3).Image = Nothing
                End If
                ' Resetting to Short.MinValue makes the next connected call differ from the cache,
                ' since that path only sees a Sessione of 0 or more, so the session text is
                ' redrawn.
                OLDSessione = Short.MinValue
                OLDSR = Short.MinValue
                StringaUtente = ""
            Else
                If OLDSessione <> Sessione Or OLDSR <> StatoRichiesta Then
                    ' The sum is computed before concatenation: Sessione 7 gives 1709 and
                    ' therefore the key str1709.
                    If (fmainform.sbStatusBar.Items.Item(3).Text <> GetLocaleString(IDLingua, "str" & 1166) & " : " & GetLocaleString(IDLingua, "str" & 1702 + Sessione) & " (SR: " & StatoRichiesta & ")") Then
                        fmainform.sbStatusBar.Items.Item(3).Text = GetLocaleString(IDLingua, "str" & 1166) & " : " & GetLocaleString(IDLingua, "str" & 1702 + Sessione) & " (SR: " & StatoRichiesta & ")"
                        ' Sessions 7, 14 to 17 and 30 to 45 get the connected LED; all other
                        ' values get the not-connected one.
                        If Sessione = 7 Or (Sessione >= 14 And Sessione <= 17) Or (Sessione >= 30 And Sessione <= 45) Then
                            fmainform.sbStatusBar.Items.Item(3).Image = My.Resources.led_connected
                        Else
                            fmainform.sbStatusBar.Items.Item(3).Image = My.Resources.led_notconnected
                        End If
                    End If
                    OLDSessione = Sessione
                    OLDSR = StatoRichiesta
                End If
                ' A user value outside 0 to 3 leaves the text empty, so the session kind is then
                ' appended to an empty string.
                Select Case UtenteCorrente
                    Case 0
                        StringaUtente = GetLocaleString(IDLingua, "str" & 1305)
                    Case 1
                        StringaUtente = GetLocaleString(IDLingua, "str" & 1306)
                    Case 2
                        StringaUtente = GetLocaleString(IDLingua, "str" & 1307)
                    Case 3
                        StringaUtente = GetLocaleString(IDLingua, "str" & 1289)
                End Select
                ' TipoSess uses the TipoSessione values 0 to 2; any other value adds nothing.
                Select Case TipoSess
                    Case 0
                        StringaUtente = StringaUtente & " in " & GetLocaleString(IDLingua, "str" & 1881)
                    Case 1
                        StringaUtente = StringaUtente & " in " & GetLocaleString(IDLingua, "str" & 1832)
                    Case 2
                        StringaUtente = StringaUtente & " in " & GetLocaleString(IDLingua, "str" & 1882)
                End Select
            End If
        End If
        ' Only a changed user text rewrites item 1 and resets its icon.
        If fmainform.sbStatusBar.Items.Item(1).Text <> StringaUtente Then
            fmainform.sbStatusBar.Items.Item(1).Text = StringaUtente
            fmainform.sbStatusBar.Items.Item(1).Image = My.Resources.utente
        End If
    End Sub

    ''' <summary>
    ''' Enables the main form's buttons and menus from the connection flag and the session value.
    ''' Options are available only while disconnected and without valid LAN connection info, and the
    ''' port selector only while disconnected.
    ''' </summary>
    Public Sub AggiornaPulsantiEMenu(ByVal Connessione As Boolean, ByVal Sessione As Short, ByVal RA As Short)
        fmainform.cmdOption.Enabled = (Connessione = False) And (LclLanConnectionInfo.Valid = False)
        fmainform.cmbPort.Enabled = (Connessione = False)
        If (Connessione = True) Then
            Select Case Sessione
                ' Session 0 restores the idle buttons like a disconnection. Unlike the other
                ' values in this group, it neither resets communication nor marks the current unit
                ' as not connected.
                Case 0, 1, 4, 6, 8, 11, 13, 21, 22, 25, 26
                    If Sessione <> 0 Then frmMain.ResetComunicazione()

                    If CentraleCorrente IsNot Nothing And Sessione <> 0 Then
                        CentraleCorrente.Connessa = False
                    End If
                    fmainform.cmdMainConnect.Enabled = True
                    fmainform.cmdMainConnect.Text = GetLocaleString(IDLingua, "str" & 1700)
                    fmainform.VisualizzaGaugeBar(False)
                    fmainform.SetAllMenu(True)
                    fmainform.AbilitaMenu()
                    fmainform.cmdChSessione.Enabled = False
                    If frmEventi.Disponibile Then frmEventi.cmdEventi.Enabled = False
                    ' Session 4 with RA from 1 to 3 is handled in one of two ways. Without
                    ' auto-connect, it shows a message keyed 1939 + RA - 1 (RA 2 gives str1940)
                    ' and requests a disconnect. With auto-connect, the exit code becomes 64 + RA
                    ' (RA 2 gives 66) and the main form is closed.
                    If Sessione = 4 Then
                        If RA > 0 And RA <= 3 Then
                            If Not LclOptions.AutoConnect Then
                                MsgBox(GetLocaleString(IDLingua, "str" & 1939 + RA - 1), MsgBoxStyle.Critical)
                                frmMain.Disconnect_needed = True
                            Else
                                LclOptions.ExitCode = 64 + RA
                                frmMain.Disconnect_needed = True
                                frmMain.Close()
                            End If
                            Exit Select
                        End If
                    End If
                ' Only the connect button changes here; menus and the session button keep their
                ' previous state.
                Case 30, 31, 32, 33, 34, 35, 36, 37
                    fmainform.cmdMainConnect.Enabled = True
                    fmainform.cmdMainConnect.Text = GetLocaleString(IDLingua, "str" & 1701)
                ' Connect button disabled and menus turned off; sessions 18 and 19 do the same but
                ' leave the events button alone.
                Case 2
                    fmainform.cmdMainConnect.Enabled = False
                    fmainform.cmdMainConnect.Text = GetLocaleString(IDLingua, "str" & 1701)
                    fmainform.cmdChSessione.Enabled = False
                    If frmEventi.Disponibile Then frmEventi.cmdEventi.Enabled = False
                    fmainform.SetAllMenu(False)
                Case 18, 19
                    fmainform.cmdMainConnect.Enabled = False
                    fmainform.cmdMainConnect.Text = GetLocaleString(IDLingua, "str" & 1701)
                    fmainform.cmdChSessione.Enabled = False
                    fmainform.SetAllMenu(False)

                Case Else
                    fmainform.cmdMainConnect.Enabled = True
                    fmainform.cmdMainConnect.Text = GetLocaleString(IDLingua, "str" & 1701)
                    ' Menus, session change and the events button are enabled only while no action
                    ' is selected.
                    If (AzioneSelezionata = 0) Then
                        fmainform.cmdChSessione.Enabled = True
                        fmainform.SetAllMenu(True)
                        If frmEventi.Disponibile Then frmEventi.cmdEventi.Enabled = True
                    Else
                        fmainform.cmdChSessione.Enabled = False
                        fmainform.SetAllMenu(False)
                        If frmEventi.Disponibile Then frmEventi.cmdEventi.Enabled = False
                    End If
                    ' In session 7, status bar item 0 shows the connected icon while the current
                    ' unit reports Connessa. The icon is updated only when that flag differs from
                    ' the cached OLDCOnnessa.
                    If Sessione = 7 Then
                        If CentraleCorrente IsNot Nothing Then
                            If CentraleCorrente.Connessa <> OLDCOnnessa Then
                                If OLDCOnnessa Then
                                    fmainform.sbStatusBar.Items.Item(0).Image = Nothing
                                Else
                                    fmainform.sbStatusBar.Items.Item(0).Image = My.Resources.connected
                                End If
                                OLDCOnnessa = CentraleCorrente.Connessa
                            End If
                        End If
                    End If
            End Select

        Else
            ' Disconnected: reset communication and restore the same idle button state as the
            ' first group of sessions.
            frmMain.ResetComunicazione()
            If CentraleCorrente IsNot Nothing Then
                CentraleCorrente.Connessa = False
            End If
            fmainform.cmdMainConnect.Enabled = True
            fmainform.cmdMainConnect.Text = GetLocaleString(IDLingua, "str" & 1700)
            fmainform.VisualizzaGaugeBar(False)
            fmainform.SetAllMenu(True)
            fmainform.AbilitaMenu()
            fmainform.cmdChSessione.Enabled = False
            If frmEventi.Disponibile Then frmEventi.cmdEventi.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Shows the link state in status bar item 2 and reacts to error bits in RC. OldConn and OLDRC
    ''' hold the last values, so the LED and ON/OFF text change only on a transition, and RC alerts
    ''' fire only when RC differs from the previous call.
    ''' </summary>
    Public Sub VisualizzaStatoConnessione(ByVal Connessione As Boolean, ByVal RC As Short, ByRef lclForm As Form)
        '19/12/2001
        Dim RCL As Short
        If Connessione Then
            If fmainform.cmdChSessione.Text <> GetLocaleString(IDLingua, "str" & 8114) Then
                fmainform.cmdChSessione.Text = GetLocaleString(IDLingua, "str" & 8114)
            End If
            If fmainform.cmdOption.Text <> GetLocaleString(IDLingua, "str" & 8115) Then
                fmainform.cmdOption.Text = GetLocaleString(IDLingua, "str" & 8115)
            End If
            ' The connection has just come up: connected LED and "ON" text with the current RC.
            If Connessione <> OldConn Then
                If (fmainform.sbStatusBar.Items.Item(2).Image IsNot Nothing) Then
                    fmainform.sbStatusBar.Items.Item(2).Image = My.Resources.led_connected
                Else
                    fmainform.sbStatusBar.Items.Item(2).Image = My.Resources.led_connected
                End If

                If (fmainform.sbStatusBar.Items.Item(2).Text <> GetLocaleString(IDLingua, "str" & 1025) & " = ON (RC=" & RC & ")") Then
                    fmainform.sbStatusBar.Items.Item(2).Text = GetLocaleString(IDLingua, "str" & 1025) & " = ON (RC=" & RC & ")"
                End If
                OldConn = Connessione
            End If

            ' Bits 1 to 7 of a new RC are checked in order. Bit 0 is never tested, so RC = 1
            ' raises nothing.
            If RC <> OLDRC Then
                If (fmainform.sbStatusBar.Items.Item(2).Text <> GetLocaleString(IDLingua, "str" & 1025) & " = ON (RC=" & RC & ")") Then
                    fmainform.sbStatusBar.Items.Item(2).Text = GetLocaleString(IDLingua, "str" & 1025) & " = ON (RC=" & RC & ")"
                End If
                OLDRC = RC
                RCL = 1
                Do
                    ' Example without auto-connect: RC = 6 has bits 1 and 2 set. Only the message
                    ' for bit 1 (key str1889) is shown, the active operator code flag is cleared
                    ' and the loop stops. With auto-connect, the exit code is set to RC itself and
                    ' the main form is asked to close.
                    If (RC And Math.Pow(2, RCL)) = Math.Pow(2, RCL) Then
                        If (LclOptions.AutoConnect = True) Then
                            LclOptions.ExitCode = RC
                            frmMain.Disconnect_needed = True
                            frmMain.Close()
                        Else
                            MsgBox(GetLocaleString(IDLingua, "str" & 1888 + RCL), MsgBoxStyle.Critical)
                            CodiceOperatoreAttivo = False
                            Exit Do
                        End If
                    End If
                    RCL = RCL + 1
                Loop While (RCL <= 7)
            End If
            ' While connected, the options button and the serial port settings are locked.
            fmainform.cmdOption.Enabled = False
            fmainform.cmbPort.Enabled = False
            fmainform.cmbBps.Enabled = False
        Else
            If fmainform.cmdChSessione.Text <> GetLocaleString(IDLingua, "str" & 8114) Then
                fmainform.cmdChSessione.Text = GetLocaleString(IDLingua, "str" & 8114)
            End If
            If fmainform.cmdOption.Text <> GetLocaleString(IDLingua, "str" & 8115) Then
                fmainform.cmdOption.Text = GetLocaleString(IDLingua, "str" & 8115)
            End If
            ' The connection has just gone down: not-connected LED and "OFF" text.
            If Connessione <> OldConn Then
                If (fmainform.sbStatusBar.Items.Item(2).Image IsNot Nothing) Then
                    fmainform.sbStatusBar.Items.Item(2).Image = My.Resources.led_notconnected
                Else
                    fmainform.sbStatusBar.Items.Item(2).Image = My.Resources.led_notconnected
                End If
                If (fmainform.sbStatusBar.Items.Item(2).Text <> GetLocaleString(IDLingua, "str" & 1025) & " = OFF (RC=" & RC & ")") Then
                    fmainform.sbStatusBar.Items.Item(2).Text = GetLocaleString(IDLingua, "str" & 1025) & " = OFF (RC=" & RC & ")"
                End If
                OldConn = Connessione
            End If
            ' The serial settings are unlocked and the session button is switched off. Options
            ' stay disabled while LAN connection info is valid.
            fmainform.cmdOption.Enabled = (LclLanConnectionInfo.Valid = False)
            fmainform.cmbPort.Enabled = True
            fmainform.cmbBps.Enabled = True
            If fmainform.cmdChSessione.Enabled = True Then fmainform.cmdChSessione.Enabled = False
            ' RC is recorded without any alert while disconnected, so reconnecting with the same
            ' RC shows no alert again.
            If RC <> OLDRC Then
                OLDRC = RC
            End If
        End If
    End Sub

End Module
