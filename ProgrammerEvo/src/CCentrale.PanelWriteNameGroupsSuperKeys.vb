' Serializes parts of the panel's configuration into small binary .dat files under NEW_DRV_PATH,
' one file per call, deleting any earlier copy first. Each writer follows the same path: it looks
' up objects in the class's keyed collections (lines, outputs, partitions, keyboards, users and
' others), packs names or bit flags into fixed byte positions, and writes them with FilePut after
' an operation code in byte 1. The methods share the class fields CodOp and, in some of them,
' NumRK or LenFileAttesa, so each call overwrites the values left by the one before.
Imports Microsoft.VisualBasic.Compatibility
Imports ProtocolloTelegestione
Imports CE64Repository
Imports RemoteInterface.DipSwitchDX
Imports CE64DipSwitch.HWSupportListLive
Partial Friend Class CCentrale

    ''' <summary>
    ''' Writes one group of eight names for an object class: byte 1 holds CodOp, byte 2 Classe, byte
    ''' 3 nGruppo, then eight 16-character slots. Group n covers zero-based objects 8n to 8n+7. A
    ''' slot stays blank when its index passes the class maximum or no object is found. Classes 3, 6
    ''' and 11 to 15 write no name slots.
    ''' </summary>
    Public Sub ScriviNomiShort(ByVal Classe As Byte, ByVal nGruppo As Byte)


        Dim i As Short
        Dim j As Short
        Dim k As Short
        Dim Filename As String
        Dim hdlFile As Short
        Dim valflags As Byte
        Dim StatIDX As Byte
        Dim app As CLinea
        Dim Uscita As CUscita
        Dim SearchableName As VB6.FixedLengthString
        Dim SuperTasto As CTastiera
        Dim Azione As CAzione
        Dim Partizione As CPartizione
        Dim Canale As CCanale
        Dim MPE As CModuloEsterno
        Dim Utente As CUtente
        Dim MIO As CModuloInOut
        Dim Conn As CConnessione
        Dim Ins As CInseritore
        '
        Filename = ""
        ' The buffer is reset to spaces before each slot, so a missing object leaves a blank slot
        ' rather than the previous object's name.
        SearchableName = New VB6.FixedLengthString(16)
        '
        hdlFile = FreeFile()
        '
        CodOp = &HB
        ' The header is 3 bytes and the eight slots take 16 characters each, 131 positions in all.
        ' NumRK holds 130, one less than that count, which matches the length-minus-one rule used
        ' for LenFileAttesa elsewhere.
        NumRK = &H82 ' 130
        '
        j = 3
        '
        Select Case Classe
            ' Some classes share a file name (1 and 7, 2 and 4, and 8, 10, 17 and 18). Because the
            ' file is deleted before each write, a later call for any of them replaces the earlier
            ' one's file.
            Case 0
                Filename = NEW_DRV_PATH & "NomiLinee.dat"
            Case 1, 7
                Filename = NEW_DRV_PATH & "NomiUAT.dat"
            Case 2, 4
                Filename = NEW_DRV_PATH & "NomiParca.dat"
            Case 9
                Filename = NEW_DRV_PATH & "NomiCoModIn.dat"
            Case 5
                Filename = NEW_DRV_PATH & "NomiConn.dat"
            Case 8, 10, 17, 18
                Filename = NEW_DRV_PATH & "NomiAltro.dat"
            Case 16
                Filename = NEW_DRV_PATH & "NomiGenUsr.dat"
        End Select
        '
        If IO.File.Exists(Filename) Then IO.File.Delete(Filename)
        '
        FileOpen(hdlFile, Filename, OpenMode.Binary, OpenAccess.Default, OpenShare.Default, -1)
        ' In Binary mode the record number is a 1-based byte position. The header fills bytes 1 to
        ' 3, and slot i starts at byte 16*i + 4, so slot 7 starts at byte 116.
        FilePut(hdlFile, CodOp, 1)
        FilePut(hdlFile, Classe, 2)
        FilePut(hdlFile, nGruppo, 3)
        j = 4

        Select Case Classe
            Case 0
                ' linee
                For i = 0 To 7
                    SearchableName.Value = Space(16)
                    ' Example: nGruppo 2 and i 3 give StatIDX 19, which is looked up as key "L20"
                    ' because line keys are one-based. An nGruppo above 31 pushes the sum past
                    ' 255, and CByte throws.
                    StatIDX = CByte(i + nGruppo * 8)
                    '
                    If StatIDX <= NMAX_LINEE - 1 Then
                        app = CType(mLinee.Item("L" & VB6.Format(StatIDX + 1, "00")), CLinea)
                        If Not app Is Nothing Then
                            ' Appending 16 spaces and taking the first 16 characters both pads and
                            ' truncates. "Ingresso" gets 8 trailing spaces, while a 20-character
                            ' name keeps only its first 16.
                            SearchableName.Value = Left(Trim(app.Nome) & Space(16), 16)
                        End If
                    End If
                    FilePut(hdlFile, SearchableName.Value, 16 * i + j)
                Next i
                app = Nothing
            Case 1
                ' uscite
                For i = 0 To 7
                    SearchableName.Value = Space(16)
                    StatIDX = CByte(i + nGruppo * 8)
                    '
                    If StatIDX <= NMAX_USCITE - 1 Then
                        ' Outputs use the same one-based scheme, "U" plus two digits, so StatIDX 0
                        ' is "U01".
                        Uscita = CType(mUscite.Item("U" & VB6.Format(StatIDX + 1, "00")), CUscita)
                        If Not Uscita Is Nothing Then
                            SearchableName.Value = Left(Trim(Uscita.Nome) & Space(16), 16)
                        End If
                    End If
                    FilePut(hdlFile, SearchableName.Value, 16 * i + j)
                Next i
                Uscita = Nothing
            Case 2
                ' partizioni
                For i = 0 To 7
                    SearchableName.Value = Space(16)
                    StatIDX = CByte(i + nGruppo * 8)
                    '
                    If StatIDX <= NMAX_PARTIZIONI - 1 Then
                        ' Partition keys are also one-based: "P" plus two digits of StatIDX + 1.
                        Partizione = mPartizioni.Item("P" & VB6.Format((StatIDX + 1), "00"))
                        If Not Partizione Is Nothing Then
                            SearchableName.Value = Left(Trim(Partizione.Nome) & Space(16), 16)
                        End If
                    End If
                    FilePut(hdlFile, SearchableName.Value, 16 * i + j)
                Next i
                Partizione = Nothing
            Case 3
            Case 4
                ' canali
                For i = 0 To 7
                    StatIDX = CByte(i + nGruppo * 8)
                    SearchableName.Value = Space(16)
                    If StatIDX <= NMAX_CANALI - 1 Then
                        ' Channel names come from the module at fmainform.IndirizzoModulo, which
                        ' is fetched again on each pass. Only a combinator, handled as CCTBUS,
                        ' supplies a Canali collection, and that module's own NMAX_CANALI limits
                        ' the index further.
                        MPE = GetMPE(CInt(fmainform.IndirizzoModulo))
                        If Not MPE Is Nothing Then
                            If MPE.IsCombinatore Then
                                If StatIDX < CType(MPE, CCTBUS).NMAX_CANALI Then
                                    ' Channel keys are "N" plus two digits of StatIDX + 1; for
                                    ' example, StatIDX 0 looks up "N01".
                                    Canale = CType(CType(MPE, CCTBUS).Canali.Item("N" & (StatIDX + 1).ToString("00")), CCanale)
                                    If Not Canale Is Nothing Then
                                        SearchableName.Value = Left(Trim(Canale.Nome) & Space(16), 16)
                                        Canale = Nothing
                                    End If
                                End If
                            End If
                            MPE = Nothing
                        End If
                    End If
                    FilePut(hdlFile, SearchableName.Value, 16 * i + j)
                Next
            Case 5
                ' connessioni
                For i = 0 To 7
                    SearchableName.Value = Space(16)
                    StatIDX = CByte(i + nGruppo * 8)
                    If StatIDX <= NMAX_CONN - 1 Then
                        ' Connections go through the same module and combinator checks as
                        ' channels. They are keyed "R" plus two digits of StatIDX + 1 and bounded
                        ' by the module's NMAX_CONN.
                        MPE = GetMPE(CInt(fmainform.IndirizzoModulo))
                        If Not MPE Is Nothing Then
                            If MPE.IsCombinatore Then

                                If StatIDX < CType(MPE, CCTBUS).NMAX_CONN Then
                                    Conn = CType(CType(MPE, CCTBUS).Connessioni.Item("R" & (StatIDX + 1).ToString("00")), CConnessione)
                                    If Not Conn Is Nothing Then
                                        SearchableName.Value = Left(Trim(Conn.Nome) & Space(16), 16)
                                    End If
                                End If
                            End If
                        End If
                    End If
                    FilePut(hdlFile, SearchableName.Value, 16 * i + j)
                Next
                Conn = Nothing
            Case 6
                ' Gateways
            Case 7
                ' tastiere
                For i = 0 To 7
                    SearchableName.Value = Space(16)
                    StatIDX = CByte(i + nGruppo * 8)
                    If StatIDX <= NMAX_TASTIERE - 1 Then
                        ' Keyboard keys use the zero-based index itself, so StatIDX 0 looks up
                        ' "T00". ScriviSuperTasti builds its keyboard key the same way from NKeyb.
                        SuperTasto = CType(mTastiere.Item("T" & VB6.Format(StatIDX, "00")), CTastiera)
                        If Not SuperTasto Is Nothing Then
                            SearchableName.Value = Left(Trim(SuperTasto.Nome) & Space(16), 16)
                        End If
                    End If
                    FilePut(hdlFile, SearchableName.Value, 16 * i + j)
                Next
                SuperTasto = Nothing
            Case 8
                ' inseritori
                For i = 0 To 7
                    SearchableName.Value = Space(16)
                    StatIDX = CByte(i + nGruppo * 8)
                    '
                    If StatIDX <= NMAX_INSERITORI - 1 Then
                        ' Inseritori keys are zero-based as well: "C" plus two digits of StatIDX.
                        Ins = mInseritori.Item("C" & VB6.Format(StatIDX, "00"))
                        If Not Ins Is Nothing Then
                            SearchableName.Value = Left(Trim(Ins.Nome) & Space(16), 16)
                        End If
                    End If
                    FilePut(hdlFile, SearchableName.Value, 16 * i + j)
                Next i
                Ins = Nothing
            Case 9
                ' moduli di I-O input
                For i = 0 To 7
                    StatIDX = CByte(i + nGruppo * 8)
                    SearchableName.Value = Space(16)
                    '
                    If StatIDX <= NMAX_MODULI_INPUT - 1 Then
                        ' Input module keys are zero-based: "I" plus two digits of StatIDX.
                        MIO = mModuliInput.Item("I" & VB6.Format(StatIDX, "00"))
                        If Not MIO Is Nothing Then
                            SearchableName.Value = Left(Trim(MIO.Nome) & Space(16), 16)
                        End If
                    End If
                    FilePut(hdlFile, SearchableName.Value, 16 * i + j)
                Next i
                MIO = Nothing
            Case 10
                ' moduli di I-O output
                For i = 0 To 7
                    SearchableName.Value = Space(16)
                    StatIDX = CByte(i + nGruppo * 8)
                    '
                    If StatIDX <= NMAX_MODULI_OUTPUT - 1 Then
                        ' If the lookup throws, it is treated as a missing output module. The slot
                        ' stays blank, and the rest of the file is still written.
                        Try
                            MIO = mModuliOutput.Item("O" & VB6.Format(StatIDX, "00"))
                        Catch ex As Exception
                            MIO = Nothing
                        End Try
                        If Not MIO Is Nothing Then
                            SearchableName.Value = Left(Trim(MIO.Nome) & Space(16), 16)
                        End If
                    End If
                    FilePut(hdlFile, SearchableName.Value, 16 * i + j)
                Next i
                MIO = Nothing
            Case 11
                ' periferiche
            Case 12
                ' sonde
            Case 13
                ' (non usato)
            Case 14
                ' periferiche
            Case 15
                ' (non usato)
            Case 16
                ' utenti
                For i = 0 To 7
                    SearchableName.Value = Space(16)
                    StatIDX = CByte(i + nGruppo * 8)
                    '
                    If StatIDX <= NMAX_UTENTI - 1 Then
                        ' User keys carry a two-letter prefix and are one-based, so StatIDX 0
                        ' looks up "XU01".
                        Utente = mUtenti.Item("XU" & VB6.Format((StatIDX + 1), "00"))
                        If Not Utente Is Nothing Then
                            SearchableName.Value = Left(Trim(Utente.Nome) & Space(16), 16)
                        End If
                    End If
                    FilePut(hdlFile, SearchableName.Value, 16 * i + j)
                Next i
                Utente = Nothing
            Case 17
                ' moduli espansione M-Bus
                For i = 0 To 7
                    SearchableName.Value = Space(16)
                    StatIDX = CByte(i + nGruppo * 8)
                    '
                    If StatIDX <= NMAX_MPE - 1 Then
                        ' Expansion modules are fetched by their zero-based index through GetMPE,
                        ' not by a collection key.
                        MPE = Me.GetMPE(StatIDX)
                        If Not MPE Is Nothing Then
                            SearchableName.Value = Left(Trim(MPE.Nome) & Space(16), 16)
                        End If
                    End If
                    FilePut(hdlFile, SearchableName.Value, 16 * i + j)
                Next
                MPE = Nothing
            Case 18
                ' azioni
                For i = 0 To 7
                    SearchableName.Value = Space(16)
                    StatIDX = CByte(i + nGruppo * 8)
                    '
                    If StatIDX <= NMAX_AZIONI - 1 Then
                        ' Action keys have a fixed "1" after the "Z", followed by two one-based
                        ' digits; for example, StatIDX 4 gives "Z105".
                        Azione = mAzioni.Item("Z" & VB6.Format(1, "0") & VB6.Format((StatIDX + 1), "00"))
                        If Not Azione Is Nothing Then
                            SearchableName.Value = Left(Trim(Azione.Nome) & Space(16), 16)
                        End If
                    End If
                    FilePut(hdlFile, SearchableName.Value, 16 * i + j)
                Next i
                Azione = Nothing
        End Select


        FileClose(hdlFile)

    End Sub
    ''' <summary>
    ''' Packs four line bitmaps (defined, excluded, in test, enabled) into StatoLinee.dat, with one
    ''' bit per line and eight lines per byte. It then sets LenFileAttesa to the file length minus
    ''' one.
    ''' </summary>
    Public Sub ScriviStatoLinee()

        Dim i As Short
        Dim j As Short
        Dim k As Long
        Dim Filename As String
        Dim hdlFile As Short

        Dim CountLines As Short
        Dim StatusIndex As Short
        Dim ObjectIndex As Short
        Dim ValFlag As Long

        'General Line
        Dim ArrayGeneral(8) As Byte

        'Enabled Line
        Dim ArrayEnabled(8) As Byte
        'Excluded Line
        Dim ArrayExcluded(8) As Byte
        'In Test Line
        Dim ArrayInTest(8) As Byte
        '
        CodOp = &H71
        NumRK = &H20 ' 32
        '
        For i = 0 To 8
            ArrayGeneral(i) = &H0
            ArrayEnabled(i) = &H0
            ArrayExcluded(i) = &H0
            ArrayInTest(i) = &H0
        Next i
        '
        Dim App As CLinea

        Dim NumLinee As Short = NMAX_LINEE - 1
        '
        For CountLines = 0 To NumLinee
            App = Nothing
            ' mLinee is indexed here by position, not by key. The bit a line receives therefore
            ' comes from its position in the collection.
            App = mLinee.Item(CountLines + 1)
            If Not App Is Nothing Then
                '
                ObjectIndex = CShort(CountLines Mod 8) ' se count =23: 23/8=2;23 Mod 8=7 terzo Byte
                ' Example: CountLines 23 (the 24th line) gives StatusIndex 3 and ObjectIndex 7, so
                ' the bit value is 128. CountLines 0 gives byte 1, bit value 1.
                StatusIndex = CShort(CountLines \ 8) + 1 ' quarto byte dello stato
                ValFlag = CLng(2 ^ ObjectIndex)
                If ObjectIndex = 7 Then
                    ValFlag = 128
                End If
                '
                If App.Esclusa Then
                    ' Each flag is either ORed in or masked out, so the result for a line depends
                    ' only on its own properties. No earlier value in the byte affects that line's
                    ' bit.
                    ArrayExcluded(StatusIndex) = CByte(ArrayExcluded(StatusIndex) Or ValFlag)
                Else
                    ArrayExcluded(StatusIndex) = CByte(ArrayExcluded(StatusIndex) And Not (ValFlag))
                End If
                If App.Definita Then
                    ArrayGeneral(StatusIndex) = CByte(ArrayGeneral(StatusIndex) Or ValFlag)
                Else
                    ArrayGeneral(StatusIndex) = CByte(ArrayGeneral(StatusIndex) And Not (ValFlag))
                End If
                If App.InTest Then
                    ArrayInTest(StatusIndex) = CByte(ArrayInTest(StatusIndex) Or ValFlag)
                Else
                    ArrayInTest(StatusIndex) = CByte(ArrayInTest(StatusIndex) And Not (ValFlag))
                End If
                '
                ArrayEnabled(StatusIndex) = 0
            End If
        Next
        App = Nothing
        '
        hdlFile = FreeFile()
        Filename = NEW_DRV_PATH & "StatoLinee.dat"
        '
        If IO.File.Exists(Filename) Then IO.File.Delete(Filename)
        '
        FileOpen(hdlFile, Filename, OpenMode.Binary, OpenAccess.Default, OpenShare.Default, -1)
        ' Layout: byte 1 is &H71, followed by four 8-byte blocks. Defined lines are at positions 2
        ' to 9, excluded at 10 to 17, in test at 18 to 25 and enabled at 26 to 33.
        FilePut(hdlFile, CodOp, 1)
        'codice operazione
        '
        ' general lines
        FilePut(hdlFile, ArrayGeneral(2), 2)
        FilePut(hdlFile, ArrayGeneral(1), 3)
        FilePut(hdlFile, ArrayGeneral(4), 4)
        FilePut(hdlFile, ArrayGeneral(3), 5)
        FilePut(hdlFile, ArrayGeneral(6), 6)
        FilePut(hdlFile, ArrayGeneral(5), 7)
        FilePut(hdlFile, ArrayGeneral(8), 8)
        FilePut(hdlFile, ArrayGeneral(7), 9)
        ' excluded lines
        FilePut(hdlFile, ArrayExcluded(2), 10)
        FilePut(hdlFile, ArrayExcluded(1), 11)
        FilePut(hdlFile, ArrayExcluded(4), 12)
        FilePut(hdlFile, ArrayExcluded(3), 13)
        FilePut(hdlFile, ArrayExcluded(6), 14)
        FilePut(hdlFile, ArrayExcluded(5), 15)
        FilePut(hdlFile, ArrayExcluded(8), 16)
        FilePut(hdlFile, ArrayExcluded(7), 17)
        ' intestline lines
        FilePut(hdlFile, ArrayInTest(2), 18)
        FilePut(hdlFile, ArrayInTest(1), 19)
        FilePut(hdlFile, ArrayInTest(4), 20)
        FilePut(hdlFile, ArrayInTest(3), 21)
        FilePut(hdlFile, ArrayInTest(6), 22)
        FilePut(hdlFile, ArrayInTest(5), 23)
        FilePut(hdlFile, ArrayInTest(8), 24)
        FilePut(hdlFile, ArrayInTest(7), 25)
        ' enabled lines
        FilePut(hdlFile, ArrayEnabled(2), 26)
        FilePut(hdlFile, ArrayEnabled(1), 27)
        FilePut(hdlFile, ArrayEnabled(4), 28)
        FilePut(hdlFile, ArrayEnabled(3), 29)
        FilePut(hdlFile, ArrayEnabled(6), 30)
        FilePut(hdlFile, ArrayEnabled(5), 31)
        FilePut(hdlFile, ArrayEnabled(8), 32)
        FilePut(hdlFile, ArrayEnabled(7), 33)
        '
        FileClose(hdlFile)
        ' A 33-byte file gives LenFileAttesa 32, the same value stored in NumRK (&H20).
        LenFileAttesa = CShort(FileLen(Filename) - 1)
    End Sub


    ''' <summary>
    ''' Writes Partizione.dat for the zero-based partition NPart. The file records which lines of
    ''' that partition's area belong to it, which dependent areas share it, and its option byte. The
    ''' function returns True even when partition key "P" plus NPart + 1 is missing, in which case
    ''' no file is written.
    ''' </summary>
    Public Function ScriviPartizioneNP(ByRef filename As String, ByVal NPart As Integer, Optional ByVal par2 As Integer = 0) As Boolean


        Dim i As Short
        Dim j As Short
        Dim k As Short
        Dim flagBIT As Byte
        Dim exitsub As Byte
        Dim valmaskpart As Long
        Dim hdlFile As Short
        Dim NomeFile As String
        Dim Partizione As CPartizione
        Dim Linea As CLinea
        Dim Area As CArea
        Dim ValFlag As Byte
        Dim ValFlagArea As Byte
        Dim X As Byte
        Dim BitLinee(8) As Byte
        Dim BitAree As Byte
        Dim BitOpt As Byte
        '
        Partizione = CType(mPartizioni.Item("P" & VB6.Format(CByte(NPart) + 1, "00")), CPartizione)

        If Not Partizione Is Nothing Then
            '
            valmaskpart = CLng(2 ^ NPart)
            '

            ' Mettiamo i bit delle linee
            For Each Linea In mLinee
                j = CShort((Linea.Numero - 1) \ 8 + 1) ' quarto byte dello stato
                k = CShort((Linea.Numero - 1) Mod 8) ' se count =23: 23/8=2;23 Mod 8=7 terzo Byte
                If k = 7 Then
                    ValFlag = 128
                Else
                    ValFlag = CByte(2 ^ (k))
                End If
                '
                If Linea.Numero <> 65 Then
                    If Linea.Area = Partizione.Area Then
                        If (Linea.Partizione And valmaskpart) = valmaskpart Then
                            ' An index past the end of BitLinee is swallowed here, so such a line
                            ' contributes no bit and the loop continues.
                            Try
                                BitLinee(j) = BitLinee(j) Or ValFlag
                            Catch ex As Exception
                            End Try
                        Else
                            Try
                                BitLinee(j) = BitLinee(j) And Not ValFlag
                            Catch ex As Exception
                            End Try
                        End If
                    End If
                End If
            Next
            ' Mettiamo i bit delle Aree
            For Each Area In mAree
                j = CShort((Area.Numero - 1) \ 8 + 1) ' quarto byte dello stato
                k = CShort((Area.Numero - 1) Mod 8) '  se count =23: 23/8=2;23 Mod 8=7 terzo Byte
                If k = 7 Then
                    ValFlag = 128
                Else
                    ValFlag = CByte(2 ^ (k))
                End If
                '
                If Area.Dipendenza Then
                    If (Area.PartAreaCom And valmaskpart) = valmaskpart Then
                        BitAree = BitAree Or ValFlag
                    Else
                        BitAree = BitAree And Not ValFlag
                    End If
                End If
            Next
            '
            hdlFile = FreeFile()
            NomeFile = NEW_DRV_PATH & "Partizione.dat"
            If IO.File.Exists(NomeFile) Then IO.File.Delete(NomeFile)
            '
            CodOp = 120
            '
            FileOpen(hdlFile, NomeFile, OpenMode.Binary, OpenAccess.Default, OpenShare.Default, -1)
            ' Layout: byte 1 is 120 and byte 2 is NPart. Line bytes start at byte 3, area bytes
            ' start at byte 11, and the option byte comes right after the area bytes.
            FilePut(hdlFile, CodOp, 1)
            FilePut(hdlFile, CByte(NPart), 2)
            j = 2
            For i = 1 To NBYTE_LINEE
                FilePut(hdlFile, BitLinee(i), j + i)
            Next i
            ' Area bytes start at a fixed position 11. That position directly follows the line
            ' block when NBYTE_LINEE is 8 (bytes 3 to 10).
            j = 10
            For i = 1 To NBYTE_AREE
                ' The same BitAree value is written into every one of the NBYTE_AREE area
                ' positions.
                FilePut(hdlFile, BitAree, j + i)
            Next i
            j = j + NBYTE_AREE
            BitOpt = Partizione.OptPart
            ' With one area byte, the option byte Partizione.OptPart lands at position 12.
            FilePut(hdlFile, BitOpt, j + 1)
            FileClose(hdlFile)
        End If
        Partizione = Nothing

        ScriviPartizioneNP = True
    End Function



    ''' <summary>
    ''' Writes ModPro.dat for super key NSuperKey of keyboard NKeyb. It records the key's two
    ''' actions with their targets, the users allowed to use it and one extra user flag, and it
    ''' returns the file's path through filename. When keyboard key "T" plus NKeyb is missing, it
    ''' returns False, sets LenFileAttesa to 0 and writes no file.
    ''' </summary>
    Public Function ScriviSuperTasti(ByRef filename As String, ByVal NKeyb As Byte, ByVal NSuperKey As Byte) As Boolean
        Dim i As Short
        Dim j As Short
        Dim k As Short
        Dim flagBIT As Byte
        Dim valmaskpart As Long
        Dim hdlFile As Short
        Dim Tastiera As CTastiera
        Dim Partizione As CPartizione
        Dim ValFlag As Byte
        Dim X As Byte

        '
        Tastiera = CType(mTastiere.Item("T" & VB6.Format(NKeyb, "00")), CTastiera)
        If Not Tastiera Is Nothing Then

            '
            'Crea File
            '==============================================================
            hdlFile = FreeFile()
            filename = NEW_DRV_PATH & "ModPro.dat"
            If IO.File.Exists(filename) Then IO.File.Delete(filename)
            '
            CodOp = 125
            FileOpen(hdlFile, filename, OpenMode.Binary, OpenAccess.Default, OpenShare.Default, -1)
            ' Finally closes the file even when a CByte conversion throws. The exception still
            ' propagates, so neither the return value nor LenFileAttesa is set on that path.
            Try
            FilePut(hdlFile, CodOp, 1) 'codice operazione

            FilePut(hdlFile, NKeyb, 2)
            FilePut(hdlFile, NSuperKey, 3)


            'Prepara Bytes
            '=======================================================
            'Superkey presa
            X = CByte(Tastiera.Supertasto(NSuperKey) And 7)
            'Se presa partizionamento allora
            Select Case Tastiera.Supertasto(NSuperKey)

                Case 1, 2, 3
                    ' PartTotSuper keeps the first-action flags in bits 0 up to NMAX_SUPERTASTI -
                    ' 1. The second-action flags sit above them, which is why NMAX_SUPERTASTI is
                    ' added when testing the second action.
                    If (Tastiera.PartTotSuper And (2 ^ NSuperKey)) Then
                        X = X Or 8 '&H8
                    End If
                    '
                    'Gestione Memoria Lunga per Partizioni
                    '
                    j = CByte(Tastiera.UscitaTasto(NSuperKey) And &HFF)
                    FilePut(hdlFile, j, 5)

                    If NMAX_PARTIZIONI > 8 Then
                        j = CByte((Tastiera.UscitaTasto(NSuperKey) And &HFF00) \ 256)
                    Else
                        j = 0
                    End If
                    FilePut(hdlFile, j, 6)
                    '
                Case 4, 5, 6
                    '
                    'Gestione Memoria Lunga per Utenti
                    '
                    j = CByte(Tastiera.UscitaTasto(NSuperKey) - 1)
                    FilePut(hdlFile, j, 5)
                    j = 0
                    FilePut(hdlFile, j, 6)
                Case Else
                    ' Any other type writes its raw target value, with byte 6 zero. A value above
                    ' 255 makes CByte throw.
                    j = CByte(Tastiera.UscitaTasto(NSuperKey))
                    FilePut(hdlFile, j, 5)
                    j = 0
                    FilePut(hdlFile, j, 6)
            End Select
            'seconda azione tasto
            X = CByte(X Or (Tastiera.SecondaAzioneTasto(NSuperKey) And 7) * 16)

            'Se presa partizionamento allora
            Select Case Tastiera.SecondaAzioneTasto(NSuperKey)

                Case 1, 2, 3
                    If (Tastiera.PartTotSuper And (2 ^ (NSuperKey + NMAX_SUPERTASTI))) Then
                        X = X Or 128 '&H80
                    End If
                    '
                    'Gestione Memoria Lunga per Partizioni
                    '
                    j = CByte(Tastiera.SecondaUscitaTasto(NSuperKey) And &HFF)
                    ' The second action's target fills positions 7 and 8, using the same per-type
                    ' rules as positions 5 and 6.
                    FilePut(hdlFile, j, 7)

                    If NMAX_PARTIZIONI > 8 Then
                        j = CByte((Tastiera.SecondaUscitaTasto(NSuperKey) And &HFF00) \ 256)
                    Else
                        j = 0
                    End If
                    FilePut(hdlFile, j, 8)
                    '
                Case 4, 5, 6
                    '
                    'Gestione Memoria Lunga per Utenti
                    '
                    j = CByte(Tastiera.SecondaUscitaTasto(NSuperKey) - 1)
                    FilePut(hdlFile, j, 7)
                    j = 0
                    FilePut(hdlFile, j, 8)
                Case Else
                    j = CByte(Tastiera.SecondaUscitaTasto(NSuperKey))
                    FilePut(hdlFile, j, 7)
                    j = 0
                    FilePut(hdlFile, j, 8)
            End Select
            FilePut(hdlFile, CByte(X), 4)

            'Preparazione degli Utenti autorizzati.
            '
            j = 8
            For i = 1 To NBYTE_UTENTI
                ' The authorization mask is written low byte first from position 9. Mask &H0102
                ' writes 2 at byte 9 and 1 at byte 10.
                X = CByte((Tastiera.AbilitazioneSuperTasti(NSuperKey) \ 2 ^ ((i - 1) * 8)) And 255)
                FilePut(hdlFile, X, i + j)
            Next i
            j = j + NBYTE_UTENTI + 1
            '
            X = 0
            ' The final byte, at position 9 + NBYTE_UTENTI, is 1 when bit NMAX_UTENTI_PROTOCOLLO
            ' of the mask is set and 0 otherwise.
            If (Tastiera.AbilitazioneSuperTasti(NSuperKey) And (2 ^ NMAX_UTENTI_PROTOCOLLO)) = (2 ^ NMAX_UTENTI_PROTOCOLLO) Then
                X = 1
            End If
            FilePut(hdlFile, X, j)
            '
            Finally
                FileClose(hdlFile)
            End Try
            ScriviSuperTasti = True
            '
            LenFileAttesa = CShort(FileLen(filename) - 1)
        Else
            ' No file is created on this path, so LenFileAttesa is cleared rather than left over
            ' from a previous call.
            ScriviSuperTasti = False
            LenFileAttesa = 0
        End If
        Tastiera = Nothing
        '
    End Function

End Class
