' Partial CCentrale methods that load binary files read from the panel into the in-memory
' configuration: keyboard super-keys, I/O module terminals, audio modules, clock and changeover
' times, one user, and one page of scheduled area actions. Each method opens its file with
' FreeFile/FileOpen in Binary mode and reads a common header, NumRK at byte 1 and CodOp at byte 3,
' into shared class fields. It then reads further bytes by absolute 1-based position and unpacks
' bit fields into objects looked up in the class collections. Each call overwrites NumRK and
' CodOp. Most methods skip an object the lookup returns as Nothing.
Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic.Compatibility
Partial Friend Class CCentrale

    ''' <summary>
    ''' Loads the settings of one key (PartAppo) on one keyboard from ModPro.dat: first and second
    ''' action codes, their outputs, their bits in PartTotSuper, and the per-user enable mask. The
    ''' Finally block closes the handle even if a read throws.
    ''' </summary>
    Public Sub AggiornaSupertasti()
        Dim hNewFile As Short
        Dim FileLen As Short, AppJ As Short
        Dim nomefile As String
        Dim NMorsetto As Byte, ByteAppo As Byte, PartAppo As Byte
        Dim abiSecAzioneAl As Byte, AbiSecAzione As Byte
        Dim nSecArea As Short
        Dim AppX As Byte

        hNewFile = FreeFile()
        nomefile = NEW_DRV_PATH & "ModPro.dat"
        FileOpen(hNewFile, nomefile, OpenMode.Binary, OpenAccess.Default)
        Try
        If Err.Number = 0 Then
            FileGet(hNewFile, NumRK, 1)
            FileGet(hNewFile, CodOp, 3)
            FileGet(hNewFile, NMorsetto, 4)
            FileGet(hNewFile, PartAppo, 5)
            ' The keyboard collection is 1-based, so terminal byte 0 selects item 1. The result is
            ' used without a Nothing check.
            LclTastiera = mTastiere.Item(NMorsetto + 1)

            ' Byte 6 packs bits 0-2 as the first action, bit 3 as its enable, bits 4-6 as the
            ' second action and bit 7 as its enable. For example, &H9A gives action 2 with bit 3
            ' set, and second action 1 with bit 7 set.
            FileGet(hNewFile, ByteAppo, 6)
            LclTastiera.AzioneTasto(PartAppo) = ByteAppo And &H7S
            AbiSecAzione = ByteAppo And &H8S
            ' "/" is floating division, but the masked value is a multiple of 16, so the result is
            ' an exact 0-7.
            LclTastiera.SecondaAzioneTasto(PartAppo) = ((ByteAppo And &H70S) / 16S)
            abiSecAzioneAl = ByteAppo And &H80S

            ' A Short fills positions 7-8. The second action's Short at 9 fills 9-10, so the user
            ' mask begins at 11.
            FileGet(hNewFile, nSecArea, 7)
            ' For actions 1-3, bit PartAppo of PartTotSuper follows the enable bit and the stored
            ' value is used as is. Actions 4-6 store value+1, so action 5 with value 2 gives
            ' UscitaTasto 3. Any other code stores the value unchanged.
            If LclTastiera.AzioneTasto(PartAppo) = 1 Or LclTastiera.AzioneTasto(PartAppo) = 2 Or LclTastiera.AzioneTasto(PartAppo) = 3 Then
                If (AbiSecAzione And &H8) Then
                    LclTastiera.PartTotSuper = LclTastiera.PartTotSuper Or (2 ^ PartAppo)
                Else
                    LclTastiera.PartTotSuper = LclTastiera.PartTotSuper And Not (2 ^ PartAppo)
                End If
                LclTastiera.UscitaTasto(PartAppo) = nSecArea
            ElseIf LclTastiera.AzioneTasto(PartAppo) = 4 Or LclTastiera.AzioneTasto(PartAppo) = 5 Or LclTastiera.AzioneTasto(PartAppo) = 6 Then
                LclTastiera.UscitaTasto(PartAppo) = nSecArea + 1
            Else
                LclTastiera.UscitaTasto(PartAppo) = nSecArea
            End If

            FileGet(hNewFile, nSecArea, 9)
            ' This mirrors the first action but uses bit PartAppo+12, so the two enable sets stay
            ' separate for any key index below 12.
            If (LclTastiera.SecondaAzioneTasto(PartAppo) = 1) Or (LclTastiera.SecondaAzioneTasto(PartAppo) = 2) Or (LclTastiera.SecondaAzioneTasto(PartAppo) = 3) Then
                If (abiSecAzioneAl And &H80S) Then
                    LclTastiera.PartTotSuper = LclTastiera.PartTotSuper Or (2 ^ (PartAppo + 12))
                Else
                    LclTastiera.PartTotSuper = LclTastiera.PartTotSuper And Not (2 ^ (PartAppo + 12))
                End If
                LclTastiera.SecondaUscitaTasto(PartAppo) = nSecArea
            ElseIf LclTastiera.SecondaAzioneTasto(PartAppo) = 4 Or LclTastiera.SecondaAzioneTasto(PartAppo) = 5 Or LclTastiera.SecondaAzioneTasto(PartAppo) = 6 Then
                LclTastiera.SecondaUscitaTasto(PartAppo) = nSecArea + 1
            Else
                LclTastiera.SecondaUscitaTasto(PartAppo) = nSecArea
            End If

            FileLen = 10 'dovrebbe essere praticamente una costante

            ' Mask byte AppJ, at position 10+AppJ, maps its bit AppX to user bit AppX+(AppJ-1)*8.
            ' For example, AppJ=2 and AppX=3 give bit 11. Every bit is explicitly set or cleared,
            ' so earlier values for these bits are fully replaced.
            For AppJ = 1 To NBYTE_UTENTI
                FileGet(hNewFile, ByteAppo, AppJ + FileLen)
                'la Maschera deve essere su un Byte
                For AppX = 0 To 7
                    If (ByteAppo And (2 ^ AppX)) = 2 ^ AppX Then
                        LclTastiera.AbilitazioneSuperTasti(PartAppo) = LclTastiera.AbilitazioneSuperTasti(PartAppo) Or _
                                                                            (2 ^ (AppX + ((AppJ - 1) * 8)))
                    Else
                        LclTastiera.AbilitazioneSuperTasti(PartAppo) = LclTastiera.AbilitazioneSuperTasti(PartAppo) And _
                                                                            Not (2 ^ (AppX + ((AppJ - 1) * 8)))
                    End If
                Next
            Next
            ' After the NBYTE_UTENTI mask bytes, the next position, 11+NBYTE_UTENTI, holds a flag
            ' byte. Its bit 0 drives bit NMAX_UTENTI_PROTOCOLLO of the same mask.
            FileLen = FileLen + NBYTE_UTENTI + 1
            FileGet(hNewFile, ByteAppo, FileLen)
            If (ByteAppo And 1) = 1 Then
                LclTastiera.AbilitazioneSuperTasti(PartAppo) = LclTastiera.AbilitazioneSuperTasti(PartAppo) Or _
                                                                (2 ^ NMAX_UTENTI_PROTOCOLLO)
            Else
                LclTastiera.AbilitazioneSuperTasti(PartAppo) = LclTastiera.AbilitazioneSuperTasti(PartAppo) And _
                                                                Not (2 ^ NMAX_UTENTI_PROTOCOLLO)
            End If
        End If
        Finally
            FileClose(hNewFile)
        End Try
    End Sub

    ''' <summary>
    ''' Reads ModIO.dat describing one I/O module. It sets the module's terminal count and wireless
    ''' flag, then links up to 8 terminals to lines for an input module or to outputs for an output
    ''' module. There is no Try, so a failing read leaves the file open.
    ''' </summary>
    Public Sub AggiornaModIODaCentrale()
        Dim hNewFile As Short
        Dim FileLen As Short, i As Short
        Dim InDef As Byte, NIOMorsz As Byte
        Dim AppByte As Byte
        Dim NMorsetto As Byte
        Dim nomefile As String

        Dim Linea As CLinea
        Dim MioModulo As CModuloInOut
        Dim MioUscita As CUscita

        hNewFile = FreeFile()
        nomefile = NEW_DRV_PATH & "ModIO.dat"
        FileOpen(hNewFile, nomefile, OpenMode.Binary, OpenAccess.Default)
        If Err.Number = 0 Then

            FileGet(hNewFile, NumRK, 1)
            FileGet(hNewFile, CodOp, 3)
            FileGet(hNewFile, NMorsetto, 4)
            ' Byte 5 packs bit 0 as the direction (0 input, 1 output), bits 1-6 as a size exponent
            ' and bit 7 as wireless. For example, &H05 gives an output, (5 And 126)\2 = 2, and
            ' NIOMorsz = 2^3 = 8.
            FileGet(hNewFile, AppByte, 5)
            InDef = AppByte And 1
            NIOMorsz = ((AppByte And 126) \ 2)
            NIOMorsz = 2 ^ (NIOMorsz + 1)

            If InDef = 0 Then
                ' The module key uses the raw number with no +1, so NMorsetto 3 gives "I03". Line
                ' and output keys below add 1 to their byte.
                MioModulo = mModuliInput.Item("I" + NMorsetto.ToString("00"))
            Else
                MioModulo = mModuliOutput.Item("O" + NMorsetto.ToString("00"))
            End If

            If Not (MioModulo Is Nothing) Then
                MioModulo.NMorsetti = NIOMorsz
                MioModulo.Wireless = IIf((AppByte And 128) \ 128 = 1, True, False)
            End If

            ' Terminal bytes start at position 6 (i=1), and the loop's last read is at NumRK+2.
            ' Bytes for i above 8 are read but match no Case.
            FileLen = 5
            For i = 1 To NumRK - 3
                FileGet(hNewFile, AppByte, i + FileLen)
                Select Case i
                    Case 1 To 8
                        If InDef = 0 Then
                            If Not (MioModulo Is Nothing) Then
                                ' &HFF marks an unassigned terminal. Any other value is a
                                ' zero-based line index, so 0 gives "L01".
                                If Not AppByte = &HFFS Then
                                    Linea = mLinee.Item("L" + VB6.Format(AppByte + 1, "00"))
                                    If Not (Linea Is Nothing) Then
                                        Linea.ModuloIngressi = MioModulo.Numero
                                        Linea.Ingresso = i
                                        ' TipoRFL is 0 when the module reports two lines and 1
                                        ' otherwise.
                                        If (MioModulo.NLinee = 2) Then
                                            Linea.TipoRFL = 0
                                        Else
                                            Linea.TipoRFL = 1
                                        End If
                                        Linea.Definita = True
                                        ' Assegnata is only cleared here, for area 0. A line with
                                        ' an area keeps its previous value, unlike outputs below,
                                        ' which set it both ways.
                                        If (Linea.Area = 0) Then Linea.Assegnata = False
                                    End If
                                    Linea = Nothing
                                End If
                            End If
                        Else
                            If Not (MioModulo Is Nothing) Then
                                If Not AppByte = &HFFS Then
                                    MioUscita = mUscite.Item("U" + VB6.Format(AppByte + 1, "00"))
                                    If Not (MioUscita Is Nothing) Then
                                        MioUscita.ModuloUscite = MioModulo.Numero
                                        MioUscita.Morsetto = i
                                        ' Terminals 1 and 2 get Tipo 0, and terminals 3-8 get Tipo
                                        ' 2.
                                        If (i = 1) Or (i = 2) Then
                                            MioUscita.Tipo = 0 'ATTENZIONE BUG PROGRAMMATORE
                                        Else
                                            MioUscita.Tipo = 2
                                        End If
                                        MioUscita.Definita = True
                                        ' Assegnata follows whether the output already has a
                                        ' nonzero Area.
                                        If (MioUscita.Area <> 0) Then
                                            MioUscita.Assegnata = True
                                        Else
                                            MioUscita.Assegnata = False
                                        End If
                                    End If
                                    MioUscita = Nothing
                                End If
                            End If
                        End If
                End Select
            Next

            MioModulo = Nothing
        End If
        FileClose(hNewFile)
    End Sub

    ''' <summary>
    ''' Reads MAscAmb.dat, one byte per audio module. Module i+1 takes the byte at position 4+i, and
    ''' the last read is at NumRK+2.
    ''' </summary>
    Public Sub AggiornaModAscDaCentrale()
        Dim hNewFile As Short, i As Short
        Dim nomefile As String, FileLen As Short
        Dim MioMicrofono As CMicrofono, AppByte As Byte

        hNewFile = FreeFile()
        nomefile = NEW_DRV_PATH & "MAscAmb.dat"
        FileOpen(hNewFile, nomefile, OpenMode.Binary, OpenAccess.Default)
        If Err.Number = 0 Then
            FileGet(hNewFile, NumRK, 1)
            FileGet(hNewFile, CodOp, 3)
            FileLen = 4
            For i = 0 To NumRK - 2
                FileGet(hNewFile, AppByte, i + FileLen)
                MioMicrofono = mModuliAudio.Item(i + 1)
                If Not (MioMicrofono Is Nothing) Then
                    ' Bit 4 sets VolumeAuto and bits 5-6 give Modalità 0-3; other bits are
                    ' ignored. For example, &H50 gives VolumeAuto True and (&H50 And &H60)\32 = 2.
                    If ((AppByte And 2 ^ 4) = 2 ^ 4) Then
                        MioMicrofono.VolumeAuto = True
                    Else
                        MioMicrofono.VolumeAuto = False
                    End If
                    MioMicrofono.Modalità = ((AppByte And &H60S) \ 2 ^ 5)
                End If
                MioMicrofono = Nothing
            Next
        End If
        FileClose(hNewFile)
    End Sub

    ''' <summary>
    ''' Reads the clock file at the given path. It fills the two changeover times and the panel time
    ''' of mProgrammatoreOrario, plus its SincronizzaOra flag.
    ''' </summary>
    Public Function AggiornaProgOrDaCentrale(ByRef nomefile As String, ByVal index As Integer, ByVal family As Integer, ByVal group As Integer) As Boolean
        Dim hNewFile As Short
        Dim i As Short, FileLen As Short, AppByte As Byte
        Dim Sincr As Boolean, minuti As Byte, ore As Byte, giorniSetMese As Byte, meseAnno As Byte, anno As Short
        Dim TimeAppo As Date
        Dim Appobyte As Byte
        Dim CodModello As Pelromex.Utils.PanelFamily

        hNewFile = FreeFile()
        FileOpen(hNewFile, nomefile, OpenMode.Binary, OpenAccess.Default)
        CodModello = Pelromex.Utils.GetFamigliaCentrale(Me.ModelloCentrale)

        ' Only DEFENDER-family panels are parsed; for any other family the file is just closed. The
        ' function returns True in every case.
        If CodModello = Pelromex.Utils.PanelFamily.DEFENDER Then
            If Err.Number = 0 Then
                FileGet(hNewFile, NumRK, 1)
                FileGet(hNewFile, CodOp, 3)
                FileLen = 4
                ' Bytes run from position 4 (i=0) to NumRK+2. Each date-time is assembled over
                ' several iterations through local variables, so the fields must arrive in this
                ' order, and values from one group carry into the next.
                For i = 0 To NumRK - 2
                    FileGet(hNewFile, AppByte, i + FileLen)
                    Select Case i
                        Case 0
                            ' The first byte of each changeover group is ignored and the minutes
                            ' are forced to 0. meseAnno is used in the hour slot of the text built
                            ' at i=3, fixed at 2 here and 3 for the second group.
                            minuti = 0
                        Case 1
                            meseAnno = 2 'x cambio ora
                            anno = AppByte + 2000
                        Case 2
                            giorniSetMese = AppByte
                        Case 3
                            ore = AppByte        'ore
                            Try
                                If IDLingua = 1000 Then
                                    ' The text places the byte from i=3 (ore) and the byte from
                                    ' i=2 (giorniSetMese) in the two date slots and swaps them
                                    ' when IDLingua is not 1000. CDate then parses it with the
                                    ' current culture. With byte A at i=2 and B at i=3, the
                                    ' IDLingua 1000 text is "B/A/<year> 2:0".
                                    TimeAppo = CDate(ore & "/" & giorniSetMese & "/" & anno & " " & meseAnno & ":" & minuti)
                                Else
                                    TimeAppo = CDate(giorniSetMese & "/" & ore & "/" & anno & " " & meseAnno & ":" & minuti)
                                End If
                            Catch ex As Exception
                                ' Unparseable text falls back to this fixed value instead of
                                ' raising the exception.
                                TimeAppo = CDate("1/1/2000 00:00")
                            End Try
                            mProgrammatoreOrario.DataOraLegale = TimeAppo
                        Case 4
                            minuti = 0
                        Case 5
                            meseAnno = 3 'x cambio ora
                            anno = AppByte + 2000
                        Case 6
                            giorniSetMese = AppByte
                        Case 7
                            ore = AppByte        'ore
                            Try
                                If IDLingua = 1000 Then
                                    TimeAppo = CDate(ore & "/" & giorniSetMese & "/" & anno & " " & meseAnno & ":" & minuti)
                                Else
                                    TimeAppo = CDate(giorniSetMese & "/" & ore & "/" & anno & " " & meseAnno & ":" & minuti)
                                End If
                            Catch ex As Exception
                                TimeAppo = CDate("1/1/2000 00:00")
                            End Try
                            mProgrammatoreOrario.DataOraSolare = TimeAppo
                        ' Bytes 8-13 describe the panel clock, with the date and hour slots filled
                        ' by the same variables as above, but all from the file.
                        Case 8
                            giorniSetMese = AppByte
                        Case 9
                            ore = AppByte
                        Case 10
                            ' Bit 7 is the sync flag. The low 7 bits are a year offset, so 0-127
                            ' maps to 2000-2127.
                            If (AppByte And &H80) = &H80 Then
                                Sincr = True
                            Else
                                Sincr = False
                            End If
                            anno = (AppByte And &H7F) + 2000
                        Case 11
                            meseAnno = AppByte
                        Case 12
                            minuti = AppByte
                        Case 13
                            Appobyte = AppByte
                            ' With the flag set, the read time is kept and SincronizzaOra becomes
                            ' False. With it clear, the time is a fixed midnight value and
                            ' SincronizzaOra becomes True.
                            If (Sincr) Then
                                Try
                                    If IDLingua = 1000 Then
                                        TimeAppo = CDate(ore & "/" & giorniSetMese & "/" & anno & " " & meseAnno & ":" & minuti)
                                    Else
                                        TimeAppo = CDate(giorniSetMese & "/" & ore & "/" & anno & " " & meseAnno & ":" & minuti)
                                    End If
                                Catch ex As Exception
                                    TimeAppo = CDate("1/1/2000 00:00")
                                End Try
                                mProgrammatoreOrario.SincronizzaOra = False
                            Else
                                TimeAppo = CDate(1 & "/" & 1 & "/" & 2000 & " " & 0 & ":" & 0 & ":" & 0)
                                mProgrammatoreOrario.SincronizzaOra = True
                            End If
                            mProgrammatoreOrario.DataOraCentrale = TimeAppo
                    End Select
                Next i
            End If
        End If
        FileClose(hNewFile)
        Return True

    End Function

    ''' <summary>
    ''' Reads Utente.dat for one user. j holds the same handle as hNewFile, and both are used for
    ''' reads.
    ''' </summary>
    Public Sub AggiornaUtenteDaCentraleNP()
        Dim hNewFile As Short, j As Short
        Dim FileLen As Short, AppByte As Short, i As Short
        Dim TmpByte As Short, tmp As String
        Dim Byte1 As Byte, Byte2 As Byte

        hNewFile = FreeFile()
        j = hNewFile
        tmp = NEW_DRV_PATH & "Utente.dat"
        FileOpen(hNewFile, tmp, OpenMode.Binary)
        If Err.Number = 0 Then
            FileGet(j, NumRK, 1)
            FileGet(j, CodOp, 3)
            FileGet(j, Byte1, 4)
            FileLen = 5

            ' Protocol indices at or above NMAX_UTENTI_PROTOCOLLO are raised by
            ' NMAX_UTENTI-NMAX_UTENTI_PROTOCOLLO, which moves them to the top slots of mUtenti.
            ' The lookup then adds 1 for the 1-based collection.
            If Byte1 >= NMAX_UTENTI_PROTOCOLLO Then
                Byte1 = Byte1 + NMAX_UTENTI - NMAX_UTENTI_PROTOCOLLO
            End If
            LclUtente = mUtenti.Item(Byte1 + 1)
            If Not (LclUtente Is Nothing) Then
                ' Fixed fields sit at position 5+i, ending at NumRK+2; field 22 is at position 27.
                For i = 0 To NumRK - 3
                    FileGet(j, Byte2, i + FileLen)
                    Select Case i
                        ' The code has 7 characters: case 0 replaces any existing code with the
                        ' first one, and cases 1-6 append. Each byte passes through
                        ' fmainform.DecifraDato as the Short AppByte before Chr.
                        Case 0 'Codice
                            AppByte = Byte2
                            fmainform.DecifraDato(AppByte)
                            LclUtente.Codice = StringToBytesArray(Chr(AppByte) & "") '1° byte codice Utente
                        Case 1 To 6 'Codice
                            AppByte = Byte2
                            fmainform.DecifraDato(AppByte)
                            tmp = BytesArrayToString(LclUtente.Codice)
                            LclUtente.Codice = StringToBytesArray(tmp & Chr(AppByte))
                        Case 7
                            ' Area is the low nibble plus 1, so it is 1-based. Byte 7 is read
                            ' before byte 8, whose type 2 depends on it.
                            LclUtente.Area = (Byte2 And &HFS) + 1
                            LclUtente.UsciteManuali = (Byte2 And &H80S) \ (2 ^ 7)
                            ' Bits 4-6 are kept in place, not shifted, so &H30 gives 48. Case 11
                            ' then adds the high nibble of its own byte, shifted down.
                            LclUtente.NUsciteRem = (Byte2 And &H70S)
                        Case 8 'TIPO UTENTE
                            LclUtente.MaskDisattivazioni = Byte2 And &H3
                            LclUtente.MaskAttivazioni = (Byte2 And &HCS) \ &H4
                            ' Type code 0 or 1 is stored as is, 2 becomes 4+Area-1 (Area 3 gives
                            ' 6), 3 becomes 2 and 4 becomes 3. Codes 5-7 leave Tipo unchanged.
                            TmpByte = (Byte2 And &H70S) \ &H10 'Tipo Utente
                            Select Case TmpByte
                                Case 0, 1
                                    LclUtente.Tipo = TmpByte
                                Case 2
                                    LclUtente.Tipo = 4 + LclUtente.Area - 1
                                Case 3
                                    LclUtente.Tipo = 2
                                Case 4
                                    LclUtente.Tipo = 3
                            End Select
                            LclUtente.Ritardare = (Byte2 And &H80S) \ &H80
                        Case 9 'ABILITAZIONE UTENTE
                            ' Byte 9 packs bit 0 as Attivo, bits 1-3 as NAttParziali, and bits 4-7
                            ' as single flags, each shifted down to 0 or 1.
                            LclUtente.Attivo = IIf((Byte2 And &H1) = &H1, True, False)
                            LclUtente.NAttParziali = (Byte2 And &HES) \ &H2
                            LclUtente.Abilitato = (Byte2 And &H10S) \ &H10
                            LclUtente.Festivi = (Byte2 And &H20S) \ &H20
                            LclUtente.Scadenza = (Byte2 And &H40S) \ &H40
                            LclUtente.Validità = (Byte2 And &H80S) \ &H80
                        Case 10
                            LclUtente.AscoltoRemoto = (Byte2 And &H1S)
                            ' Bit 0 gives AscoltoRemoto and bits 1-4 give ResettaEventi, 0-15.
                            LclUtente.ResettaEventi = (Byte2 And &H1ES) \ &H2
                        Case 11
                            LclUtente.NAttParzialiDTMF = (Byte2 And &HFS)
                            LclUtente.NUsciteRem = LclUtente.NUsciteRem + (Byte2 And &HF0S) \ &H10S
                        Case 12
                            LclUtente.AbiSet = Byte2
                        Case 13 'DATA INIZIO VALIDITA utente
                            LclUtente.OraInizio = Byte2
                        Case 14
                            LclUtente.MinutiInizio = Byte2
                        Case 15
                            LclUtente.OraFine = Byte2
                        Case 16
                            LclUtente.MinutiFine = Byte2
                        Case 17
                            LclUtente.GiornoScadenzaInizio = Byte2
                        Case 18
                            LclUtente.MeseScadenzaInizio = Byte2
                        Case 19
                            ' Years are stored as an offset from 2000.
                            LclUtente.AnnoScadenzaInizio = Byte2 + 2000
                        Case 20
                            LclUtente.GiornoScadenza = Byte2
                        Case 21
                            LclUtente.MeseScadenza = Byte2
                        Case 22
                            LclUtente.AnnoScadenza = Byte2 + 2000
                    End Select
                Next

                ' The variable lists start at 28, right after the fixed bytes. Each list is a
                ' count byte followed by that many values, and every slot is first reset to &HFF,
                ' so unlisted slots read &HFF. A count of 3 at 28 puts its values at 29-31 and the
                ' next count at 32.
                FileLen = 28
                FileGet(hNewFile, Byte1, FileLen)
                For i = 1 To NMAX_USCITE_MANUALI
                    LclUtente.UsciteControllabili(i) = &HFFS
                Next i
                'Rem USCITE CONTROLLABILI
                If Not (Byte1 = 0) Then
                    For i = 1 To Byte1
                        FileGet(hNewFile, Byte2, FileLen + i)
                        LclUtente.UsciteControllabili(i) = Byte2
                    Next
                End If
                ' The same count-then-values layout repeats for managed partitions, disarmable
                ' partitions and display order, each starting right after the previous list. All
                ' lists are read only when the user was found.
                FileLen = FileLen + Byte1 + 1
                FileGet(hNewFile, Byte1, FileLen)
                'Rem PARTIZIONI GESTITE
                For i = 1 To NMAX_PARTIZIONI
                    LclUtente.Partizione(i) = &HFFS
                Next i
                If Not (Byte1 = 0) Then
                    For i = 1 To Byte1
                        FileGet(hNewFile, Byte2, FileLen + i)
                        LclUtente.Partizione(i) = Byte2
                    Next
                End If
                FileLen = FileLen + Byte1 + 1
                FileGet(hNewFile, Byte1, FileLen)
                'Rem PART DISINSERIBILI
                For i = 1 To NMAX_PARTIZIONI
                    LclUtente.PartizioniDisinseribili(i) = &HFFS
                Next i
                If Not (Byte1 = 0) Then
                    For i = 1 To Byte1
                        FileGet(hNewFile, Byte2, FileLen + i)
                        LclUtente.PartizioniDisinseribili(i) = Byte2
                    Next
                End If
                FileLen = FileLen + Byte1 + 1
                FileGet(hNewFile, Byte1, FileLen)
                'Rem ORDINE VISUALIZZAZIONE PARTIZIONI
                For i = 1 To NMAX_PARTIZIONI
                    LclUtente.OrdinePartizioni(i) = &HFFS
                Next i
                If Not (Byte1 = 0) Then
                    For i = 1 To Byte1
                        FileGet(hNewFile, Byte2, FileLen + i)
                        LclUtente.OrdinePartizioni(i) = Byte2
                    Next
                End If
            End If
        End If

        FileClose(hNewFile)
    End Sub

    ''' <summary>
    ''' Reads AzioniArea.dat, which holds one page of 20 scheduled actions for one area. Byte 4 is
    ''' the area and byte 5 is the page.
    ''' </summary>
    Public Sub AggiornaAzioneDaCentraleNP()
        Dim hNewFile As Short, j As Short, i As Byte
        Dim FileLen As Short, AppByte As Byte, AppByte3 As Byte, AppByte4 As Byte
        Dim nomefile As String

        hNewFile = FreeFile()
        nomefile = NEW_DRV_PATH & "AzioniArea.dat"
        FileOpen(hNewFile, nomefile, OpenMode.Binary, OpenAccess.Default)
        If Err.Number = 0 Then
            FileGet(hNewFile, NumRK, 1)
            FileGet(hNewFile, CodOp, 3)
            FileGet(hNewFile, AppByte3, 4)
            FileGet(hNewFile, AppByte4, 5)

            For i = 0 To 19
                ' The key is "Z", then area+1 as one digit, then the action number i+page*20+1 as
                ' two digits. Area byte 1, page byte 1 and i=4 give "Z225". An area above 9
                ' formats to two digits.
                LclAzione = mAzioni.Item("Z" & VB6.Format(AppByte3 + 1, "0") & _
                                        VB6.Format(i + (AppByte4 * 20) + 1, "00"))
                If Not (LclAzione Is Nothing) Then
                    ' The offset is computed from i, not accumulated, so a missing action's 10
                    ' bytes are skipped without shifting later ones. For example, i=19 reads
                    ' positions 196-205.
                    FileLen = 6 + i * 10
                    For j = 0 To 9
                        FileGet(hNewFile, AppByte, j + FileLen)
                        Select Case j
                            Case 0
                                ' The years are the low 7 bits plus 2000.
                                LclAzione.AnnoInizio = (AppByte And &H7FS) + 2000
                            Case 1
                                LclAzione.AnnoFine = (AppByte And &H7FS) + 2000
                            Case 2
                                LclAzione.GiornoInizio = (AppByte And 63)
                            Case 3
                                ' The low nibble is the start month and the high nibble is the end
                                ' month. The division by 16 is exact because the masked value is a
                                ' multiple of 16.
                                LclAzione.MeseInizio = (AppByte And &HFS)
                                LclAzione.MeseFine = ((AppByte And &HF0S) / 2 ^ 4)
                            Case 4
                                LclAzione.GiornoFine = (AppByte And 63)
                            Case 5
                                LclAzione.Settimana = (AppByte)
                            Case 6
                                LclAzione.OraAzione = (AppByte And &H1FS)
                            Case 7
                                LclAzione.MinAzione = (AppByte And 63)
                            Case 8
                                ' Tipo is the low 3 bits, and 0 marks the slot as undefined.
                                LclAzione.Tipo = (AppByte And 7)
                                If LclAzione.Tipo = 0 Then
                                    LclAzione.Definita = False
                                Else
                                    LclAzione.Definita = True
                                End If
                            Case 9
                                LclAzione.ParAzione = (AppByte And &H7FS)
                        End Select
                    Next
                End If
            Next i
        End If
        FileClose(hNewFile)
    End Sub

End Class
