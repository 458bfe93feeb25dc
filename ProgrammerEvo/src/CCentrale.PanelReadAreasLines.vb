' Reads binary configuration records downloaded from the panel and copies them into the in-memory
' areas, lines, partitions, outputs and keypads held in the class collections. Each reader opens
' its file in binary mode with FreeFile and FileOpen, takes NumRK from byte 1, CodOp from byte 3
' and the zero-based index of the target object from byte 4, then decodes fields from byte 5 on,
' with FileGet positions counted from 1. The target is fetched with that index plus one from
' mAree, mLinee, mPartizioni, mUscite or mTastiere. Shared scratch fields such as LclArea,
' LclLinea and LclUscita are reused across calls and set back to Nothing. The area reader also
' rewrites partition, output, audio and inserter ownership, and the partition reader rewrites line
' partition masks, so the order in which records are applied changes the final links.
Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic.Compatibility

Partial Friend Class CCentrale


    ''' <summary>
    ''' Decodes an area record with a cursor, canc, that walks the fixed-size sections in turn,
    ''' skipping sections whose size constant is zero and reading only the bytes each step needs. It
    ''' always returns True; when the area is missing it only closes the file. Because canc is a
    ''' Byte and every advance goes through CByte, the total offset must stay within 255 or an
    ''' overflow exception is raised.
    ''' </summary>
    Function AggiornaAreaDaCentraleNP(ByRef nomefile As String, ByVal index As Integer, ByVal family As Integer, ByVal group As Integer) As Boolean
        Dim i As Byte
        Dim ind As Byte
        Dim A As Short
        Dim canc As Byte
        Dim nf As Short
        Dim dato As Short
        Dim lett As Byte
        Dim aux As Byte
        Dim lscambio As Byte
        Dim AreaRifer As Byte

        nf = FreeFile()
        FileOpen(nf, nomefile, OpenMode.Binary)

        ' Decoding runs only when Err.Number is zero; the file is closed and True returned either
        ' way.
        If Err.Number = 0 Then

            FileGet(nf, NumRK, 1)
            FileGet(nf, CodOp, 3)

            FileGet(nf, AreaRifer, 4)
            A = 5

            ' AreaRifer is zero-based in the file while the collections are one-based.
            LclArea = mAree.Item(AreaRifer + 1)

            If Not LclArea Is Nothing Then

                LclArea.PartAreaCom = 0

                With LclArea

                    ' canc starts at the first data byte, 5, and each section size is added to it
                    ' so that later FileGet calls land on the right byte.
                    canc = A

                    ' Lines are not read from the record: every line present is tied to this area
                    ' and its section is just skipped.
                    For i = 1 To Costanti.NMAX_LINEE
                        LclLinea = mLinee.Item(i)
                        If Not LclLinea Is Nothing Then
                            LclLinea.Area = AreaRifer + 1
                            LclLinea.Assegnata = True
                        End If
                        LclLinea = Nothing
                    Next i

                    canc = CByte(canc + Costanti.NBYTE_LINEE)

                    ' USCITE - Indica solo l'appartenenza, preso dalla gestione degli allarmi

                    For i = 1 To Costanti.NMAX_USCITE
                        LclUscita = mUscite.Item(i)
                        If Not LclUscita Is Nothing Then
                            ' An output keeps an area only while a single area claims it. An
                            ' unassigned output (0) takes this area, one owned by a different area
                            ' becomes 255, and 255 stays 255 on later areas. Example: an output in
                            ' area 2 that is read again for area 3 becomes 255.
                            Select Case LclUscita.Area
                                Case 0
                                    LclUscita.Area = AreaRifer + 1
                                Case 255
                                    LclUscita.Area = 255
                                Case Else
                                    If LclUscita.Area <> AreaRifer + 1 Then
                                        LclUscita.Area = 255
                                    End If
                            End Select

                            If LclUscita.Definita Then
                                LclUscita.Assegnata = True
                            End If
                            LclUscita = Nothing
                        End If
                    Next i

                    canc = CByte(canc + Costanti.NBYTE_USCITE)

                    ' COME CI SI ASPETTA, PER GRUPPI DI 8 CONTIENE TUTTO

                    If Costanti.NBYTE_PARTIZIONI Then

                        ' Each byte is a bitmask of eight partitions: bit i of byte ind maps to
                        ' partition ind*8+i+1, and bits beyond NMAX_PARTIZIONI are ignored.
                        ' Example: a first byte of &H05 puts partitions 1 and 3 into this area.
                        For ind = 0 To Costanti.NBYTE_PARTIZIONI - 1

                            FileGet(nf, lett, ind + canc)

                            For i = 0 To 7
                                If ind * 8 + i + 1 <= Costanti.NMAX_PARTIZIONI Then
                                    Dim LclPartizione As CPartizione = mPartizioni.Item(ind * 8 + i + 1)
                                    If Not LclPartizione Is Nothing Then
                                        ' Reading area 0 clears every partition's area and
                                        ' assignment. Later areas only set them, so a partition
                                        ' named by several areas ends up with the last one read.
                                        If AreaRifer = 0 Then
                                            LclPartizione.Area = 0
                                            LclPartizione.Assegnata = False
                                        End If
                                        If lett And (1 << i) Then
                                            LclPartizione.Area = AreaRifer + 1
                                            LclPartizione.Assegnata = True
                                        End If
                                    End If
                                    LclPartizione = Nothing
                                End If
                            Next i
                        Next ind

                        canc = CByte(canc + Costanti.NBYTE_PARTIZIONI)

                    End If

                    If Costanti.NBYTE_AUDIO Then

                        ' Audio modules have no per-area data here; each module present is
                        ' assigned to the current area.
                        For i = 0 To Costanti.NMAX_AUDIO - 1
                            LclModuloAudio = mModuliAudio.Item(i + 1)
                            If Not LclModuloAudio Is Nothing Then
                                LclModuloAudio.Area = AreaRifer + 1
                            End If
                            LclModuloAudio = Nothing
                        Next i
                    End If

                    canc = CByte(canc + Costanti.NBYTE_AUDIO)

                    If Costanti.NBYTE_INSERITORI Then

                        For ind = 0 To Costanti.NBYTE_INSERITORI - 1

                            FileGet(nf, lett, ind + canc)

                            For i = 0 To 7
                                If i + ind * 8 + 1 <= Costanti.NMAX_INSERITORI Then
                                    LclInseritore = mInseritori.Item(i + 1 + (ind * 8))
                                    If Not LclInseritore Is Nothing Then
                                        If AreaRifer = 0 Then
                                            LclInseritore.Area = 0 ' QUESTO SERVE NEL CASO CHE SE CI PASSAMO NON RESETTI 
                                        End If
                                        ' Unlike partitions, an inserter's Area is a bitmask of
                                        ' areas: bit AreaRifer is ORed in after area 0 has cleared
                                        ' it. Example: an inserter listed by areas 0 and 2 ends
                                        ' with Area = 1 Or 4 = 5.
                                        If (lett And 2 ^ i) = 2 ^ i Then
                                            lscambio = 2 ^ AreaRifer
                                            LclInseritore.Area = LclInseritore.Area Or lscambio
                                        End If
                                    End If
                                    LclInseritore = Nothing
                                End If
                            Next i
                        Next ind

                        canc = CByte(canc + Costanti.NBYTE_INSERITORI)

                    End If

                    ' The synoptic and internet sections carry nothing used here and are only
                    ' skipped.
                    If Costanti.NBYTE_SINOTTICI Then
                        canc = CByte(canc + Costanti.NBYTE_SINOTTICI)
                    End If
                    ' serve per gli utenti solo per il web
                    If Costanti.NBYTE_INTERNET Then
                        canc = CByte(canc + Costanti.NBYTE_INTERNET)
                    End If

                    If Costanti.NBYTE_AREE Then

                        ' in realtà contiene le sole associazioni portafogli-area a pawcec
                        ' si può dire che le prime 8 informazioni sono buone anche a livello centrale

                        For ind = 0 To Costanti.NBYTE_AREE - 1

                            FileGet(nf, lett, ind + canc)

                            ' Only the last byte of the areas section is used. If it is zero, the
                            ' area is undefined. Otherwise the area's own bit marks it defined (a
                            ' clear own bit leaves Definita unchanged) and the other bits become
                            ' Dipendenza. Example: AreaRifer 2 with byte &H0D gives Definita True
                            ' and Dipendenza &H09.
                            If ind + 1 = Costanti.NBYTE_AREE Then
                                If lett = 0 Then
                                    .Definita = False
                                Else
                                    ' mette a 1 il BIT relativo alla partizione
                                    If (lett And 2 ^ AreaRifer) = 2 ^ AreaRifer Then
                                        .Definita = True
                                    End If
                                    ' e infine toglie il bit da definita
                                    .Dipendenza = lett And (Not 2 ^ AreaRifer)
                                End If
                            End If

                        Next ind

                        canc = CByte(canc + Costanti.NBYTE_AREE)

                    End If

                    ' A count byte follows, then that many zero-based partition indexes; each
                    ' valid one gets Ordine equal to its one-based position. Example: count 3 with
                    ' bytes 4, 255, 1 sets partition 5 to 1 and partition 2 to 3, and the 255 slot
                    ' is skipped but still counted.
                    FileGet(nf, lett, canc)
                    aux = lett
                    canc = CByte(canc + 1)

                    If aux Then

                        For ind = 0 To aux - 1

                            FileGet(nf, lett, ind + canc)

                            If lett <> 255 And lett < Costanti.NMAX_PARTIZIONI Then
                                Dim LclPartizione As CPartizione = mPartizioni.Item(lett + 1)
                                If Not LclPartizione Is Nothing Then
                                    LclPartizione.Ordine = ind + 1
                                End If
                                LclPartizione = Nothing
                            End If

                        Next ind

                        canc = CByte(canc + aux)

                    End If

                    FileGet(nf, lett, canc)
                    .RitMancRete = lett
                    canc = CByte(canc + 1)

                    FileGet(nf, lett, canc)
                    .KeyNumTentativi = lett
                    canc = CByte(canc + 1)

                    ' This byte and the one after KeyLockTime are read but not stored; they only
                    ' advance canc.
                    FileGet(nf, lett, canc)
                    canc = CByte(canc + 1)

                    FileGet(nf, lett, canc)
                    .KeyLockTime = lett
                    canc = CByte(canc + 1)

                    FileGet(nf, lett, canc)
                    canc = CByte(canc + 1)

                    FileGet(nf, lett, canc)
                    .TempoAttivazione = lett
                    canc = CByte(canc + 1)

                    FileGet(nf, lett, canc)
                    ' Bits 2 to 6 give the overtime limit in steps of 15, and bit 7 sets or clears
                    ' bit 2 of Opzioni. Example: byte 40 gives (40 And 124)\4 = 10, so 150.
                    .MassimoStraordinario = CShort(((lett And 124) \ 4) * 15)
                    .Opzioni = CShort(IIf((lett And 128) = 128, .Opzioni Or &H4S, .Opzioni And Not &H4S))
                    canc = CByte(canc + 1)

                    FileGet(nf, lett, canc)

                    ' Each bit of this byte drives one Opzioni bit: bit 0 to 13, 1 to 11, 2 to 0,
                    ' 3 to 4, 4 to 5, 5 to 3 and 7 to 1, while bit 6 is skipped. AreaRifer is
                    ' reused as the target bit number, so it no longer holds the area index after
                    ' this loop.
                    For i = 0 To 7

                        Select Case i

                            Case 0
                                AreaRifer = 13

                            Case 1
                                AreaRifer = 11

                            Case 2
                                AreaRifer = 0

                            Case 3
                                AreaRifer = 4

                            Case 4
                                AreaRifer = 5

                            Case 5
                                AreaRifer = 3

                            Case 6
                                Continue For

                            Case 7
                                AreaRifer = 1

                        End Select

                        dato = CShort(lett And 2 ^ i)

                        If dato = 2 ^ i Then
                            .Opzioni = CShort(.Opzioni Or 2 ^ AreaRifer)
                        Else
                            .Opzioni = CShort(.Opzioni And Not 2 ^ AreaRifer)
                        End If

                    Next i

                    canc = CByte(canc + 1)

                    ' dato is a Short, so FileGet reads two bytes here and canc moves on by 2.
                    FileGet(nf, dato, canc)
                    .Suoni = dato
                    canc = CByte(canc + 2)

                    FileGet(nf, lett, canc)
                    .TempoAndLinea = lett
                    canc = CByte(canc + 1)

                    FileGet(nf, lett, canc)
                    .FineTempoUscita = lett

                End With

            End If

        End If

        ' LclArea is shared class state; clearing it keeps later calls from seeing this area.
        LclArea = Nothing
        FileClose(nf)
        AggiornaAreaDaCentraleNP = True

    End Function

    ''' <summary>
    ''' Decodes a line record in which byte 4 is the zero-based line index and loop step l reads the
    ''' field at byte l+5, for NumRK-1 steps. Sensitivity, integration time and pulse count are held
    ''' in locals and written only at step 11, so a shorter record leaves them unchanged. It always
    ''' returns True.
    ''' </summary>
    Function AggiornaLineaDaCentraleNP(ByRef nomefile As String, ByVal index As Integer, ByVal family As Integer, ByVal group As Integer) As Boolean
        Dim l As Short
        Dim lBitConf As Byte
        Dim lBuffer As Byte
        Dim lArea As Byte = 0
        Dim A As Short
        Dim lImpulsi As Short
        Dim lSensibilità As Short
        Dim lTempoInteg As Short
        Dim nfile As Short = FreeFile()

        FileOpen(nfile, nomefile, OpenMode.Binary)

        If Err.Number = 0 Then

            FileGet(nfile, NumRK, 1)
            FileGet(nfile, CodOp, 3)

            FileGet(nfile, lArea, 4)
            A = 5

            LclLinea = mLinee.Item(lArea + 1)
            If Not LclLinea Is Nothing Then

                For l = 0 To NumRK - 2

                    Select Case l

                        Case 0

                            FileGet(nfile, lBitConf, l + A)
                            ' The low nibble replaces the low Opzioni bits while the bits kept by
                            ' OLD_FILE_STR survive. Tipo comes from those masked bits shifted down
                            ' four, and type codes 10 and 11 are renumbered to 9 and 10.
                            LclLinea.Opzioni = CByte(LclLinea.Opzioni And OLD_FILE_STR Or lBitConf And &HF)
                            LclLinea.Tipo = CByte((lBitConf And OLD_FILE_STR) \ &H10)

                            Select Case LclLinea.Tipo

                                Case 10
                                    LclLinea.Tipo = 9

                                Case 11
                                    LclLinea.Tipo = 10

                            End Select

                        Case 1
                            FileGet(nfile, lBitConf, l + A)
                            ' Bit 0 goes to Opzioni bit 4. Bits 1 to 3 give TipoRFL, remapped 4 to
                            ' 1, 5 to 4 and 6 to 0, and the upper bits are held as the pulse
                            ' count.
                            LclLinea.Opzioni = CByte(LclLinea.Opzioni And &HEF Or (lBitConf And &H1S) * &H10S)
                            LclLinea.TipoRFL = (lBitConf And &HE) \ 2

                            Select Case LclLinea.TipoRFL

                                Case 4

                                    LclLinea.TipoRFL = 1
                                Case 5
                                    LclLinea.TipoRFL = 4

                                Case 6
                                    LclLinea.TipoRFL = 0

                            End Select

                            lImpulsi = CShort((lBitConf And OLD_FILE_STR) \ &H10)

                        Case 2

                            FileGet(nfile, lBuffer, l + A)
                            lSensibilità = lBuffer

                        Case 3

                            FileGet(nfile, lBuffer, l + A)
                            lTempoInteg = lBuffer

                        Case 4

                            FileGet(nfile, lBuffer, l + A)
                            ' 255 means none and becomes 0; any other value is made one-based.
                            LclLinea.InAndCon = CByte(IIf(lBuffer = 255, 0, lBuffer + 1))

                        Case 5

                            FileGet(nfile, lBuffer, l + A)
                            ' Steps 5 to 7 depend on the Tipo set at step 0, so the step order
                            ' matters: type 8 gets key settings here and other types get times.
                            If LclLinea.Tipo = 8 Then
                                ' A value of 255 leaves UtenteChiave as it was; any other value is
                                ' made one-based.
                                If lBuffer < 255 Then
                                    LclLinea.UtenteChiave = CByte(lBuffer + 1)
                                End If
                            ElseIf LclLinea.Tipo = 3 Or LclLinea.Tipo = 9 Then
                                LclLinea.TRitardo = lBuffer
                            Else
                                LclLinea.TIngresso = lBuffer
                            End If


                        Case 6
                            FileGet(nfile, lBuffer, l + A)
                            If LclLinea.Tipo = 8 Then
                                ' Bit 0 is the command user and bits 1 to 7 are the key options.
                                LclLinea.UtenteCMD = CByte(lBuffer And &H1S)
                                LclLinea.OptChiave = CByte((lBuffer And &HFE) \ 2)
                            Else
                                LclLinea.TUscita = lBuffer
                            End If

                        Case 7

                            If LclLinea.Tipo = 8 Then
                                FileGet(nfile, lBuffer, l + A)
                                If Not lBuffer = 255 Then
                                    ' UscitaChiave is made one-based except for 255, which is kept
                                    ' as is.
                                    LclLinea.UscitaChiave = CByte(lBuffer + 1)
                                Else
                                    LclLinea.UscitaChiave = lBuffer
                                End If
                            Else
                                Dim lb As Short
                                ' lb is a Short, so this reads two bytes, 12 and 13, covering the
                                ' slot of step 8; for type 8 only one byte is read.
                                FileGet(nfile, lb, l + A)
                                LclLinea.TAllarme = lb
                            End If


                        Case 8

                            ' QUESTO CAMPO MASSIMO NON LO TRATTIAMO

                        Case 9

                            FileGet(nfile, lBuffer, l + A)
                            LclLinea.MaxAllLinea = lBuffer

                        Case 10

                            FileGet(nfile, lBuffer, l + A)
                            ' The low nibble replaces the low nibble of ImpulsiConferma, bit 5
                            ' replaces Opzioni bit 5, and bits 6 to 7 give OptSens, from 0 to 3.
                            LclLinea.ImpulsiConferma = CByte(LclLinea.ImpulsiConferma And &HF0S Or lBuffer And &HF)
                            LclLinea.Opzioni = CByte(LclLinea.Opzioni And &HDFS Or lBuffer And &H20)
                            LclLinea.OptSens = (lBuffer And &HC0S) \ 64

                        Case 11

                            FileGet(nfile, lBuffer, l + A)
                            ' As the last step, this also commits the values held from steps 1 to
                            ' 3.
                            LclLinea.TempoConferma = lBuffer
                            LclLinea.Impulsi = lImpulsi
                            LclLinea.TempoIntegrazione = lTempoInteg
                            LclLinea.Sensibilità = lSensibilità

                    End Select

                Next l

            End If

        End If

        FileClose(nfile)
        AggiornaLineaDaCentraleNP = True

    End Function

    ''' <summary>
    ''' Decodes a partition record in which byte 4 is the zero-based partition index and ln =
    ''' 2^index is its bit in each line's Partizione mask. Each line byte sets that bit on lines
    ''' whose flag is set and clears it on the others, so the record replaces this partition's line
    ''' membership. It always returns True.
    ''' </summary>
    Function AggiornaPartizioneDaCentraleNP(ByRef nomefile As String, ByVal index As Integer, ByVal family As Integer, ByVal group As Integer) As Boolean
        Dim ll As Byte
        Dim ind As Short
        Dim canc As Short
        Dim PartRifer As Byte
        Dim nf As Short
        Dim lett As Byte
        Dim baseLinea As Byte
        Dim ln As Long
        Dim LclPartizione As CPartizione

        nf = FreeFile()
        FileOpen(nf, nomefile, OpenMode.Binary)

        If Err.Number = 0 Then

            FileGet(nf, NumRK, 1)
            FileGet(nf, CodOp, 3)


            ' ahime mette il valore direttamente tra i due caratteri 4 e 5!

            FileGet(nf, PartRifer, 4)

            ln = CLng(2 ^ PartRifer)

            canc = 5

            LclPartizione = mPartizioni.Item(PartRifer + 1)

            If Not LclPartizione Is Nothing Then

                ' PER IL CONCETTO DI LINEE DI UNA PARTIZIONE

                For ind = 0 To Costanti.NBYTE_LINEE - 1

                    FileGet(nf, lett, ind + canc)

                    baseLinea = CByte(ind * 8)

                    For ll = 0 To 7
                        ' metto per ogni bit zeto questo passaggio 
                        ' qui è necessario agire per ogni bit 
                        If (lett And 2 ^ ll) = 2 ^ ll Then
                            ' A failed lookup is swallowed here, and only a line that is not
                            ' Nothing is changed.
                            Try
                                LclLinea = mLinee.Item(CByte(ll + baseLinea) + 1)
                            Catch ex As Exception
                            End Try
                            If Not LclLinea Is Nothing Then
                                LclLinea.Partizione = LclLinea.Partizione Or ln
                            End If
                            LclLinea = Nothing
                        Else
                            LclLinea = Nothing
                            ' Clearing is limited to indexes within NMAX_LINEE.
                            If CByte(ll + baseLinea) + 1 <= Costanti.NMAX_LINEE Then
                                Try
                                    LclLinea = mLinee.Item(CByte(ll + baseLinea) + 1)
                                Catch ex As Exception
                                    LclLinea = Nothing
                                End Try
                            End If
                            If Not LclLinea Is Nothing Then
                                LclLinea.Partizione = LclLinea.Partizione And Not ln
                            End If
                            LclLinea = Nothing
                        End If
                    Next ll
                Next ind

                ' The offset of the option byte is counted from the start position 5, not from the
                ' line bytes read, so it lands at byte 13 plus NBYTE_AREE.
                canc = CShort(canc + 8S + Costanti.NBYTE_AREE)

                FileGet(nf, lett, canc)
                LclPartizione.OptPart = lett

            End If

        End If

        FileClose(nf)
        AggiornaPartizioneDaCentraleNP = True

    End Function

    ''' <summary>
    ''' Decodes Uscita.dat from the driver path: byte 4 picks the zero-based output, and step i
    ''' reads the field at byte i+5, for NumRK-1 steps. It returns True only when step 1 ran and its
    ''' bit 2 was set, and False otherwise.
    ''' </summary>
    Function AggiornaUscitaDaCentraleNP() As Boolean
        Dim nfile As Short
        Dim filename As String
        Dim lbyte As Byte
        Dim alp As Short
        Dim i As Short
        Dim dato As Short
        Dim appo As Short
        Dim AreaRifer As Byte
        Dim Suono As Boolean = False
        Dim counter As Byte

        nfile = FreeFile()
        filename = modCE64.NEW_DRV_PATH & "Uscita.dat"
        FileOpen(nfile, filename, OpenMode.Binary)

        If Err.Number = 0 Then

            FileGet(nfile, NumRK, 1)
            FileGet(nfile, CodOp, 3)
            FileGet(nfile, AreaRifer, 4)
            alp = 5

            LclUscita = mUscite.Item(AreaRifer + 1)
            If Not LclUscita Is Nothing Then

                With LclUscita

                    For i = 0 To NumRK - 2

                        Select Case i

                            Case 0

                                FileGet(nfile, lbyte, i + alp)
                                ' In the flag byte, bit 0 is manual, bit 1 ignores the partition
                                ' set, bit 2 is excluded, bit 3 is defined, bits 5 to 6 give Stato
                                ' (0 to 3) and bit 7 gives Sicurezza.
                                .Manuale = CBool(IIf((lbyte And 1) = 0, False, True))
                                .IngnoraPartSet = ((lbyte And 2) \ 2) <> 0
                                If (lbyte And 4) = 4 Then .Esclusa = True Else .Esclusa = False
                                If (lbyte And 8) = 8 Then .Definita = True Else .Definita = False
                                .Stato = CByte((lbyte And 96) \ 32)
                                .Sicurezza = CByte((lbyte And 128) \ 128)

                            Case 1

                                FileGet(nfile, lbyte, i + alp)
                                ' When ID is positive, LetEventiUscita is called ID times, each
                                ' time with the value of GetEventiUscita(0), False and 0.
                                If .ID > 0 Then
                                    appo = CShort(.ID - 1S)
                                    For counter = 0 To CByte(appo)
                                        Dim [on] As Boolean = False
                                        .LetEventiUscita(.GetEventiUscita(0), [on], 0)
                                    Next
                                End If
                                If (lbyte And 4) = 4 Then Suono = True

                            Case 2

                                ' dato is a Short, so RitardoAttivazione takes bytes 7 and 8.
                                FileGet(nfile, dato, i + alp)
                                .RitardoAttivazione = dato


                            Case 3

                                ' The +1 skips the second byte of the previous Short, so Durata is
                                ' read from bytes 9 and 10.
                                FileGet(nfile, dato, i + alp + 1)
                                .Durata = dato


                        End Select

                    Next i

                End With

            End If

        End If

        FileClose(nfile)
        AggiornaUscitaDaCentraleNP = Suono

    End Function
    ''' <summary>
    ''' Decodes Tastiera.dat from the driver path: byte 4 picks the zero-based keypad, and step
    ''' index reads byte index+5, for NumRK-2 steps. The returned list stays empty unless the keypad
    ''' exists and step 4 is reached.
    ''' </summary>
    Function AggiornaTastieraDaCentraleNP() As Collections.Generic.List(Of Integer)
        Dim i As Byte
        Dim BufferTastiera As Byte
        Dim TastieraRiferita As Byte
        Dim nf As Short
        Dim index As Short
        Dim filename As String
        Dim lista As New Collections.Generic.List(Of Integer)
        Dim A As Short

        nf = FreeFile()
        filename = modCE64.NEW_DRV_PATH & "Tastiera.dat"
        FileOpen(nf, filename, OpenMode.Binary)

        If Err.Number = 0 Then

            FileGet(nf, NumRK, 1)
            FileGet(nf, CodOp, 3)
            FileGet(nf, TastieraRiferita, 4)
            A = 5

            LclTastiera = mTastiere.Item(TastieraRiferita + 1)

            If LclTastiera IsNot Nothing Then

                With LclTastiera

                    For index = 0 To NumRK - 3
                        FileGet(nf, BufferTastiera, index + A)
                        Select Case index
                            Case 0
                                .AreeTastiera = BufferTastiera
                            Case 1
                                ' Bits 0 to 4 are the buzzer setting and bits 6 to 7 the model;
                                ' bit 5 is not read.
                                .Buzzer = BufferTastiera And 31
                                .ModelloTastiera = (BufferTastiera And 192) \ 64
                            Case 2
                                ' The byte holds four 2-bit fields. Example: &HB6 gives key
                                ' lighting 2, LCD lighting 1, LED 3 and lighting time 2.
                                .IlluminazioneTasti = BufferTastiera And 3
                                .IlluminazioneLCD = (BufferTastiera And 12) \ 4
                                .LED = (BufferTastiera And 48) \ 16
                                .TempoIlluminazione = (BufferTastiera And 192) \ 64
                            Case 3
                                .Contrasto = BufferTastiera
                            Case 4
                                ' Step 4 ignores the byte value and adds the numbers 0 to 11 to
                                ' the list.
                                For i = 0 To 11
                                    lista.Add(i)
                                Next
                            Case 5

                        End Select
                    Next index
                End With
            End If

        End If

        FileClose(nf)
        Return lista
    End Function

End Class
