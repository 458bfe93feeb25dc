' Writes the dialler module's settings into small binary .dat files under NEW_DRV_PATH: the
' channel map, the dialler parameters, single channels and single connections. It also reads reply
' files for tags, firmware version, panel serial, the CRC table and the LAN module setup back into
' the panel's objects. Each writer deletes its target file, reopens it in Binary mode, puts an
' operation code from CodOp at byte 1 and then writes fields at fixed 1-based positions. The
' readers take NumRK from byte 1 and CodOp from byte 3, with data starting at byte 4. Modules are
' found by address through GetMPE, and each call replaces whatever an earlier call left in the
' same file name.
Option Strict Off
Option Explicit On

Imports Compatibility = Microsoft.VisualBasic.Compatibility
Partial Friend Class CCentrale

    ''' <summary>
    ''' Builds Dialler.dat with CodOp 133 and data version 1, then the 40-channel type map, dialler
    ''' settings at 13 to 21, the 30-character safety number at 22 to 51 and eight connection bytes
    ''' at 52 to 59. Nothing is written when IndMod has no combinator module.
    ''' </summary>
    Sub ScriviDiallerNP(ByVal IndMod As Byte)
        Dim FileNumber As Short
        Dim FileName As String
        Dim cs As CCanale = Nothing
        Dim I2 As Short
        Dim I1 As Short
        Dim Appo As Byte

        Dim ris As Integer

        Dim d As Compatibility.VB6.FixedLengthString = New Compatibility.VB6.FixedLengthString(1)

        Dim mTempStato As CModuloEsterno
        Dim Canali As Collection

        mTempStato = GetMPE(IndMod)
        If mTempStato Is Nothing Then Exit Sub
        If Not mTempStato.IsCombinatore Then Exit Sub

        Canali = CType(mTempStato, CCTBUS).Canali

        FileNumber = FreeFile()
        FileName = NEW_DRV_PATH & "Dialler.dat"

        ' Binary mode does not truncate an existing file, so the old one is removed first;
        ' otherwise bytes from a longer earlier file would remain after the last position written.
        If IO.File.Exists(FileName) Then IO.File.Delete(FileName)
        CodOp = 133
        FileOpen(FileNumber, FileName, OpenMode.Binary, OpenAccess.Default, OpenShare.Default)
        FilePut(FileNumber, CodOp, 1)
        Appo = 1 'Versione dati
        FilePut(FileNumber, Appo, 2)

        ' Ten bytes cover channels N01 to N40. Each byte holds four channels with 2 bits each, and
        ' channel I2 + I1 * 4 + 1 sits at bits 2*I2.
        For I1 = 0 To 9
            Appo = 0
            For I2 = 0 To 3
                Try
                    ' Channel keys are "N" plus a two-digit 1-based number, so I1 = 2, I2 = 3
                    ' looks up "N12". A missing key raises, is treated as no channel, and leaves
                    ' its two bits at 0.
                    cs = CType(Canali.Item("N" & (I2 + I1 * 4 + 1).ToString("00")), CCanale)
                Catch ex As Exception
                    cs = Nothing
                End Try
                If cs IsNot Nothing Then

                    ' Tipo 0 and Tipo 1 swap codes in the map: Tipo 0 writes 1, Tipo 1 writes 0,
                    ' and any other Tipo keeps its low two bits. Example: a Tipo 2 channel at I2 =
                    ' 1 adds 2 * 4 = 8 to the byte.
                    Select Case cs.Tipo
                        Case 0
                            Appo = Appo Or (1 * (4 ^ I2))
                        Case 1
                            Appo = Appo Or (0 * (4 ^ I2))
                        Case Else
                            Appo = Appo Or ((cs.Tipo And &H3S) * (4 ^ I2))
                    End Select
                End If
            Next I2
            FilePut(FileNumber, Appo, 3 + I1) 'Gruppi da 4 canali  I5 = 3 + I1    Size : 10
        Next I1

        Appo = CType(mTempStato, CCTBUS).Dialler.Prefisso
        FilePut(FileNumber, Appo, 13) 'I5 = 13     Size : 1
        Appo = CType(mTempStato, CCTBUS).Dialler.IndCentrale
        FilePut(FileNumber, Appo, 14) 'I5 = 14     Size : 1
        Appo = CType(mTempStato, CCTBUS).Dialler(1)
        FilePut(FileNumber, Appo, 15) 'I5 = 15     Size : 1
        ' Dialler(2) is remapped bit by bit: source bits 2, 3, 5 and 7 move down one place, bit 4
        ' becomes bit 0, and bits 0, 1 and 6 are dropped. Example: Dialler(2) = &H14 (bits 2 and
        ' 4) gives 2 Or 1 = 3 at position 16.
        Appo = 0
        For I1 = 0 To 7
            ris = CType(mTempStato, CCTBUS).Dialler(2) And (2 ^ I1)
            If ris = 2 ^ I1 Then
                Select Case I1
                    Case 2, 3, 5, 7
                        Appo = Appo Or (2 ^ (I1 - 1))
                    Case 4
                        Appo = Appo Or 1
                End Select
            End If
        Next I1
        FilePut(FileNumber, Appo, 16) 'I5 = 16     Size : 1
        Appo = CType(mTempStato, CCTBUS).Dialler(3)
        FilePut(FileNumber, Appo, 17) 'I5 = 17     Size : 1
        Appo = CType(mTempStato, CCTBUS).Dialler.GiornoSIM
        FilePut(FileNumber, Appo, 18) 'I5 = 18     Size : 1
        Appo = CType(mTempStato, CCTBUS).Dialler.MeseSIM
        FilePut(FileNumber, Appo, 19) 'I5 = 19     Size : 1
        Appo = CType(mTempStato, CCTBUS).Dialler.AnnoSIM
        FilePut(FileNumber, Appo, 20) 'I5 = 20     Size : 1
        Appo = CType(mTempStato, CCTBUS).Dialler.SogliaSIM
        FilePut(FileNumber, Appo, 21) 'I5 = 21     Size : 1
        ' Each of positions 22 to 51 gets one character code of NumeroSicurezza, and positions
        ' past the end of the number come out as &H20, a space.
        For I1 = 0 To 29
            d.Value = Mid(CType(mTempStato, CCTBUS).Dialler.NumeroSicurezza, I1 + 1, 1)
            If d.Value = "" Then
                Appo = &H20S
            Else
                Appo = Asc(d.Value)
            End If

            FilePut(FileNumber, Appo, 22 + I1)  'I5 = 22/51     Size : 30
        Next I1

        Appo = CType(mTempStato, CCTBUS).Dialler.Connessioni(1)
        FilePut(FileNumber, Appo, 52) 'I5 = 52     Size : 1
        Appo = CType(mTempStato, CCTBUS).Dialler.Connessioni(2)
        FilePut(FileNumber, Appo, 53) 'I5 = 53     Size : 1
        Appo = CType(mTempStato, CCTBUS).Dialler.Connessioni(3)
        FilePut(FileNumber, Appo, 54) 'I5 = 54     Size : 1
        Appo = CType(mTempStato, CCTBUS).Dialler.Connessioni(4)
        FilePut(FileNumber, Appo, 55) 'I5 = 55     Size : 1
        Appo = CType(mTempStato, CCTBUS).Dialler.Connessioni(5)
        FilePut(FileNumber, Appo, 56) 'I5 = 56     Size : 1
        Appo = CType(mTempStato, CCTBUS).Dialler.Connessioni(6)
        FilePut(FileNumber, Appo, 57) 'I5 = 57     Size : 1
        Appo = CType(mTempStato, CCTBUS).Dialler.Connessioni(7)
        FilePut(FileNumber, Appo, 58) 'I5 = 58     Size : 1
        Appo = CType(mTempStato, CCTBUS).Dialler.Connessioni(8)
        FilePut(FileNumber, Appo, 59) 'I5 = 59     Size : 1
        FileClose(FileNumber)

    End Sub

    ''' <summary>
    ''' Writes Dialler.dat with CodOp 134, a zero at byte 2, OpzioniArea at 3 and 4, the DTMF code
    ''' from 5 and TempoBlocco at 8. Unlike ScriviDiallerNP it does not test IsCombinatore. When the
    ''' module has no Dialler, the old file is already deleted and no new one is made.
    ''' </summary>
    Sub ScriviDiallerArea(ByVal IndMod As Byte)

        Dim FileNumber As Short
        Dim FileName As String
        Dim cs As CDialler
        Dim I1 As Short
        Dim Appo As Byte
        Dim mTempStato As CModuloEsterno

        Dim c As Compatibility.VB6.FixedLengthString = New Compatibility.VB6.FixedLengthString(3)


        mTempStato = GetMPE(IndMod)
        If mTempStato Is Nothing Then Exit Sub

        FileNumber = FreeFile()
        FileName = NEW_DRV_PATH & "Dialler.dat"

        If IO.File.Exists(FileName) Then IO.File.Delete(FileName)

        cs = CType(mTempStato, CCTBUS).Dialler
        If cs Is Nothing Then Exit Sub
        CodOp = 134
        FileOpen(FileNumber, FileName, OpenMode.Binary, OpenAccess.Default, OpenShare.Default)
        FilePut(FileNumber, CodOp, 1)

        Appo = 0
        FilePut(FileNumber, Appo, 2)

        ' A Short is put as two bytes, low byte first, so OpzioniArea fills positions 3 and 4.
        I1 = cs.OpzioniArea
        FilePut(FileNumber, I1, 3)

        ' The fixed-length string cuts or space-pads CodiceDTMF to three characters, which matches
        ' the gap between position 5 and TempoBlocco at 8.
        c.Value = cs.CodiceDTMF
        FilePut(FileNumber, c.Value, 5, False)

        Appo = cs.TempoBlocco
        FilePut(FileNumber, Appo, 8)
        FileClose(FileNumber)
    End Sub

    ''' <summary>
    ''' Writes Canale.dat for the channel keyed "N" plus NCanale + 1 in two digits (NCanale 0 gives
    ''' "N01"), with NCanale at byte 2 in every layout. Tipo picks the layout: Tipo 0 is split into
    ''' two packets chosen by N_gruppo (CodOp 129 and 130), Tipo 1 uses 128, Tipo 2 uses 131 and
    ''' Tipo 3 uses 132. Any other combination, such as Tipo 0 with N_gruppo 2, leaves an empty
    ''' Canale.dat.
    ''' </summary>
    Sub ScriviCanaleNP(ByVal NCanale As Byte, ByVal IndMod As Byte, ByVal N_gruppo As Integer)
        Dim cs As CCanale
        Dim FileNumber As Short
        Dim FileName As String
        Dim CodiceImpianto As Compatibility.VB6.FixedLengthString = New Compatibility.VB6.FixedLengthString(160)
        Dim I As Short
        Dim J As Short
        Dim J1 As Short
        Dim Appo As Byte
        Dim mTempStato As CModuloEsterno

        mTempStato = GetMPE(IndMod)
        If mTempStato Is Nothing Then Exit Sub
        If Not mTempStato.IsCombinatore Then Exit Sub


        cs = CType(CType(mTempStato, CCTBUS).Canali("N" & (NCanale + 1).ToString("00")), CCanale)
        If Not cs Is Nothing Then

            FileNumber = FreeFile()
            FileName = NEW_DRV_PATH & "Canale.dat"

            If IO.File.Exists(FileName) Then IO.File.Delete(FileName)
            FileOpen(FileNumber, FileName, OpenMode.Binary, OpenAccess.Default, OpenShare.Default)
            If cs.Tipo = 0 And N_gruppo = 0 Then
                CodOp = 129
                FilePut(FileNumber, CodOp, 1)
                FilePut(FileNumber, NCanale, 2)
                Appo = cs.Area
                FilePut(FileNumber, Appo, 3)
                Appo = cs.Opzioni
                FilePut(FileNumber, Appo, 4)
                Appo = cs.IntervalloTest
                FilePut(FileNumber, Appo, 5)
                Appo = cs.Oratest
                FilePut(FileNumber, Appo, 6)
                Appo = cs.MinutiTest
                FilePut(FileNumber, Appo, 7)

                ' CByte turns a digit character into its value, and Asc of that value gives the
                ' digit's character code, so each of the four bytes is an ASCII digit. A missing
                ' or non-digit character throws and is replaced by "0". Example: CodiceImpianto
                ' "12A" gives &H31 &H32 &H30 &H30 at 8 to 11.
                For I = 0 To 3
                    Try
                        Appo = Asc(CByte(Mid$(cs.CodiceImpianto, I + 1, 1)))
                    Catch ex As Exception
                        Appo = Asc(CByte("0"))
                    End Try
                    FilePut(FileNumber, Appo, 8 + I)
                Next I

                ' CodiceRapporto(0) to (8) go to positions 12 to 20.
                For I = 0 To 8
                    Appo = cs.CodiceRapporto(CByte(I))
                    FilePut(FileNumber, Appo, 12 + I)
                Next I
                For I = 0 To 83 - 1
                    J1 = I \ 2 + 1
                    J = cs.t(J1)
                    FilePut(FileNumber, J, 21 + I)
                    I += 1
                Next I
            ElseIf cs.Tipo = 0 And N_gruppo = 1 Then

                CodOp = 130
                FilePut(FileNumber, CodOp, 1)
                FilePut(FileNumber, NCanale, 2)
                For I = 84 To 168 - 1
                    J1 = I \ 2 + 1
                    J = cs.t(J1)
                    FilePut(FileNumber, J, 3 + I - 84)
                    I += 1
                Next I

            ElseIf cs.Tipo = 1 Then
                CodOp = 128
                FilePut(FileNumber, CodOp, 1)
                FilePut(FileNumber, NCanale, 2)
                Appo = cs.Area
                FilePut(FileNumber, Appo, 3)
                Appo = 0
                ' Byte 4 packs UMT_Attivazione into bits 0 and 1 and sets bit 2 (&H4) when t(0) is
                ' positive.
                Appo = cs.UMT_Attivazione And &H3S
                If cs.t(0) > 0 Then Appo = Appo Or &H4S
                FilePut(FileNumber, Appo, 4)
                Appo = cs.RitardoAttivazione
                FilePut(FileNumber, Appo, 5)
                Appo = cs.Opzioni
                FilePut(FileNumber, Appo, 6)
                Appo = cs.VoiceMSG
                FilePut(FileNumber, Appo, 7)
                ' t(1) to t(4) are narrowed to single bytes at positions 8 to 11.
                Appo = CType(cs.t(1), Byte)
                FilePut(FileNumber, Appo, 8)
                Appo = CType(cs.t(2), Byte)
                FilePut(FileNumber, Appo, 9)
                Appo = CType(cs.t(3), Byte)
                FilePut(FileNumber, Appo, 10)
                Appo = CType(cs.t(4), Byte)
                FilePut(FileNumber, Appo, 11)
            ElseIf cs.Tipo = 2 Then
                CodOp = 131

                FilePut(FileNumber, CodOp, 1)
                FilePut(FileNumber, NCanale, 2)
                Appo = cs.Area
                FilePut(FileNumber, Appo, 3)
                Appo = 0
                Appo = cs.UMT_Attivazione And &H3S
                ' And binds tighter than Or, and Tipo is 2 inside this branch, so the condition
                ' holds and bit &H4 is always set. Bit &H10 of Opzioni is then copied into the
                ' same byte.
                If cs.t(0) > 0 And cs.Tipo = 1 Or cs.Tipo = 2 Then Appo = Appo Or &H4S
                Appo = Appo Or (cs.Opzioni And &H10S)
                FilePut(FileNumber, Appo, 4)
                Appo = cs.RitardoAttivazione
                FilePut(FileNumber, Appo, 5)

                ' The SMS text passes through a 160-character fixed-length string and is written
                ' from position 6, so it ends by 165. When it is shorter, the positions after it
                ' up to 165 are filled with zero bytes.
                CodiceImpianto.Value = cs.SMS
                If CodiceImpianto.Value.Length > 0 Then
                    FilePut(FileNumber, CodiceImpianto.Value, 6, False)
                End If
                If CodiceImpianto.Value.Length < 160 Then
                    Dim i2 As Integer
                    Dim appo2 As Byte = 0
                    For i2 = 6 + CodiceImpianto.Value.Length To 165
                        FilePut(FileNumber, appo2, i2)
                    Next
                End If

            ElseIf cs.Tipo = 3 Then
                CodOp = 132

                FilePut(FileNumber, CodOp, 1)
                FilePut(FileNumber, NCanale, 2)

                Appo = cs.Area
                FilePut(FileNumber, Appo, 3)

                Appo = cs.NumeroUscita
                FilePut(FileNumber, Appo, 4)

                Appo = cs.Opzioni
                FilePut(FileNumber, Appo, 5)
            End If

            FileClose(FileNumber)
        End If
        cs = Nothing

    End Sub

    ''' <summary>
    ''' Writes Connessione.dat with CodOp 127 for the connection keyed "R" plus NConn + 1 in two
    ''' digits (NConn 4 gives "R05"). It puts NConn at byte 2, CodiceRapporto(1) to (5) at 3 to 7,
    ''' and the telephone number as 30 single-byte character codes at 8 to 37.
    ''' </summary>
    Sub ScriviConnessioneNP(ByVal NConn As Byte, ByVal IndMod As Byte)

        Dim cs As CConnessione
        Dim FileNumber As Short
        Dim FileName As String
        Dim I As Short
        Dim Appo As Byte
        Dim d As Compatibility.VB6.FixedLengthString = New Compatibility.VB6.FixedLengthString(1)

        Dim mTempStato As CModuloEsterno = Nothing
        mTempStato = GetMPE(IndMod)


        If mTempStato Is Nothing Then Exit Sub

        If Not mTempStato.IsCombinatore Then Exit Sub

        cs = CType(CType(mTempStato, CCTBUS).Connessioni("R" & (NConn + 1).ToString("00")), CConnessione)

        If Not cs Is Nothing Then

            FileNumber = FreeFile()
            FileName = NEW_DRV_PATH & "Connessione.dat"

            If IO.File.Exists(FileName) Then IO.File.Delete(FileName)
            FileOpen(FileNumber, FileName, OpenMode.Binary, OpenAccess.Default, OpenShare.Default)
            CodOp = 127
            FilePut(FileNumber, CodOp, 1)
            FilePut(FileNumber, NConn, 2)

            Appo = cs.CodiceRapporto(1)
            FilePut(FileNumber, Appo, 3)
            Appo = cs.CodiceRapporto(2)
            FilePut(FileNumber, Appo, 4)
            Appo = cs.CodiceRapporto(3)
            FilePut(FileNumber, Appo, 5)
            Appo = cs.CodiceRapporto(4)
            FilePut(FileNumber, Appo, 6)
            Appo = cs.CodiceRapporto(5)
            FilePut(FileNumber, Appo, 7)

            ' d pads an empty character to a space, so unused positions go out as &H20, as in the
            ' dialler number; the NumeroTelefonico getter trims them when the number is read back.
            For I = 0 To 29
                d.Value = Mid(cs.NumeroTelefonico, I + 1, 1)
                If d.Value = "" Then
                    Appo = 0
                Else
                    Appo = Asc(d.Value)
                End If
                FilePut(FileNumber, Appo, 8 + I)

            Next I
            FileClose(FileNumber)
        End If

        cs = Nothing

    End Sub

    ''' <summary>
    ''' Replaces Connessione.dat with a one-byte file holding CodOp &amp;H8E (142) and returns True
    ''' in every case. It shares the file name with ScriviConnessioneNP, so either call wipes what
    ''' the other left.
    ''' </summary>
    Function ScriviEnd(ByRef filename As String, ByVal p1 As Integer, ByVal p2 As Integer) As Boolean
        Dim FileNumber As Short
        Dim percorsoFile As String

        FileNumber = FreeFile()
        percorsoFile = NEW_DRV_PATH & "Connessione.dat"
        If IO.File.Exists(percorsoFile) Then IO.File.Delete(percorsoFile)

        FileOpen(FileNumber, percorsoFile, OpenMode.Binary, OpenAccess.Default, OpenShare.Default)
        CodOp = &H8ES
        FilePut(FileNumber, CodOp, 1)

        FileClose(FileNumber)
        Return True

    End Function

    ''' <summary>
    ''' Reads Tags.dat into the tag collection: NumRK from position 1, CodOp from 3 and a block
    ''' index idFlash from 4. Then come 5-byte records from position 5, each a 4-character code
    ''' followed by a user byte.
    ''' </summary>
    Sub LeggiTagsNP()
        Dim I3 As Short
        Dim FileNumber As Short
        Dim fileName As String
        Dim iCount As Short
        Dim DataPointer As Short
        Dim t As CTags
        Dim utente As Byte
        Dim TagCode As Compatibility.VB6.FixedLengthString = New Compatibility.VB6.FixedLengthString(4)


        FileNumber = FreeFile()
        fileName = NEW_DRV_PATH & "Tags.dat"
        FileOpen(FileNumber, fileName, OpenMode.Binary, OpenAccess.Default, OpenShare.Default)

        FileGet(FileNumber, NumRK, 1)
        FileGet(FileNumber, CodOp, 3)
        Dim idFlash As Byte
        FileGet(FileNumber, idFlash, 4)


        DataPointer = 5
        ' Record iCount / 5 of block idFlash maps to tag I3 + 1, so blocks sit 16 tags apart, and
        ' the loop runs while iCount is at most NumRK - 3. Example: idFlash 2 with iCount 10 reads
        ' the code from 15 to 18 and the user from 19 into mTags(35). NumRK 13 gives three
        ' records.
        For iCount = 0 To (NumRK - 3) Step 5
            I3 = (iCount \ 5) + (idFlash * 16)
            t = CType(mTags(I3 + 1), CTags)

            ' Tags with no entry are skipped, but iCount still advances, so later records keep
            ' their positions.
            If Not t Is Nothing Then
                FileGet(FileNumber, TagCode.Value, DataPointer + iCount, False)
                t.Codice = TagCode.Value
                FileGet(FileNumber, utente, DataPointer + iCount + 4)
                t.Utente = utente
            End If
            t = Nothing
        Next iCount

        FileClose(FileNumber)
    End Sub

    ''' <summary>
    ''' Reads the two version bytes at positions 4 and 5 of nomefile and stores them in FirmWare as
    ''' text joined by a dot, so bytes 3 and 12 give "3.12". It returns True in every case.
    ''' </summary>
    Function LeggiVersioneFirmwareNP(ByRef nomefile As String, ByVal index As Integer, ByVal family As Integer, ByVal group As Integer) As Boolean
        Dim FileNumber As Short
        Dim FWC As Byte
        Dim FWS As Byte

        FileNumber = FreeFile()
        FileOpen(FileNumber, nomefile, OpenMode.Binary, OpenAccess.Default, OpenShare.Default)
        FileGet(FileNumber, NumRK, 1)
        FileGet(FileNumber, CodOp, 3)
        FileGet(FileNumber, FWC, 4)
        FileGet(FileNumber, FWS, 5)

        FirmWare = Trim(CStr(FWC)) & "." & Trim(CStr(FWS))
        FileClose(FileNumber)

        Return True
    End Function

    ''' <summary>
    ''' Builds the serial number from the four bytes at 4 to 7, lowest byte first, and stores it in
    ''' mProgrammer.NumeroSeriale. It then copies the value into SerialeCentrale through its text
    ''' form.
    ''' </summary>
    Function LeggiSerialeCentraleNP(ByRef nomefile As String, ByVal index As Integer, ByVal family As Integer, ByVal group As Integer) As Boolean
        Dim FileNumber As Short
        Dim Seriale As Long
        Dim x1 As Byte
        Dim x2 As Byte
        Dim x3 As Byte
        Dim x4 As Byte

        FileNumber = FreeFile()
        FileOpen(FileNumber, nomefile, OpenMode.Binary, OpenAccess.Default, OpenShare.Default)
        FileGet(FileNumber, NumRK, 1)
        FileGet(FileNumber, CodOp, 3)

        FileGet(FileNumber, x1, 4)
        FileGet(FileNumber, x2, 5)
        FileGet(FileNumber, x3, 6)
        FileGet(FileNumber, x4, 7)

        ' Example: bytes &H01, &H02, &H00, &H00 give 1 + 512 = 513. The shifts are done on
        ' UInteger, so a high bit from x4 stays a positive value when it reaches the Long.
        Seriale = x1 + (CUInt(x2) << 8) + (CUInt(x3) << 16) + (CUInt(x4) << 24)

        mProgrammer.NumeroSeriale = Seriale
        SerialeCentrale = CLng(mProgrammer.NumeroSeriale.ToString())

        FileClose(FileNumber)
        Return True

    End Function

    ''' <summary>
    ''' Reads 106 bytes from position 4 of CRC.dat, after NumRK and CodOp, and copies them into crc.
    ''' crc must already hold at least 106 elements, or Array.Copy throws.
    ''' </summary>
    Sub LeggiCRC(ByRef crc() As Byte)
        Dim FileNumber As Short
        Dim FileName As String
        Dim appo(0 To 106 - 1) As Byte

        FileNumber = FreeFile()
        FileName = NEW_DRV_PATH & "CRC.dat"

        FileOpen(FileNumber, FileName, OpenMode.Binary, OpenAccess.Default, OpenShare.Default)
        FileGet(FileNumber, NumRK, 1)
        FileGet(FileNumber, CodOp, 3)

        ' With ArrayIsDynamic False no length header is read, so exactly appo.Length bytes come
        ' from the file.
        FileGet(FileNumber, appo, 4, False, False)
        Array.Copy(appo, crc, appo.Length)
        FileClose(FileNumber)

    End Sub

    ''' <summary>
    ''' Loads the LAN module at address indirizzo from Lan.dat, but only when its Tipo is 3. Bit 0
    ''' of byte 4 sets DHCPEnabled, then the IP address, netmask, gateway and DNS take four bytes
    ''' each from 5 to 20.
    ''' </summary>
    Sub LeggiConfModLAN(ByVal indirizzo As Short)
        Dim fileName As String
        Dim fileNumber As Short
        Dim appo As CModuloLAN
        Dim appoa As Byte
        appo = CType(Me.GetMPE(indirizzo), CModuloLAN)
        If appo Is Nothing Then Exit Sub
        If appo.Tipo = 3 Then

            fileNumber = FreeFile()
            fileName = NEW_DRV_PATH & "Lan.dat"
            FileOpen(fileNumber, fileName, OpenMode.Binary, OpenAccess.Default, OpenShare.Default)
            FileGet(fileNumber, NumRK, 1)
            FileGet(fileNumber, CodOp, 3)
            Dim dhcp As Byte
            FileGet(fileNumber, dhcp, 4)
            If (dhcp And 1) = 0 Then
                appo.DHCPEnabled = False
            Else
                appo.DHCPEnabled = True
            End If

            FileGet(fileNumber, appo.IPaddress(0), 5)
            FileGet(fileNumber, appo.IPaddress(1), 6)
            FileGet(fileNumber, appo.IPaddress(2), 7)
            FileGet(fileNumber, appo.IPaddress(3), 8)

            FileGet(fileNumber, appo.netMask(0), 9)
            FileGet(fileNumber, appo.netMask(1), 10)
            FileGet(fileNumber, appo.netMask(2), 11)
            FileGet(fileNumber, appo.netMask(3), 12)

            FileGet(fileNumber, appo.gateWay(0), 13)
            FileGet(fileNumber, appo.gateWay(1), 14)
            FileGet(fileNumber, appo.gateWay(2), 15)
            FileGet(fileNumber, appo.gateWay(3), 16)

            FileGet(fileNumber, appo.dns(0), 17)
            FileGet(fileNumber, appo.dns(1), 18)
            FileGet(fileNumber, appo.dns(2), 19)
            FileGet(fileNumber, appo.dns(3), 20)
            ' updateIP is called only after all sixteen address bytes have been read into the
            ' module.
            appo.updateIP()


            ' The port is stored high byte first: &H1F at 21 and &H90 at 22 give &H1F90 = 8080.
            FileGet(fileNumber, appoa, 21)
            appo.appPort = appoa
            appo.appPort = appo.appPort << 8
            FileGet(fileNumber, appoa, 22)
            appo.appPort = appo.appPort Or appoa

            FileGet(fileNumber, appoa, 23)


            FileGet(fileNumber, appoa, 24)



            FileClose(fileNumber)

        End If

    End Sub

End Class
