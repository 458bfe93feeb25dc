' Writes a single area's setup and the panel's name tables into binary .dat files under
' NEW_DRV_PATH. Both methods delete any older copy of the file and open it in Binary mode under a
' FreeFile handle. They write an opcode, which they also keep in the shared CodOp field, at byte 1
' and a selector at byte 2, then fill fixed offsets after that. ScriviAreaNP turns the line,
' output, partition, microphone and inseritore collections into bitmaps for one area, then appends
' that area's parameters and packed option bytes. ScriviNomi writes names as 16-character slots in
' blocks sized by the *_PROTOCOLLO constants. Both methods set class fields (LenFileAttesa, NumRK)
' as they go.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility
Partial Friend Class CCentrale
    ''' <summary>
    ''' Builds Area.dat for the zero-based area nArea and returns True. It returns False, and
    ''' creates no file, when the area is not in mAree.
    ''' </summary>
    Public Function ScriviAreaNP(ByRef Filename As String, ByVal nArea As Integer, ByVal b2 As Integer) As Boolean
        Dim mArea As CArea
        Dim mLinea As CLinea
        Dim mUscita As CUscita
        Dim mPartizione As CPartizione
        Dim mMicrofono As CMicrofono
        Dim mInseritore As CInseritore
        Dim DB1 As Short, NumSuoni As Short
        Dim NomeFile As String
        Dim RRSPart As Byte, LastAddr As Byte
        ' The bitmap arrays are used from index 1, and element 0 is never written to the file.
        ' ListaParti is indexed by each partition's Ordine value.
        Dim ByteLinee(8) As Byte, ByteUscite(8) As Byte, ByteParti(4) As Byte, ByteAudio(2) As Byte, ByteInserit(2) As Byte, ListaParti(32) As Byte
        Dim i As Short, j As Short, IndiceByte As Short, IndiceBit As Short, ValoreBit As Byte
        ' Every order position starts at &HFF, so positions that no partition of this area fills
        ' are written as FF in the file.
        For i = 1 To NMAX_PARTIZIONI
            ListaParti(i) = &HFF
        Next
        ' Keys are two-digit and one-based, so nArea 0 looks up "A01".
        mArea = mAree.Item("A" & VB6.Format(nArea + 1, "00"))
        If mArea IsNot Nothing Then
            'linee appartenenti all'area
            For Each mLinea In mLinee
                If mLinea.Numero <= NMAX_LINEE Then
                    IndiceByte = (mLinea.Numero - 1) \ 8 + 1
                    IndiceBit = (mLinea.Numero - 1) Mod 8
                    If IndiceBit = 7 Then
                        ValoreBit = &H80
                    Else
                        ValoreBit = CByte(2 ^ IndiceBit)
                    End If
                    ByteLinee(IndiceByte) = ByteLinee(IndiceByte) Or ValoreBit
                End If
            Next
            'uscite appartenenti all'area
            For Each mUscita In mUscite
                If mUscita.Numero <= NMAX_USCITE Then
                    IndiceByte = (mUscita.Numero - 1) \ 8 + 1
                    IndiceBit = (mUscita.Numero - 1) Mod 8
                    If IndiceBit = 7 Then
                        ValoreBit = &H80
                    Else
                        ValoreBit = CByte(2 ^ IndiceBit)
                    End If
                    ByteUscite(IndiceByte) = ByteUscite(IndiceByte) Or ValoreBit
                End If
            Next
            'partizioni assegnate all'area
            RRSPart = 0
            For Each mPartizione In mPartizioni
                If mPartizione.Numero <= NMAX_PARTIZIONI Then
                    ' The same one-based mapping as for lines, e.g. partition 8 gives byte 1 and
                    ' bit 7 (&H80).
                    IndiceByte = (mPartizione.Numero - 1) \ 8 + 1
                    IndiceBit = (mPartizione.Numero - 1) Mod 8
                    If IndiceBit = 7 Then
                        ValoreBit = &H80
                    Else
                        ValoreBit = CByte(2 ^ IndiceBit)
                    End If
                    ' The bit is set only for partitions that are assigned and whose Area equals
                    ' nArea+1, and it is cleared otherwise. A matching partition also stores its
                    ' zero-based number at its Ordine position and is counted in RRSPart.
                    If mPartizione.Assegnata Then
                        If mPartizione.Area = nArea + 1 Then
                            ByteParti(IndiceByte) = ByteParti(IndiceByte) Or ValoreBit
                            ListaParti(mPartizione.Ordine) = CByte(mPartizione.Numero - 1)
                            RRSPart = RRSPart + 1
                        Else
                            ByteParti(IndiceByte) = ByteParti(IndiceByte) And Not ValoreBit
                        End If
                    Else
                        ByteParti(IndiceByte) = ByteParti(IndiceByte) And Not ValoreBit
                    End If
                End If
            Next
            'MICROFONI dell'Area
            For Each mMicrofono In mModuliAudio
                If mMicrofono.Numero <= NMAX_AUDIO Then
                    ' Microphone numbers are used without subtracting 1, so numbering is taken as
                    ' zero-based. Microphone 0 is byte 1 bit 0, and microphone 10 is byte 2 bit 2
                    ' (value 4).
                    IndiceByte = mMicrofono.Numero \ 8 + 1
                    IndiceBit = mMicrofono.Numero Mod 8
                    If IndiceBit = 7 Then
                        ValoreBit = &H80
                    Else
                        ValoreBit = CByte(2 ^ IndiceBit)
                    End If
                    If mMicrofono.Presente Then
                        If mMicrofono.Area = nArea + 1 Then
                            ByteAudio(IndiceByte) = ByteAudio(IndiceByte) Or ValoreBit
                        Else
                            ByteAudio(IndiceByte) = ByteAudio(IndiceByte) And Not ValoreBit
                        End If
                    Else
                        ByteAudio(IndiceByte) = ByteAudio(IndiceByte) And Not ValoreBit
                    End If
                End If
            Next
            'INSERITORI dell'Area
            For Each mInseritore In mInseritori
                If mInseritore.Numero <= NMAX_INSERITORI Then
                    IndiceByte = mInseritore.Numero \ 8 + 1
                    IndiceBit = mInseritore.Numero Mod 8
                    If IndiceBit = 7 Then
                        ValoreBit = &H80
                    Else
                        ValoreBit = CByte(2 ^ IndiceBit)
                    End If
                    ' An inseritore's Area is a bitmask of areas, and bit nArea marks membership.
                    ' For nArea 2 the mask is 4, so Area 5 (binary 101) includes it and Area 3
                    ' does not.
                    If (mInseritore.Area And CLng(2 ^ nArea)) = 2 ^ nArea Then
                        ByteInserit(IndiceByte) = ByteInserit(IndiceByte) Or ValoreBit
                    Else
                        ByteInserit(IndiceByte) = ByteInserit(IndiceByte) And Not ValoreBit
                    End If
                End If
            Next
            NomeFile = NEW_DRV_PATH & "Area.dat"
            ' Deleting first keeps bytes from a longer earlier file from surviving past the new
            ' end.
            If System.IO.File.Exists(NomeFile) Then System.IO.File.Delete(NomeFile)
            DB1 = FreeFile()
            CodOp = 116
            ' In Binary mode the record argument of FilePut is the one-based byte position, so
            ' every write below lands at an absolute offset.
            FileOpen(DB1, NomeFile, OpenMode.Binary)
            FilePut(DB1, CodOp, 1) 'scrive CODOP e variabili
            FilePut(DB1, CByte(nArea), 2)
            ' The payload starts at byte 3, after the opcode and the area number. Each bitmap
            ' block then moves LastAddr on by its NBYTE_ constant, so the lines occupy bytes 3 to
            ' 2+NBYTE_LINEE and the outputs follow directly.
            LastAddr = 3
            For IndiceByte = 0 To NBYTE_LINEE - 1
                FilePut(DB1, ByteLinee(IndiceByte + 1), LastAddr + IndiceByte)
            Next
            LastAddr = CByte(LastAddr + NBYTE_LINEE)
            For IndiceByte = 0 To NBYTE_USCITE - 1
                FilePut(DB1, ByteUscite(IndiceByte + 1), LastAddr + IndiceByte)
            Next
            LastAddr = CByte(LastAddr + NBYTE_USCITE)
            For IndiceByte = 0 To NBYTE_PARTIZIONI - 1
                FilePut(DB1, ByteParti(IndiceByte + 1), LastAddr + IndiceByte)
            Next
            LastAddr = CByte(LastAddr + NBYTE_PARTIZIONI)
            For IndiceByte = 0 To NBYTE_AUDIO - 1
                FilePut(DB1, ByteAudio(IndiceByte + 1), LastAddr + IndiceByte)
            Next
            LastAddr = CByte(LastAddr + NBYTE_AUDIO)
            For IndiceByte = 0 To NBYTE_INSERITORI - 1
                FilePut(DB1, ByteInserit(IndiceByte + 1), LastAddr + IndiceByte)
            Next
            LastAddr = CByte(LastAddr + NBYTE_INSERITORI)
            ' A defined area ORs its own bit into the dependency byte, e.g. nArea 3 ORs 8. An
            ' undefined area writes Dipendenza as it stands.
            If mArea.Definita Then
                ValoreBit = CByte(2 ^ nArea)
                If nArea = 7 Then ValoreBit = &H80
            Else
                ValoreBit = 0
            End If
            If ValoreBit = 0 Then
                FilePut(DB1, mArea.Dipendenza And Not ValoreBit, LastAddr)
            Else
                FilePut(DB1, CByte(mArea.Dipendenza Or ValoreBit), LastAddr)
            End If
            LastAddr = LastAddr + 1
            ' The partition count goes at LastAddr and the order list at LastAddr+1 to
            ' LastAddr+NMAX_PARTIZIONI, one zero-based partition number or FF per position.
            FilePut(DB1, NMAX_PARTIZIONI, LastAddr)
            For j = 1 To NMAX_PARTIZIONI
                FilePut(DB1, ListaParti(j), CShort(LastAddr + j))
            Next
            ' Skips the count byte and the whole list, so the timing fields follow right after the
            ' last list entry.
            LastAddr = CByte(CShort(LastAddr + NMAX_PARTIZIONI) + 1)
            ' Six area parameters are written to consecutive offsets, and LastAddr then moves on
            ' by six.
            FilePut(DB1, mArea.RitMancRete, LastAddr)
            FilePut(DB1, mArea.KeyNumTentativi, LastAddr + 1)
            FilePut(DB1, mArea.RemNumTentativi, LastAddr + 2)
            FilePut(DB1, mArea.KeyLockTime, LastAddr + 3)
            FilePut(DB1, mArea.RemLockTime, LastAddr + 4)
            FilePut(DB1, mArea.TempoAttivazione, LastAddr + 5)
            LastAddr = LastAddr + 6
            'OPZIONI_AREA_0
            ValoreBit = 0
            ' OPZIONI_AREA_0 packs three fields. Bits 0-1 hold UMRitMancRete, bits 2-6 hold
            ' MassimoStraordinario in steps of 15 (mask 124 allows 0-31 steps), and bit 7 copies
            ' bit 2 of Opzioni. For example, UMRitMancRete 1 with MassimoStraordinario 90 gives 1
            ' Or (6*4) = 25.
            ValoreBit = ValoreBit Or (mArea.UMRitMancRete And 3)
            ValoreBit = ValoreBit Or ((mArea.MassimoStraordinario \ 15) * 4 And 124)
            ValoreBit = ValoreBit Or ((mArea.Opzioni And 4) \ 4) * 128
            FilePut(DB1, ValoreBit, LastAddr)
            LastAddr = LastAddr + 1
            'OPZIONI_AREA_1
            ValoreBit = 0
            ' OPZIONI_AREA_1 remaps Opzioni bits. Value 8192 goes to bit 0, 2048 to bit 1, 1 to
            ' bit 2, 16 to bit 3, 32 to bit 4, 8 to bit 5 and 2 to bit 7, and bit 6 stays 0. For
            ' example, Opzioni = 8193 gives 1 Or 4 = 5.
            ValoreBit = ValoreBit Or ((mArea.Opzioni And 8192) \ 8192)
            ValoreBit = ValoreBit Or ((mArea.Opzioni And 2048) \ 2048) * 2
            ValoreBit = ValoreBit Or (mArea.Opzioni And 1) * 4
            ValoreBit = ValoreBit Or ((mArea.Opzioni And 16) \ 16) * 8
            ValoreBit = ValoreBit Or ((mArea.Opzioni And 32) \ 32) * 16
            ValoreBit = ValoreBit Or ((mArea.Opzioni And 8) \ 8) * 32
            ValoreBit = ValoreBit Or ((mArea.Opzioni And 2) \ 2) * 128
            FilePut(DB1, ValoreBit, LastAddr)
            LastAddr = LastAddr + 1
            'numero SUONI
            NumSuoni = mArea.Suoni
            ' NumSuoni is a Short, so FilePut writes two bytes, which is why LastAddr moves on by
            ' 2.
            FilePut(DB1, NumSuoni, LastAddr)
            LastAddr = LastAddr + 2
            'TEMPO_LINEA
            ValoreBit = mArea.TempoAndLinea
            FilePut(DB1, ValoreBit, LastAddr)
            LastAddr = LastAddr + 1
            'TEMPO_USCITA
            ValoreBit = mArea.FineTempoUscita
            FilePut(DB1, ValoreBit, LastAddr)
            FileClose(DB1)
            ' The file length minus one is kept in the shared LenFileAttesa field once the file is
            ' closed.
            LenFileAttesa = CShort(FileLen(NomeFile) - 1)
            'fine scrittura AREA.DAT
            ScriviAreaNP = True
        Else
            ScriviAreaNP = False
        End If
        mArea = Nothing
    End Function
    ''' <summary>
    ''' Writes one name file chosen by Classe (0-6). Each object's name goes to a 16-byte slot whose
    ''' position depends only on its index and its block.
    ''' </summary>
    Public Sub ScriviNomi(ByVal Classe As Byte)
        Dim DB1 As Short, Kount As Short, n As Short
        ' A 16-character fixed-length string pads or cuts each name to exactly 16 characters, so
        ' every slot keeps its 16-byte stride.
        Dim Filename As String = "", Nome As VB6.FixedLengthString = New VB6.FixedLengthString(16)
        Dim PHisto() As Byte = New Byte(4) {} 'HISTO_2K
        Dim PPartiz() As Byte = New Byte(4) {} 'PARTIZ_2K
        Dim mLinea As CLinea
        Dim mUscita As CUscita
        Dim mTastiera As CTastiera
        Dim mArea As CArea
        Dim mPartizione As CPartizione
        Dim mCanale As CCanale
        Dim mUtente As CUtente
        Dim mModIn As CModuloInOut
        Dim mModOut As CModuloInOut
        Dim mConnessione As CConnessione
        Dim mInseritore As CInseritore
        Dim mModuloAudio As CMicrofono
        'lista nomi e stati_ram successiva
        DB1 = FreeFile()
        If System.IO.File.Exists(Filename) Then System.IO.File.Delete(Filename)
        ' Sets the shared CodOp opcode, written at byte 1, and the NumRK class field.
        CodOp = 10
        NumRK = 1025
        ' Kount is the byte offset where the current block starts. Slot n goes at 16*n+Kount, so
        ' in the first block slot 0 covers bytes 3-18 and slot 1 starts at 19.
        Kount = 3 'memorizzatore indice all'interno del blocco
        Select Case Classe
            ' Each Classe maps to its own file name. A value outside 0-6 leaves Filename empty.
            Case 0 : Filename = NEW_DRV_PATH & "NomiLinee.dat"
            Case 1 : Filename = NEW_DRV_PATH & "NomiUAT.dat"
            Case 2 : Filename = NEW_DRV_PATH & "NomiParca.dat"
            Case 3 : Filename = NEW_DRV_PATH & "NomiCoModIn.dat"
            Case 4 : Filename = NEW_DRV_PATH & "NomiConn.dat"
            Case 5 : Filename = NEW_DRV_PATH & "NomiAltro.dat"
            Case 6 : Filename = NEW_DRV_PATH & "NomiGenUsr.dat"
        End Select
        If System.IO.File.Exists(Filename) Then System.IO.File.Delete(Filename)
        FileOpen(DB1, Filename, OpenMode.Binary)
        FilePut(DB1, CodOp, 1) 'scrive CODOP e variabili
        FilePut(DB1, Classe, 2)
        Select Case Classe 'memorizzazione in FILE percorso PC
            Case 0 ' Linee
                ' The loop runs over the protocol's slot count. Indexes past the configured
                ' maximum get an empty name, which the fixed-length string pads out, so the block
                ' always reaches its full protocol size.
                For n = 0 To NMAX_LINEE_PROTOCOLLO - 1
                    If n <= NMAX_LINEE - 1 Then
                        mLinea = mLinee.Item("L" & VB6.Format(n + 1, "00"))
                        ' A missing object simply leaves its slot unwritten, and later slots keep
                        ' their computed offsets.
                        If mLinea IsNot Nothing Then
                            Nome.Value = mLinea.Nome
                            FilePut(DB1, Nome.Value, CLng(16 * n + Kount), False)
                        End If
                    Else
                        Nome.Value = ""
                        FilePut(DB1, Nome.Value, CLng(16 * n + Kount), False)
                    End If
                Next
                mLinea = Nothing
            Case 1 ' Uscite 
                For n = 0 To NMAX_USCITE - 1
                    mUscita = mUscite.Item("U" & VB6.Format(n + 1, "00"))
                    If mUscita IsNot Nothing Then
                        Nome.Value = Trim(mUscita.Nome)
                        FilePut(DB1, Nome.Value, CLng(16 * n + Kount), False)
                    End If
                Next
                mUscita = Nothing
                ' Moves on by the full protocol block for outputs, not by the number written, so
                ' the area names always start at the same offset.
                Kount = CShort(Kount + NMAX_USCITE_PROTOCOLLO * 16)
                For n = 0 To NMAX_AREE - 1
                    mArea = mAree.Item("A" & VB6.Format(n + 1, "00"))
                    If mArea IsNot Nothing Then
                        Nome.Value = Trim(mArea.Nome)
                        FilePut(DB1, Nome.Value, CLng(16 * n + Kount), False)
                    End If
                Next
                mArea = Nothing
                Kount = CShort(Kount + NMAX_AREE_PROTOCOLLO * 16)
                For n = 0 To NMAX_TASTIERE_PROTOCOLLO - 1
                    If n <= NMAX_TASTIERE - 1 Then
                        ' Keypad keys are zero-based ("T00"), unlike the one-based keys used for
                        ' lines, outputs and areas.
                        mTastiera = mTastiere.Item("T" & VB6.Format(n, "00"))
                        If mTastiera IsNot Nothing Then
                            Nome.Value = Trim(mTastiera.Nome)
                            FilePut(DB1, Nome.Value, CLng(16 * n + Kount), False)
                        End If
                    Else
                        Nome.Value = ""
                        FilePut(DB1, Nome.Value, CLng(16 * n + Kount), False)
                    End If
                Next
                mTastiera = Nothing
            Case 2 'Partizioni
                For n = 0 To NMAX_PARTIZIONI - 1
                    mPartizione = mPartizioni.Item("P" & VB6.Format(n + 1, "00"))
                    If mPartizione IsNot Nothing Then
                        Nome.Value = Trim(mPartizione.Nome)
                        FilePut(DB1, Nome.Value, CLng(16 * n + Kount), False)
                    End If
                Next
                mPartizione = Nothing
                Kount = CShort(Kount + NMAX_PARTIZIONI_PROTOCOLLO * 16)
                For n = 0 To NMAX_CANALI_PROTOCOLLO - 1
                    If n <= NMAX_CANALI - 1 Then
                        mCanale = mCanali.Item("N" & VB6.Format(n + 1, "00"))
                        If mCanale IsNot Nothing Then
                            Nome.Value = Trim(mCanale.Nome)
                            FilePut(DB1, Nome.Value, CLng(16 * n + Kount), False)
                        End If
                    Else
                        Nome.Value = ""
                        FilePut(DB1, Nome.Value, CLng(16 * n + Kount), False)
                    End If
                Next
                mCanale = Nothing
            Case 3 'Utenti e Moduli
                For n = 1 To 10
                    ' Uses a numeric index into mUtenti, reading the ten entries after position
                    ' NMAX_UTENTI into ten slots.
                    mUtente = mUtenti.Item(NMAX_UTENTI + n)
                    If mUtente IsNot Nothing Then
                        Nome.Value = Trim(mUtente.Nome)
                        FilePut(DB1, Nome.Value, CLng(16 * (n - 1) + Kount), False)
                    End If
                Next
                mUtente = Nothing
                ' 160 bytes is the ten 16-byte user slots just written.
                Kount = CShort(Kount + 160)
                For n = 0 To NMAX_MODULI_INPUT - 1
                    mModIn = mModuliInput.Item("I" & VB6.Format(n, "00"))
                    If mModIn IsNot Nothing Then
                        Nome.Value = Trim(mModIn.Nome)
                        FilePut(DB1, Nome.Value, CLng(16 * n + Kount), False)
                    End If
                Next
                mModIn = Nothing
                Kount = CShort(Kount + NMAX_MODULI_INPUT_PROTOCOLLO * 16)
                ' Thirty-two empty slots (512 bytes) close out this file after the input-module
                ' block.
                For n = 0 To 31
                    Nome.Value = ""
                    FilePut(DB1, Nome.Value, CLng(16 * n + Kount), False)
                Next
            Case 4 'Connessioni linea
                For n = 0 To NMAX_CONN_PROTOCOLLO - 1
                    If n <= NMAX_CONN - 1 Then
                        mConnessione = mConnessioni.Item("R" & VB6.Format(n + 1, "00"))
                        If mConnessione IsNot Nothing Then
                            Nome.Value = Trim(mConnessione.Nome)
                            FilePut(DB1, Nome.Value, CLng(16 * n + Kount), False)
                        End If
                    Else
                        Nome.Value = ""
                        FilePut(DB1, Nome.Value, CLng(16 * n + Kount), False)
                    End If
                Next
                mConnessione = Nothing
            Case 5 'Inseritori audio
                For n = 0 To NMAX_INSERITORI - 1
                    ' Inseritore, output-module and audio-module keys are zero-based ("C00",
                    ' "O00", "H00"). Each block is followed by a jump of its full protocol size.
                    mInseritore = mInseritori.Item("C" & VB6.Format(n, "00"))
                    If mInseritore IsNot Nothing Then
                        Nome.Value = Trim(mInseritore.Nome)
                        FilePut(DB1, Nome.Value, CLng(16 * n + Kount), False)
                    End If
                Next
                mInseritore = Nothing
                Kount = CShort(Kount + NMAX_INSERITORI_PROTOCOLLO * 16)
                For n = 0 To NMAX_MODULI_OUTPUT - 1
                    mModOut = mModuliOutput.Item("O" & VB6.Format(n, "00"))
                    If mModOut IsNot Nothing Then
                        Nome.Value = Trim(mModOut.Nome)
                        FilePut(DB1, Nome.Value, CLng(16 * n + Kount), False)
                    End If
                Next
                mModOut = Nothing
                Kount = CShort(Kount + NMAX_MODULI_OUTPUT_PROTOCOLLO * 16)
                For n = 0 To NMAX_AUDIO - 1
                    mModuloAudio = mModuliAudio.Item("H" & VB6.Format(n, "00"))
                    If mModuloAudio IsNot Nothing Then
                        Nome.Value = Trim(mModuloAudio.Nome)
                        FilePut(DB1, Nome.Value, CLng(16 * n + Kount), False)
                    End If
                Next
                mModuloAudio = Nothing
                Kount = CShort(Kount + NMAX_AUDIO_PROTOCOLLO * 16)
                ' Twenty-four empty slots close out this file after the audio block.
                For n = 0 To 23
                    Nome.Value = ""
                    FilePut(DB1, Nome.Value, CLng(16 * n + Kount), False)
                Next
            Case 6 'Utenti (2)
                For n = 0 To NMAX_UTENTI_PROTOCOLLO - 1
                    If n <= NMAX_UTENTI - 1 Then
                        ' User keys here carry the "XU" prefix and are one-based.
                        mUtente = mUtenti.Item("XU" & VB6.Format(n + 1, "00"))
                        If mUtente IsNot Nothing Then
                            Nome.Value = Trim(mUtente.Nome)
                            FilePut(DB1, Nome.Value, CLng(16 * n + Kount), False)
                        End If
                    Else
                        Nome.Value = ""
                        FilePut(DB1, Nome.Value, CLng(16 * n + Kount), False)
                    End If
                Next
                mUtente = Nothing
        End Select
        ' Closing the file flushes all slots written above; nothing else records the file's size
        ' for this method.
        FileClose(DB1)
    End Sub
End Class
