' Decodes binary configuration records that the control unit writes into files under NEW_DRV_PATH,
' and copies their fields into the holiday collection, into the channels, dialler and phone-book
' entries of an external module, and into the line states. Every reader follows the same pattern.
' It takes a handle with FreeFile and opens the file in Binary mode. It reads the record length
' into NumRK at byte 1 and the function code into CodOp at byte 3, then fetches fields by absolute
' 1-based byte position and closes the file. NumRK, CodOp and the Lcl* working references are
' class fields shared by all these methods, so the calls must not overlap.
Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic.Compatibility

Partial Friend Class CCentrale

    ''' <summary>
    ''' Rebuilds mFeste from Festa.dat, whose holiday entries lie three bytes apart starting at byte
    ''' 4. The number of entries comes from NumRK: with NumRK = 8, IndFesta takes 0, 3 and 6, so
    ''' holidays 1, 2 and 3 are read at bytes 4, 7 and 10.
    ''' </summary>
    Public Sub AggiornaFesteDaCentrale()

        Dim IndRecord As Byte
        Dim IndFesta As Short
        Dim IndOffset As Short

        Dim IndFile As Short
        Dim NomeFile As String
        Dim rkFesta As lrkFesta

        IndFile = FreeFile()
        NomeFile = NEW_DRV_PATH & "Festa.dat"

        'apre il file per la lettura del Festa
        FileOpen(IndFile, NomeFile, OpenMode.Binary)

        ' The body runs only while Err reports no error, and the file is closed in either case.
        If Err.Number = 0 Then

            'legge lunghezza record
            FileGet(IndFile, NumRK, 1)
            'UPGRADE_WARNING: Get è stato aggiornato a FileGet. Provare a chiarire l'impostazione 'CodOp'. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="ADFAE00D-8E1F-4BBA-9D7C-8D9030503C90"'
            FileGet(IndFile, CodOp, 3)

            'posiziona indice dei record del canale
            IndOffset = 4
            ' IndFesta is the byte offset of an entry within the payload, so IndFesta \ 3 + 1
            ' turns it into the 1-based holiday number.
            For IndFesta = 0 To NumRK - 2 Step 3

                'calcola indice di festa
                IndRecord = CByte(IndFesta \ 3 + 1)

                'legge numero di record
                FileGet(IndFile, rkFesta, IndFesta + IndOffset)

                'inserisce la festa nella collezione
                LclFesta = New CFeste(Me)
                ' Numero also forms the collection key, "F" plus two digits (holiday 3 gets
                ' "F03"), so the entries of one read have distinct keys; AzzeraFeste empties
                ' mFeste so that a reload starts with no keys.
                LclFesta.Numero = IndRecord
                ' A day byte of 255 marks an unused slot: the entry is still added, but with month
                ' and year set to zero and Presente set to FuoriRange.
                If rkFesta.Giorno = 255 Then
                    LclFesta.Giorno = 255
                    LclFesta.Mese = 0
                    LclFesta.Anno = 0
                    LclFesta.Presente = FuoriRange
                Else
                    ' The year is stored as an offset from 2000, so a byte of 24 becomes 2024,
                    ' while 255 becomes 9999.
                    LclFesta.Giorno = rkFesta.Giorno
                    LclFesta.Mese = rkFesta.Mese
                    'UPGRADE_WARNING: L'operatore condizionale poteva restituire un tipo di variante diverso da quello previsto per la sua acquisizione in un tipo di variante predefinito. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="44ED27BC-2ECC-4516-BB49-01A4E83B3ED3"'
                    LclFesta.Anno = IIf(rkFesta.Anno = 255, 9999, rkFesta.Anno + 2000)
                    LclFesta.Presente = Presente
                End If
                'aggiunge la festa alla collezione
                mFeste.Add(LclFesta, "F" & VB6.Format(LclFesta.Numero, "00"), , )

            Next
        End If

        'chiude il file
        FileClose(IndFile)

    End Sub

    ''' <summary>
    ''' Empties mFeste; AggiornaFesteDaCentrale only adds, so a reload without this call keeps the
    ''' earlier entries.
    ''' </summary>
    Public Sub AzzeraFeste()
        'azzera la tabella delle festività nazionali
        mFeste.Clear()
    End Sub

    ''' <summary>
    ''' Reads Canale.dat and updates one channel of the module addressed by
    ''' fmainform.IndirizzoModulo, choosing the layout from CodOp (128 to 132). Any other code, a
    ''' missing module or a module that is not a combinatore leaves everything untouched. Returns
    ''' True only when a 128 or 131 record has bit value 4 set in its second payload byte.
    ''' </summary>
    Public Function AggiornaCanaleDaCentraleNP() As Boolean
        'legge dal db le configurazioni del canale ed aggiorna l'oggetto

        Dim IndDB As Short
        Dim IndRecord As Short
        Dim IndOffset As Short
        Dim Offset As Short
        Dim IndCanale As Byte
        Dim NomeFile As String
        Dim b As Short
        Dim b2 As Byte
        Dim nCanale As Byte
        Dim qwe As String
        Dim rCanale As Boolean

        ' Payload fields start at byte 5, after the header bytes for length, code and channel
        ' index.
        Offset = 5

        IndDB = FreeFile()
        NomeFile = NEW_DRV_PATH & "Canale.dat"

        'apre il file per la lettura dell'archivio
        FileOpen(IndDB, NomeFile, OpenMode.Binary)

        If Err.Number = 0 Then

            'legge lunghezza record
            FileGet(IndDB, NumRK, 1)
            FileGet(IndDB, CodOp, 3)
            ' Byte 4 holds the zero-based channel index, which becomes the key "N" plus two
            ' digits, so 0 gives "N01".
            FileGet(IndDB, nCanale, 4)

            'posiziona indice dei record del canale
            Dim Modulo As CModuloEsterno = CentraleXScarico.GetMPE(fmainform.IndirizzoModulo)
            ' The module is looked up through CentraleXScarico, not through this instance.
            If Not Modulo Is Nothing Then
                If Modulo.IsCombinatore Then
                    LclCanale = CType(CType(Modulo, CCTBUS).Canali("N" & (nCanale + 1).ToString("00")), CCanale)

                    If Not LclCanale Is Nothing Then
                        With LclCanale
                            .Presente = Presente

                            Select Case CodOp
                                Case 128
                                    ' Code 128 layout: index 0 is the area. Index 1 packs the
                                    ' activation unit in bits 0-1 and the return flag in bit 2.
                                    ' Index 2 is the activation delay, 3 the options, 4 the voice
                                    ' message in its low five bits, and 5 to 8 fill
                                    ' CodiceRapporto(1) to (4).
                                    For b = 0 To NumRK - 3 - 0 'legge solo i parametri
                                        Try
                                            ' A byte that cannot be read counts as 0, so a short
                                            ' file still assigns every field the loop reaches.
                                            FileGet(IndDB, b2, b + Offset)
                                        Catch ex As Exception
                                            b2 = 0
                                        End Try
                                        Select Case b
                                            Case 0
                                                .Area = b2
                                            Case 1
                                                .UMT_Attivazione = b2 And 3
                                                If (b2 And 4) = 4 Then
                                                    rCanale = True
                                                End If
                                            Case 2
                                                .RitardoAttivazione = b2
                                            Case 3
                                                .Opzioni = b2
                                            Case 4
                                                .VoiceMSG = b2 And 31
                                            Case 5 To 8
                                                .CodiceRapporto(b - 4) = b2
                                            Case Else
                                        End Select
                                    Next b
                                Case 129
                                    ' Code 129: the bound NumRK - 86 limits the loop to the
                                    ' leading parameter bytes; with NumRK = 103 it covers indices
                                    ' 0 to 17, exactly 18 bytes. Indices 0 to 4 hold the area, the
                                    ' options, and the test interval, hour and minutes.
                                    For IndOffset = 0 To NumRK - 86 - 0 'legge solo i parametri
                                        Select Case IndOffset
                                            Case 0
                                                'indice area
                                                FileGet(IndDB, b2, IndOffset + Offset)
                                                .Area = b2
                                            Case 1
                                                'opzioni
                                                FileGet(IndDB, b2, IndOffset + Offset)
                                                .Opzioni = b2
                                            Case 2
                                                'intervallo test
                                                FileGet(IndDB, b2, IndOffset + Offset)
                                                .IntervalloTest = b2
                                            Case 3
                                                'ora test
                                                FileGet(IndDB, b2, IndOffset + Offset)
                                                .Oratest = b2
                                            Case 4
                                                'minuti test
                                                FileGet(IndDB, b2, IndOffset + Offset)
                                                .MinutiTest = b2
                                            Case 5
                                                'codice impianto (primo carattere)
                                                FileGet(IndDB, b2, IndOffset + Offset)
                                                .CodiceImpianto = Chr(b2)
                                            ' Indices 5 to 8 build a four-character plant code.
                                            ' Before each append the code built so far is trimmed,
                                            ' so trailing spaces already collected are dropped.
                                            Case 6 To 8
                                                FileGet(IndDB, b2, IndOffset + Offset)
                                                .CodiceImpianto = Trim(.CodiceImpianto) & Chr(b2)
                                            Case 9 To 17
                                                'codice rapporto
                                                FileGet(IndDB, b2, IndOffset + Offset)
                                                ' Indices 9 to 17 fill CodiceRapporto(0) to (8).
                                                .CodiceRapporto(IndOffset - 9) = b2
                                            Case Else
                                        End Select
                                    Next IndOffset

                                    'aggiorna le date
                                    Offset = 5 + 18
                                    ' After the parameters, at byte 23 (5 + 18), come 42 two-byte
                                    ' values. Reading into the Short b takes two bytes at a time,
                                    ' and IndOffset \ 2 + 1 maps offset 0 to Date(1) and offset 82
                                    ' to Date(42); nCanale is reused here as the date index.
                                    For IndOffset = 0 To 83 Step 2
                                        FileGet(IndDB, b, IndOffset + Offset)
                                        'trova indice del record
                                        nCanale = IndOffset \ 2 + 1
                                        'aggiorna l'archivio passando l'indice del canale
                                        .Date(nCanale) = b
                                    Next IndOffset
                                Case 130
                                    'aggiorna gli orari
                                    For IndOffset = 0 To 83 Step 2
                                        ' Code 130 reads 42 two-byte values from byte 5 into Ore,
                                        ' starting at slot 42: offset 0 gives Ore(42) and offset
                                        ' 82 gives Ore(83).
                                        FileGet(IndDB, b, IndOffset + Offset)
                                        'trova indice del record
                                        nCanale = IndOffset \ 2 + 41 + 1
                                        'aggiorna l'archivio passando l'indice del canale
                                        .Ore(nCanale) = b
                                    Next IndOffset
                                ' Code 131: after the area, activation byte and delay, indices 3
                                ' to 162 hold up to 160 SMS characters, which are collected in
                                ' qwe.
                                Case 131
                                    qwe = ""
                                    For b = 0 To NumRK - 2 - 0
                                        Select Case b
                                            Case 0
                                                FileGet(IndDB, b2, b + Offset)
                                                .Area = b2
                                            Case 1
                                                FileGet(IndDB, b2, b + Offset)
                                                .UMT_Attivazione = b2 And 3
                                                If (b2 And 4) = 4 Then
                                                    rCanale = True
                                                End If
                                                ' Only bits 3 and 4 (value 24) of the activation
                                                ' byte are kept as options, since bits 0-1 are the
                                                ' activation unit and bit 2 the return flag.
                                                .Opzioni = b2 And 24
                                            Case 2
                                                FileGet(IndDB, b2, b + Offset)
                                                .RitardoAttivazione = b2
                                            Case 3 To 162
                                                FileGet(IndDB, b2, b + Offset)
                                                ' A zero byte ends the text, so the trimmed string
                                                ' is stored and the loop stops. Reaching index 162
                                                ' without a zero also stores it. If NumRK ends the
                                                ' loop earlier with no zero byte, SMS keeps its old
                                                ' value.
                                                If b2 <> 0 Then
                                                    qwe = qwe + Chr(b2)
                                                Else
                                                    .SMS = Trim(qwe)
                                                    Exit For
                                                End If
                                                If b = 162 Then
                                                    .SMS = Trim(qwe)
                                                End If
                                            Case Else
                                        End Select
                                    Next b
                                ' Code 132: the area, output number and options, one byte each.
                                Case 132
                                    For b = 0 To NumRK - 3 - 0 'legge solo i parametri
                                        FileGet(IndDB, b2, b + Offset)
                                        Select Case b
                                            Case 0
                                                .Area = b2
                                            Case 1
                                                .NumeroUscita = b2
                                            Case 2
                                                .Opzioni = b2
                                            Case Else
                                        End Select
                                    Next b
                            End Select
                        End With
                    End If
                End If
            End If
        End If

        'chiude il file
        FileClose(IndDB)

        ' rCanale stays False unless a 128 or 131 record set it.
        Return rCanale
    End Function

    ''' <summary>
    ''' Reads the area and lock options, the DTMF code and the lock time of the dialler of module
    ''' IndMod from Dialler.dat. The file is opened before the module checks, so each early exit for
    ''' a missing module, a non-combinatore module or a missing dialler closes it before leaving.
    ''' </summary>
    Public Sub AggiornaDiallerAreaDaCentrale(ByVal IndMod As Byte)

        Dim IndDB As Short
        Dim Offset As Short
        Dim NomeFile As String
        Dim OldDialler As String

        Dim IndRecord As Short
        Dim IndOffset As Short
        Dim b2 As Byte
        Dim Dialler As CDialler

        ' Payload index 0 sits at byte 4, directly after the code byte.
        Offset = 4
        OldDialler = ""

        IndDB = FreeFile()
        NomeFile = NEW_DRV_PATH & "Dialler.dat"

        'apre il file per la lettura dell'archivio
        FileOpen(IndDB, NomeFile, OpenMode.Binary)

        Dim Modulo As CModuloEsterno = GetMPE(IndMod)
        If Modulo Is Nothing Then FileClose(IndDB) : Exit Sub
        If Modulo.IsCombinatore = False Then FileClose(IndDB) : Exit Sub
        Dialler = CType(Modulo, CCTBUS).Dialler
        If Dialler Is Nothing Then FileClose(IndDB) : Exit Sub
        If Err.Number = 0 Then

            'legge lunghezza record
            FileGet(IndDB, NumRK, 1)

            'legge codice funzione
            'UPGRADE_WARNING: Get è stato aggiornato a FileGet. Provare a chiarire l'impostazione 'CodOp'. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="ADFAE00D-8E1F-4BBA-9D7C-8D9030503C90"'
            FileGet(IndDB, CodOp, 3)

            'posiziona indice dei record
            For IndOffset = 0 To NumRK - 2 Step 1

                ' One byte is read per index, from byte 4 up to the last index NumRK - 2.
                FileGet(IndDB, b2, IndOffset + Offset)
                Select Case IndOffset
                    Case 0
                        'lunghezza record (già letta)
                    Case 1
                        'opzioni area
                        If (b2 And 1) = 1 Then
                            Dialler.OpzioniArea = (Dialler.OpzioniArea Or 1)
                        Else
                            Dialler.OpzioniArea = (Dialler.OpzioniArea And Not 1)
                        End If
                        If (b2 And 2) = 2 Then
                            Dialler.OpzioniArea = (Dialler.OpzioniArea Or 2)
                        Else
                            Dialler.OpzioniArea = (Dialler.OpzioniArea And Not 2)
                        End If
                        If (b2 And 4) = 4 Then
                            Dialler.OpzioniArea = (Dialler.OpzioniArea Or 4)
                        Else
                            Dialler.OpzioniArea = (Dialler.OpzioniArea And Not 4)
                        End If
                        ' Bits 3 and 4 (value 24) are copied as a pair: the mask &HFFE7 clears
                        ' them and the Or sets those of b2. With the single-bit tests around it,
                        ' the low byte of OpzioniArea ends up equal to b2 while its high byte is
                        ' kept.
                        Dialler.OpzioniArea = (Dialler.OpzioniArea And &HFFE7S) Or (b2 And 24)
                        If (b2 And 32) = 32 Then
                            Dialler.OpzioniArea = (Dialler.OpzioniArea Or 32)
                        Else
                            Dialler.OpzioniArea = (Dialler.OpzioniArea And Not 32)
                        End If
                        If (b2 And 64) = 64 Then
                            Dialler.OpzioniArea = (Dialler.OpzioniArea Or 64)
                        Else
                            Dialler.OpzioniArea = (Dialler.OpzioniArea And Not 64)
                        End If
                        If (b2 And 128) = 128 Then
                            Dialler.OpzioniArea = (Dialler.OpzioniArea Or 128)
                        Else
                            Dialler.OpzioniArea = (Dialler.OpzioniArea And Not 128)
                        End If
                    ' Index 2 fills the high byte. Bits 0-2 of b2 go to bits 8-10 (mask &HF8FF),
                    ' bit 3 goes to bit 11 (2048), and bits 5-6 go to bits 13-14 (mask &H9FFF).
                    ' Bits 4 and 7 of b2 and bits 12 and 15 of OpzioniArea are left alone.
                    ' Example: b2 = 43 sets bits 8-9 (3 * 256), bit 11 and bit 13 (32 * 256).
                    Case 2
                        '"opzioni blocco"
                        Dialler.OpzioniArea = (Dialler.OpzioniArea And &HF8FFS) Or ((b2 And 7) * 256S)
                        If (b2 And 8) = 8 Then
                            Dialler.OpzioniArea = (Dialler.OpzioniArea Or 2048)
                        Else
                            Dialler.OpzioniArea = (Dialler.OpzioniArea And Not 2048)
                        End If
                        Dialler.OpzioniArea = (Dialler.OpzioniArea And &H9FFFS) Or ((b2 And 96) * 256S)
                    ' Indices 3 to 5 hold the three DTMF characters. OldDialler restarts at index
                    ' 3 and CodiceDTMF is rewritten after each byte, so it holds all three once
                    ' index 5 is read.
                    Case 3, 4, 5
                        If IndOffset = 3 Then
                            OldDialler = ""
                        End If
                        OldDialler = OldDialler & Chr(b2)
                        Dialler.CodiceDTMF = OldDialler
                    Case 6
                        Dialler.TempoBlocco = b2
                    Case Else
                End Select
            Next IndOffset
        End If
        FileClose(IndDB)
    End Sub

    ''' <summary>
    ''' Reads the main dialler settings of module IndMod from Dialler.dat: channel types, prefix,
    ''' control-unit index, the indexed Dialler(1) to (3) values, SIM date and threshold, security
    ''' number and connection settings. The module checks run before the file is opened, so the
    ''' early exits leave no handle open.
    ''' </summary>
    Public Sub AggiornaDiallerDaCentraleNP(ByVal IndMod As Byte)

        Dim IndDB As Short
        Dim Offset As Short
        Dim NomeFile As String

        Dim IndRecord As Short
        Dim IndOffset As Short
        Dim b2 As Byte

        Dim Modulo As CModuloEsterno = GetMPE(IndMod)
        If Modulo Is Nothing Then Exit Sub
        If Modulo.IsCombinatore = False Then Exit Sub
        Dim Dialler As CDialler = CType(Modulo, CCTBUS).Dialler
        Dim Canali As Collection = CType(Modulo, CCTBUS).Canali

        IndDB = FreeFile()
        NomeFile = NEW_DRV_PATH & "Dialler.dat"

        'apre il file per la lettura dell'archivio
        FileOpen(IndDB, NomeFile, OpenMode.Binary)

        If Err.Number = 0 Then
            'legge lunghezza record
            FileGet(IndDB, NumRK, 1)
            'legge codice funzione
            'UPGRADE_WARNING: Get è stato aggiornato a FileGet. Provare a chiarire l'impostazione 'CodOp'. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="ADFAE00D-8E1F-4BBA-9D7C-8D9030503C90"'
            FileGet(IndDB, CodOp, 3)
            'posiziona indice dei record
            Offset = 4
            ' Payload index IndOffset is read from byte IndOffset + 4, up to index NumRK - 2.
            For IndOffset = 0 To NumRK - 2 Step 1
                'posiziona indice dei record
                FileGet(IndDB, b2, IndOffset + Offset)
                Select Case IndOffset
                    Case 0
                        'lunghezza record (già letta)

                    Case 1 To 10
                        Dim x As Byte
                        For x = 1 To 4
                            ' Indices 1 to 10 each pack four channels at two bits per channel,
                            ' lowest bits first. Index 1 covers channels 1-4 and index 10 covers
                            ' channels 37-40, and channels above Canali.Count are skipped.
                            If (x + (IndOffset - 1) * 4) <= Canali.Count Then
                                LclCanale = Canali("N" & (x + (IndOffset - 1) * 4).ToString("00"))
                                If LclCanale IsNot Nothing Then
                                    ' Masking with 3 * 4^(x-1) and dividing by 4^(x-1) extracts
                                    ' the pair for channel x; for example, b2 = 156 gives 0, 3, 1
                                    ' and 2 for x = 1 to 4.
                                    LclCanale.Tipo = ((b2 And (3 * (4 ^ (x - 1)))) / (4 ^ (x - 1))) '0=statico;1=libero;2=allarme entrante;3=ronda-
                                    ' The decoded value is then swapped between Statico and
                                    ' Libero, and any other type is kept as decoded.
                                    Select Case LclCanale.Tipo
                                        Case eModoCanale.Statico
                                            LclCanale.Tipo = eModoCanale.Libero
                                        Case eModoCanale.Libero
                                            LclCanale.Tipo = eModoCanale.Statico
                                    End Select
                                End If
                                ' The shared LclCanale field is cleared after each channel.
                                LclCanale = Nothing
                            End If
                        Next
                    Case 11
                        Dialler.Prefisso = b2
                    Case 12
                        Dialler.IndCentrale = b2
                    Case 13
                        Dialler(1) = b2
                    Case 14
                        Dim val As Byte
                        Dim bit As Byte
                        ' Index 14 remaps bits into Dialler(2). Bit 0 of b2 goes to bit 4, and
                        ' bits 1, 2, 4 and 6 go to bits 2, 3, 5 and 7. Bits 3, 5 and 7 of b2 are
                        ' not read, and the other bits of Dialler(2) keep their value. Example: b2
                        ' = 3 sets bits 4 and 2 and clears bits 3, 5 and 7.
                        For bit = 0 To 6
                            Select Case bit
                                Case 0
                                    val = 4
                                Case 1, 2, 4, 6
                                    val = bit + 1
                                Case 3, 5
                                    Continue For
                            End Select

                            If (b2 And (2 ^ bit)) = (2 ^ bit) Then
                                Dialler(2) = Dialler(2) Or (2 ^ val)
                            Else
                                Dialler(2) = Dialler(2) And Not (2 ^ val)
                            End If
                        Next

                    Case 15
                        Dialler(3) = b2
                    Case 16
                        Dialler.GiornoSIM = b2
                    Case 17
                        Dialler.MeseSIM = b2
                    Case 18
                        Dialler.AnnoSIM = b2
                    Case 19
                        Dialler.SogliaSIM = b2
                    ' Of indices 20 to 49 only the byte at index 20 is used, so NumeroSicurezza is
                    ' set to a single character.
                    Case 20 To 49
                        If IndOffset = 20 Then
                            Dialler.NumeroSicurezza = Chr(b2)
                        End If
                    ' Indices 50 to 57 fill Connessioni(1) to (8).
                    Case 50 To 57
                        Dialler.Connessioni(IndOffset - 49) = b2
                    Case Else
                End Select
            Next IndOffset
        End If

        'chiude il file
        FileClose(IndDB)
    End Sub

    ''' <summary>
    ''' Reads one phone-book entry from Connessione.dat into the matching CConnessione of the module
    ''' at fmainform.IndirizzoModulo: five date bytes and a 30-character number.
    ''' </summary>
    Public Sub AggiornaRubricaDaCentraleNP()
        'legge dal db le configurazioni della linea ed aggiorna l'oggetto

        Dim IndDB As Short
        Dim IndRecord As Short
        Dim IndOffset As Short
        Dim Offset As Short
        Dim IndConnessione As Byte
        Dim NomeFile As String
        Dim b2 As Byte

        Offset = 5

        IndDB = FreeFile()
        NomeFile = NEW_DRV_PATH & "Connessione.dat"

        'apre il file per la lettura dell'archivio
        FileOpen(IndDB, NomeFile, OpenMode.Binary)

        If Err.Number = 0 Then

            'legge lunghezza record
            FileGet(IndDB, NumRK, 1)
            FileGet(IndDB, CodOp, 3)
            ' Byte 4 is the zero-based entry index, which becomes the key "R" plus two digits, so
            ' 4 gives "R05".
            FileGet(IndDB, IndConnessione, 4)

            'posiziona indice dei record del canale
            LclConnessione = CType(Connessioni(fmainform.IndirizzoModulo)("R" & (IndConnessione + 1).ToString("00")), CConnessione)

            If Not LclConnessione Is Nothing Then
                ' The number is rebuilt from scratch and the area is reset to 1 before the bytes
                ' are applied.
                LclConnessione.NumeroTelefonico = ""
                LclConnessione.Area = 1
                For IndOffset = 0 To NumRK - 3 - 0 'legge solo i parametri
                    Try
                        ' An unreadable byte counts as 0.
                        FileGet(IndDB, b2, IndOffset + Offset)
                    Catch ex As Exception
                        b2 = 0
                    End Try
                    Select Case IndOffset
                        Case 0 To 4
                            LclConnessione.Date(IndOffset + 1) = b2
                        Case 5 To 34
                            ' Indices 5 to 34 give 30 characters, appended as read with no
                            ' trimming, so zero bytes become Chr(0) characters in the number.
                            LclConnessione.NumeroTelefonico = LclConnessione.NumeroTelefonico & Chr(b2)
                        Case Else
                    End Select
                Next IndOffset
            End If 'linea esiste
            ' The shared LclConnessione field is cleared before the file is closed.
            LclConnessione = Nothing

        End If 'apre il record

        'chiude il file
        FileClose(IndDB)

    End Sub

    ''' <summary>
    ''' Reads the permanent exclusion and test states of the lines from the file nomefile and sets
    ''' Esclusa and InTest on each line in mLinee; it always returns True.
    ''' </summary>
    Public Function LeggiStatoLinee(ByRef nomefile As String, ByVal index As Integer, ByVal family As Integer, ByVal group As Integer) As Boolean
        'legge e decodifica gli stati permanenti di esclusione e test linee
        Dim IndRecord As Short
        Dim IndLinea As Short
        Dim IndFile As Short
        Dim N_O As Byte
        Dim rkEsclusaByte1 As Byte
        Dim rkEsclusaByte2 As Byte
        Dim rkEsclusaByte3 As Byte
        Dim rkEsclusaByte4 As Byte
        Dim rkEsclusaBit1 As Boolean
        Dim rkEsclusaBit2 As Boolean
        Dim rkEsclusaBit3 As Boolean
        Dim rkEsclusaBit4 As Boolean
        Dim rkTestBit1 As Boolean
        Dim rkTestBit2 As Boolean
        Dim rkTestBit3 As Boolean
        Dim rkTestBit4 As Boolean
        Dim FileName As String
        Dim rkEsclusaArray(8) As Byte
        Dim rkTestArray(8) As Byte
        Dim rkAttivaArray(8) As Byte
        Dim rkEsclusaAttivaArray(8) As Byte
        Dim IndType As Short
        Dim IndX As Short
        Dim IndCanale As Short
        Dim Offset As Short

        IndFile = FreeFile()
        FileName = nomefile

        'apre il file per la lettura
        FileOpen(IndFile, FileName, OpenMode.Binary)

        FileGet(IndFile, NumRK, 1)
        'UPGRADE_WARNING: Get è stato aggiornato a FileGet. Provare a chiarire l'impostazione 'CodOp'. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="ADFAE00D-8E1F-4BBA-9D7C-8D9030503C90"'
        FileGet(IndFile, CodOp, 3)

        'legge misc
        'ESCLUSA
        For IndType = 0 To 7
            ' Four 8-byte blocks start at bytes 4, 12, 20 and 28. Within each block the bytes are
            ' stored in swapped pairs, so IndType 0 and 1 exchange slots, as do 2 and 3, 4 and 5,
            ' and 6 and 7. The byte at position 4 lands in slot 2 and the one at position 5 in
            ' slot 1, and slot 0 of each array stays unused.
            If IndType = 0 Then
                IndCanale = 1
            End If
            If IndType = 1 Then
                IndCanale = 0
            End If
            If IndType = 2 Then
                IndCanale = 3
            End If
            If IndType = 3 Then
                IndCanale = 2
            End If
            If IndType = 4 Then
                IndCanale = 5
            End If
            If IndType = 5 Then
                IndCanale = 4
            End If
            If IndType = 6 Then
                IndCanale = 7
            End If
            If IndType = 7 Then
                IndCanale = 6
            End If
            'UPGRADE_WARNING: Get è stato aggiornato a FileGet. Provare a chiarire l'impostazione 'CodOp'. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="ADFAE00D-8E1F-4BBA-9D7C-8D9030503C90"'
            FileGet(IndFile, rkEsclusaArray(IndCanale + 1), 4 + IndType)
            'UPGRADE_WARNING: Get è stato aggiornato a FileGet. Provare a chiarire l'impostazione 'CodOp'. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="ADFAE00D-8E1F-4BBA-9D7C-8D9030503C90"'
            FileGet(IndFile, rkEsclusaAttivaArray(IndCanale + 1), 12 + IndType)
            'UPGRADE_WARNING: Get è stato aggiornato a FileGet. Provare a chiarire l'impostazione 'CodOp'. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="ADFAE00D-8E1F-4BBA-9D7C-8D9030503C90"'
            FileGet(IndFile, rkTestArray(IndCanale + 1), 20 + IndType)
            'UPGRADE_WARNING: Get è stato aggiornato a FileGet. Provare a chiarire l'impostazione 'CodOp'. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="ADFAE00D-8E1F-4BBA-9D7C-8D9030503C90"'
            FileGet(IndFile, rkAttivaArray(IndCanale + 1), 28 + IndType)
        Next IndType
        'chiude il file
        FileClose(IndFile)
        ' The file is already closed here, so all state comes from the arrays filled above.
        For IndLinea = 1 To Costanti.NMAX_LINEE
            LclLinea = mLinee.Item(IndLinea)
            If Not LclLinea Is Nothing Then
                'aggiorna informazione su esclusione linea
                IndType = ((IndLinea - 1) \ 8) + 1
                IndX = ((IndLinea - 1) Mod 8)
                LclLinea.Esclusa = ((rkEsclusaAttivaArray(IndType) And (2 ^ IndX)) = (2 ^ IndX))
                'aggiorna test
                LclLinea.InTest = ((rkTestArray(IndType) And (2 ^ IndX)) = (2 ^ IndX))
            End If
            ' LclLinea is a shared field and is cleared after each line.
            LclLinea = Nothing
        Next
        Return True

    End Function
End Class
