' Moves configuration between this panel object and binary .dat files under NEW_DRV_PATH that are
' exchanged with the control unit, and also resets and checks lines and outputs in memory. The
' writing routines delete their file, write a leading code byte, then put the payload at fixed
' positions; two of them also set LenFileAttesa to the expected length. The reading routines open
' an incoming file whose record count NumRK comes before an operation code at position 3, then
' copy payload bytes into objects of this panel or of CentraleXScarico. The class-level CodOp,
' NumRK, LclUscita, LclCanale, LclArea and LclLinea are scratch state that these calls overwrite.
Imports Microsoft.VisualBasic.Compatibility.VB6

Imports ProgrammerEvo.UserCE64


Partial Friend Class CCentrale



    ''' <summary>
    ''' Loads the event list of one output or one combinator channel from Uscita.dat. The target is
    ''' chosen by the low nibble of byte 4 and the number in byte 5, and the result is left in
    ''' LclUscita or LclCanale.
    ''' </summary>
    Public Sub LeggiEventiNP()
        Dim LChFile As Short, TipoUscita As Byte, PathFile As String
        Dim NumUscita As Byte
        Dim pgmByte As Byte
        Dim NumEventi As Byte
        Dim Indice As Byte
        Dim EventoComp As Short
        Dim ByteModo As Byte
        Dim FlagInput As Boolean
        Dim Evento As New FixedLengthString(2)

        LChFile = FreeFile()
        PathFile = NEW_DRV_PATH & "Uscita.dat"
        FileOpen(LChFile, PathFile, OpenMode.Binary)
        FileGet(LChFile, NumRK, 1)
        FileGet(LChFile, CodOp, 3)
        FileGet(LChFile, TipoUscita, 4)
        FileGet(LChFile, NumUscita, 5)

        ' Only the low nibble selects the target. With nibble 0 the target is local output
        ' NumUscita+1. With nibble 1 it is channel "N" plus two digits of the module at
        ' fmainform.IndirizzoModulo, used only when that module is a combinator. Any other value
        ' closes the file and reads nothing more.
        Select Case ((TipoUscita And &HF))
            Case 0
                LclUscita = mUscite(NumUscita + 1)
            Case 1
                Dim mod1 As CModuloEsterno = CentraleXScarico.GetMPE(CInt(fmainform.IndirizzoModulo))
                If mod1 IsNot Nothing Then
                    If mod1.isCombinatore Then
                        LclCanale = CType(mod1, CCTBUS).Canali("N" & (NumUscita + 1).ToString("00"))
                    End If
                End If
            Case Else
                FileClose(LChFile)
                Exit Sub
        End Select
        FileGet(LChFile, pgmByte, 6)
        ' Byte 6 packs two values. Bit 7 is the input flag passed with every event, and the low
        ' seven bits give how many event words follow. For example, &H83 gives FlagInput True and
        ' 3 events.
        FlagInput = IIf((pgmByte And &H80) = &H80, True, False)
        pgmByte = pgmByte And &H7F
        FileGet(LChFile, NumEventi, 7)
        ' When byte 7 is zero, the current events are cleared first. LetEventiUscita or
        ' LetEventiCanale is called with False on the entry at index 0, as many times as the value
        ' read from index 0.
        If NumEventi = 0 Then
            Select Case TipoUscita And &HF
                Case 0
                    If LclUscita(0) > 0 Then
                        For i As Byte = 1 To LclUscita(0)
                            LclUscita.LetEventiUscita(LclUscita.GetEventiUscita(0), False, 0)
                        Next
                    End If
                Case 1
                    If LclCanale(0) > 0 Then
                        For i As Byte = 1 To LclCanale(0)
                            LclCanale.LetEventiCanale(LclCanale.GetEventiCanale(0), False, 0)
                        Next
                    End If
            End Select
        End If

        ' Event words start at position 8 and take two bytes each, so event i is read at 8 + 2*i.
        ' For example, the third event is read at position 12.
        Indice = 8
        If pgmByte <> 0 Then
            For i As Byte = 0 To pgmByte - 1
                FileGet(LChFile, EventoComp, Indice + (i * 2))
                ' The low byte of the word becomes the first character and the high byte the
                ' second. For example, &H4241 becomes Chr(&H41) & Chr(&H42).
                Evento.Value = Chr((EventoComp And &HFF)) & Chr((EventoComp And &HFF00) \ 256)
                Select Case (TipoUscita And &HF)
                    Case 0
                        If LclUscita IsNot Nothing Then
                            LclUscita.LetEventiUscita(Evento.Value, True, FlagInput)
                        End If
                    Case 1
                        If LclCanale IsNot Nothing Then
                            LclCanale.LetEventiCanale(Evento.Value, True, FlagInput)
                        End If
                End Select
            Next
        End If

        FileClose(LChFile)
    End Sub

    ''' <summary>
    ''' Builds Tags.dat for one group of 16 tags. The file holds the code 137, the group number, and
    ''' a 5-byte record per tag: four code bytes followed by the user byte.
    ''' </summary>
    Public Function ScriviTagsNP(ByRef Filename As String, ByVal nGruppo As Integer, Optional b1 As Integer = 0) As Boolean
        Dim LChFile As Short
        Dim GG As String

        Dim LCodice As Byte
        Dim i As Short, j As Short
        Dim lclTag As CTags
        Dim LByte As Byte
        Dim LNomeUtente As String
        Dim lUtente As CUtente = Nothing
        CodOp = 137

        LCodice = 16

        LChFile = FreeFile()
        GG = NEW_DRV_PATH & "Tags.dat"
        If System.IO.File.Exists(GG) Then
            System.IO.File.Delete(GG)
        End If
        FileOpen(LChFile, GG, OpenMode.Binary)
        FilePut(LChFile, CodOp, 1)
        FilePut(LChFile, CByte(nGruppo), 2)

        For i = 0 To LCodice - 1
            ' Tags are numbered from 1 across groups. For example, group 2 with i = 0 reads
            ' mTags(33).
            lclTag = mTags(i + 1 + LCodice * nGruppo)
            If lclTag IsNot Nothing Then
                ' A tag whose user exists but is inactive is changed in memory as well as in the
                ' file. Its code becomes four Chr(255) and its user becomes 255.
                If lclTag.Utente < NMAX_UTENTI Then
                    lUtente = mUtenti("XU" & Format(lclTag.Utente + 1, "00"))
                    If lUtente IsNot Nothing Then
                        If Not lUtente.Attivo Then
                            lclTag.Codice = New String(Chr(255), 4)
                            lclTag.Utente = 255
                        End If
                    End If
                End If
                For j = 0 To 3
                    ' A code shorter than four characters is written as four zero bytes, not
                    ' padded.
                    If lclTag.Codice.Length >= 4 Then
                        LByte = Asc(Mid(lclTag.Codice, j + 1, 1))
                    Else
                        LByte = 0
                    End If
                    ' Record i takes positions i*5+3 to i*5+7. For example, tag 1 of the group
                    ' fills positions 8 to 12. Missing tags leave their slot unwritten.
                    FilePut(LChFile, LByte, i * 5 + 3 + j)
                Next
                LByte = lclTag.Utente
                FilePut(LChFile, LByte, i * 5 + 3 + 4)
            End If
            lclTag = Nothing
        Next
        FileClose(LChFile)
        ' The expected length excludes the first byte. Because trailing missing tags write
        ' nothing, the file and this length end at the last tag that is present.
        LenFileAttesa = FileLen(GG) - 1
        Return True
    End Function

    ''' <summary>
    ''' Builds Serials.dat with the code 138, the family and group numbers, and 4 bytes for each
    ''' serial in the family.
    ''' </summary>
    Public Function ScriviSerialsModNP(ByRef Filename As String, ByVal nFamiglia As Integer, ByVal nGruppo As Integer) As Boolean

        Dim pippo As Byte
        Dim i As Short
        Dim j As Short
        Dim LNumSeriali As Byte
        Dim LChFile As Short
        Dim lFilePath As String
        Dim tSerial As CSerials
        Dim DimGruppo As Byte
        Dim Appo As Short
        Dim SerialByte As Byte

        CodOp = 138

        LChFile = FreeFile()
        lFilePath = NEW_DRV_PATH & "Serials.dat"
        ' If the old file cannot be deleted, the routine returns False before anything is written.
        Try
            If System.IO.File.Exists(lFilePath) Then
                System.IO.File.Delete(lFilePath)
            End If
        Catch ex As Exception
            Return False
        End Try
        FileOpen(LChFile, lFilePath, OpenMode.Binary)
        FilePut(LChFile, CodOp, 1)
        FilePut(LChFile, nFamiglia, 2)
        FilePut(LChFile, nGruppo, 3)
        Appo = 4
        ' Serial collections are laid out in blocks of 22 per family. For example, family 1 with i
        ' = 0 reads mSerials(23), and family 10 starts at mSerials(221).
        DimGruppo = 22
        Select Case nFamiglia
            Case 0
                LNumSeriali = NMAX_TASTIERE
            Case 1
                LNumSeriali = NMAX_INSERITORI
            Case 2
                LNumSeriali = NMAX_MODULI_INPUT
            Case 3
                LNumSeriali = NMAX_MODULI_OUTPUT
            Case 10
                LNumSeriali = NMAX_MPE
        End Select
        ' A family not listed above leaves the count at zero. The file is then closed with only
        ' its header, and the routine returns False.
        If LNumSeriali = 0 Then
            FileClose(LChFile)
            Return False
        End If
        For i = 0 To LNumSeriali - 1
            tSerial = Me.mSerials(i + 1 + DimGruppo * nFamiglia)
            If tSerial IsNot Nothing Then
                SerialByte = tSerial.Byte1
                ' Serial i fills positions i*4+4 to i*4+7, from Byte1 to Byte4. Absent serials
                ' leave their four positions unwritten.
                FilePut(LChFile, SerialByte, i * 4 + Appo)
                SerialByte = tSerial.Byte2
                FilePut(LChFile, SerialByte, i * 4 + Appo + 1)
                SerialByte = tSerial.Byte3
                FilePut(LChFile, SerialByte, i * 4 + Appo + 2)
                SerialByte = tSerial.Byte4
                FilePut(LChFile, SerialByte, i * 4 + Appo + 3)
            End If
            tSerial = Nothing
        Next
        FileClose(LChFile)
        ' The expected length is four bytes per serial plus three. For example, 8 serials give 35.
        ' The same value is copied to the main form's send length.
        LenFileAttesa = LNumSeriali * 4 + 3
        fmainform.LenDatiInvio = LenFileAttesa
        Return True
    End Function

    ''' <summary>
    ''' Writes the network settings of the module at the given address: the code 143, a DHCP flag,
    ''' then the IP, mask, gateway and DNS groups in order, the port, and two zero bytes.
    ''' </summary>
    Public Function ScriviConfModLAN(ByRef NomeFile As String, ByVal indirizzo As Integer, ByVal b2 As Integer) As Integer

        Dim appByte As Byte
        Dim modWL As CModuloLAN

        modWL = GetMPE(indirizzo)

        CodOp = 143

        Dim lChanFile As Short = FreeFile()
        If System.IO.File.Exists(NomeFile) Then System.IO.File.Delete(NomeFile)

        Try
            FileOpen(lChanFile, NomeFile, OpenMode.Binary)
            FilePut(lChanFile, CodOp, 1)
            If modWL.DHCPEnabled Then
                FilePut(lChanFile, 1, 2)
            Else
                FilePut(lChanFile, 0, 2)
            End If

            ' loadIP is called before the address arrays are read, so they reflect the module's
            ' current settings.
            modWL.loadIP()
            FilePut(lChanFile, modWL.IPaddress(0), 3)
            FilePut(lChanFile, modWL.IPaddress(1), 4)
            FilePut(lChanFile, modWL.IPaddress(2), 5)
            FilePut(lChanFile, modWL.IPaddress(3), 6)

            FilePut(lChanFile, modWL.netMask(0), 7)
            FilePut(lChanFile, modWL.netMask(1), 8)
            FilePut(lChanFile, modWL.netMask(2), 9)
            FilePut(lChanFile, modWL.netMask(3), 10)

            FilePut(lChanFile, modWL.gateWay(0), 11)
            FilePut(lChanFile, modWL.gateWay(1), 12)
            FilePut(lChanFile, modWL.gateWay(2), 13)
            FilePut(lChanFile, modWL.gateWay(3), 14)

            FilePut(lChanFile, modWL.dns(0), 15)
            FilePut(lChanFile, modWL.dns(1), 16)
            FilePut(lChanFile, modWL.dns(2), 17)
            FilePut(lChanFile, modWL.dns(3), 18)

            ' The port is stored with its high byte first. For example, 8080 (&H1F90) puts 31 at
            ' position 19 and 144 at position 20.
            appByte = CByte((modWL.appPort And &HFF00) >> 8)
            FilePut(lChanFile, appByte, 19)
            appByte = CByte(modWL.appPort And &HFF)
            FilePut(lChanFile, appByte, 20)

            appByte = 0
            FilePut(lChanFile, appByte, 21)
            appByte = 0
            FilePut(lChanFile, appByte, 22)
            FileClose(lChanFile)
            ' Success returns -1, the Integer form of True. The Catch path returns False, which
            ' converts to 0.
            Return -1

        Catch ex As Exception
            FileClose(lChanFile)
            Return False
        End Try


    End Function

    ''' <summary>
    ''' Sets a connection's Definita flag from the dialler bitmap, and its Area from the first
    ''' existing channel in its four channel bitmap bytes.
    ''' </summary>
    Public Sub CalcolaAreaConnessione(NumConn As Short)
        Dim LblClConnessione As CConnessione
        Dim I As Byte
        Dim J As Byte
        Dim M As Byte
        Dim N As Byte
        Dim NumCanale As Byte

        LblClConnessione = mConnessioni("R" & Format(NumConn, "00"))
        If LblClConnessione IsNot Nothing Then
            ' Connections are packed eight per dialler byte, starting at byte 1. For example,
            ' NumConn 10 gives index 2 and bit 1, so the mask is 2.
            Dim index As Byte = CByte((NumConn - 1) \ 8 + 1)
            N = CByte((NumConn - 1) Mod 8)
            LblClConnessione.Definita = (mDialler.Connessioni(index) And 2 ^ N) = 2 ^ N
            For I = 1 To 4
                For J = 0 To 7
                    If (LblClConnessione(I) And 2 ^ J) = 2 ^ J Then
                        NumCanale = CByte((I - 1) * 8 + J + 1)
                        Dim LblClCanale As CCanale = mCanali("N" & Format(NumCanale, "00"))

                        If LblClCanale IsNot Nothing Then
                            LblClConnessione.Area = LblClCanale.Area
                            Exit Sub
                        End If
                    End If

                Next J
            Next I
        End If
    End Sub

    ''' <summary>
    ''' Reads Partizioni.dat and ORs each partition's bit into the Partizione mask of every line it
    ''' includes, and into PartAreaCom of every area it includes. Bits are only added here, never
    ''' cleared.
    ''' </summary>
    Public Sub AggiornaPartizioniDaCentrale()
        Dim LChFile As Short
        Dim RkPart As Short
        Dim LofSet As Short
        Dim NumByte As Byte
        Dim ByteTmp As Byte
        Dim BitTmp As Byte
        Dim NumPart As Byte
        Dim NumPartPerTipo As Byte
        Dim BitPart As Long
        Dim LblPartizione As CPartizione

        Dim lblUscita As CUscita

        Dim NomeFile As String = NEW_DRV_PATH & "Partizioni.dat"

        Dim CodeLimit As Short

        LChFile = FreeFile()
        FileOpen(LChFile, NomeFile, OpenMode.Binary)

        If Err.Number = 0 Then
            FileGet(LChFile, NumRK, 1)
            FileGet(LChFile, CodOp, 3)
            ' The bytes after the header are split evenly among the partitions. For example, NumRK
            ' 73 with 8 partitions gives 9 bytes each, and partition 3 starts at position 4 + 2*9
            ' = 22.
            NumPartPerTipo = CByte((NumRK - 1) \ NMAX_PARTIZIONI)
            For NumPart = 1 To NMAX_PARTIZIONI
                LofSet = 4 + (NumPart - 1) * NumPartPerTipo
                BitPart = CLng(2 ^ (NumPart - 1))

                LblPartizione = mPartizioni("P" & Format(NumPart, "00"))
                If LblPartizione IsNot Nothing Then
                    For RkPart = 0 To NumPartPerTipo - 1

                        FileGet(LChFile, ByteTmp, RkPart + LofSet)

                        With LblPartizione
                            Select Case RkPart
                                Case 0
                                    NumByte = 8
                                Case 1
                                    NumByte = 0
                                Case 2
                                    NumByte = 24
                                Case 3
                                    NumByte = 16
                                Case 4
                                    NumByte = 40
                                Case 5
                                    NumByte = 32
                                Case 6
                                    NumByte = 56
                                Case 7
                                    NumByte = 48
                                Case 8
                                    NumByte = 64
                            End Select


                            For BitTmp = 0 To 7
                                If (ByteTmp And 2 ^ BitTmp) = 2 ^ BitTmp Then


                                    If NumByte = 64 Then
                                        LclArea = mAree(BitTmp + 1)
                                        If LclArea IsNot Nothing Then
                                            LclArea.PartAreaCom = LclArea.PartAreaCom Or BitPart
                                        End If
                                        LclArea = Nothing
                                    Else
                                        LclLinea = mLinee(BitTmp + NumByte + 1)
                                        If LclLinea IsNot Nothing Then
                                            LclLinea.Partizione = LclLinea.Partizione Or BitPart
                                        End If
                                        LclLinea = Nothing
                                    End If
                                End If
                            Next BitTmp

                        End With
                    Next RkPart
                End If
            Next

        End If

        FileClose(LChFile)
    End Sub

    ''' <summary>
    ''' Writes ComArea.dat with 83 at position 1 and the area number at position 2. The command byte
    ''' is chosen from LCmd and written at position 3.
    ''' </summary>
    Public Sub ScriviComandoArea(nArea As Byte, LCmd As Byte)
        Dim NomeFile As String
        Dim NumFile As Short
        ' This local CodOp hides the class field, so the shared CodOp keeps its value after this
        ' call.
        Dim CodOp As Byte

        NomeFile = NEW_DRV_PATH & "ComArea.dat"
        If System.IO.File.Exists(NomeFile) Then
            System.IO.File.Delete(NomeFile)
        End If

        NumFile = FreeFile()
        FileOpen(NumFile, NomeFile, OpenMode.Binary)
        FilePut(NumFile, 83, 1)
        FilePut(NumFile, nArea, 2)
        ' LCmd 0 maps to 97, LCmd 1 to 225, and any other value to 33.
        If LCmd = 0 Then
            CodOp = 97
        ElseIf LCmd = 1 Then
            CodOp = 225
        Else
            CodOp = 33
        End If
        FilePut(NumFile, CodOp, 3)
        FileClose(NumFile)
    End Sub

    ''' <summary>
    ''' Copies the two admin-enable bytes at positions 4 and 5 of the incoming file into
    ''' CONSENSI_ADMIN and NOT_ENABLE_ADMIN.
    ''' </summary>
    Public Sub AggiornaEnAdminDaCentrale()
        Dim LChFile As Short
        Dim NomeFile As String = NEW_DRV_PATH & "EnableAdmin.dat"

        LChFile = FreeFile()

        FileOpen(LChFile, NomeFile, OpenMode.Binary)
        If Err.Number = 0 Then
            Dim ByteTmp As Byte

            FileGet(LChFile, NumRK, 1)
            FileGet(LChFile, CodOp, 3)
            FileGet(LChFile, ByteTmp, 4)
            CONSENSI_ADMIN = ByteTmp
            FileGet(LChFile, ByteTmp, 5)
            NOT_ENABLE_ADMIN = ByteTmp
        End If
        FileClose(LChFile)
    End Sub

    ''' <summary>
    ''' Writes the same two admin values at positions 2 and 3, after the code 23. Unlike the
    ''' incoming file, there is no record count before the code.
    ''' </summary>
    Public Sub ScriviEnAdmin()
        Dim LChFile As Short
        Dim pippo As Byte
        Dim NomeFile As String = NEW_DRV_PATH & "EnableAdmin.dat"

        If System.IO.File.Exists(NomeFile) Then
            System.IO.File.Delete(NomeFile)
        End If

        LChFile = FreeFile()
        CodOp = 23

        FileOpen(LChFile, NomeFile, OpenMode.Binary)

        FilePut(LChFile, CodOp, 1)
        pippo = CONSENSI_ADMIN
        FilePut(LChFile, pippo, 2)
        pippo = NOT_ENABLE_ADMIN
        FilePut(LChFile, pippo, 3)

        FileClose(LChFile)

    End Sub
    ''' <summary>
    ''' Funzione che inserisce un programma nella centrale oppure trmite l'utility lo inserisce su file.
    ''' </summary>
    Public Function ScriviCentrale(ByRef filename As String, p1 As Integer, p2 As Integer) As Boolean

        Dim LChFile As Short
        Dim GG As String
        Dim appByte As Byte
        Dim automan As Short
        Dim LnomeUscita As String
        Dim lclArea As CArea
        Dim LprogrammatoreOrario As CProgOrario
        LChFile = FreeFile()
        GG = NEW_DRV_PATH & "Centrale.dat"
        If System.IO.File.Exists(GG) Then
            System.IO.File.Delete(GG)
        End If

        lclArea = mAree("A" & Format(1, "00"))
        LprogrammatoreOrario = mProgrammatoreOrario
        CodOp = 122

        FileOpen(LChFile, GG, OpenMode.Binary)
        FilePut(LChFile, CodOp, 1)
        appByte = lclArea.IndCentrale
        FilePut(LChFile, appByte, 2)
        appByte = 0
        appByte = CByte((LprogrammatoreOrario.Opzioni And &H1) * 8)
        FilePut(LChFile, appByte, 3)
        appByte = CByte(Opzioni)
        FilePut(LChFile, appByte, 4)
        ' Suoni is written as a Short and takes positions 5 and 6, so the area times follow at 7
        ' and 8.
        automan = CShort(Suoni)
        FilePut(LChFile, automan, 5)
        appByte = lclArea.TempoISF
        FilePut(LChFile, appByte, 7)
        appByte = lclArea.TempoRSF
        FilePut(LChFile, appByte, 8)
        FileClose(LChFile)
        ScriviCentrale = True
    End Function

    Public Sub ImpostaUsciteOnBoard()
        Dim i As Short
        Dim LblUscita As CUscita

        For i = 1 To N_USCITE_ONBOARD
            LblUscita = mUscite("U" & Format(i, "00"))
            If LblUscita IsNot Nothing Then
                With LblUscita
                    .Area = 1
                    .Definita = True
                    .Assegnata = True
                    .ModuloUscite = NMAX_MODULI_OUTPUT
                    .Morsetto = i
                End With
            End If
        Next i
    End Sub

    Public Sub EliminaLineeOnBoard()

        Dim i As Short
        Dim lblLinea As CLinea

        For i = 1 To 8
            lblLinea = Linee(i)
            With lblLinea
                .Area = 0
            End With
        Next i
    End Sub

    Public Sub ResetLinee()
        Dim EraAssegnata As Boolean
        Dim lblLinea As CLinea

        For Each lblLinea In Linee
            If lblLinea.Numero > N_LINEE_ONBOARD And Not lblLinea.Numero = NMAX_LINEE + 1 Then
                EraAssegnata = lblLinea.Assegnata
                lblLinea.Definita = False
                lblLinea.Assegnata = EraAssegnata
            End If
        Next
    End Sub

    Public Sub VerificaLineeUscite()
        Dim lblUscita As CUscita
        Dim lblLinea As CLinea

        For Each lblLinea In Linee
            If lblLinea.Numero > N_LINEE_ONBOARD And Not lblLinea.Numero = NMAX_LINEE + 1 Then
                lblLinea.Assegnata = lblLinea.Definita
            End If
        Next

        For Each lblUscita In Uscite
            If lblUscita.Numero > N_USCITE_ONBOARD Then
                lblUscita.Assegnata = lblUscita.Definita
            End If
        Next

    End Sub

    Public Sub ResetUscite()
        Dim lblUscita As CUscita
        Dim EraAssegnata As Boolean

        For Each lblUscita In Uscite
            If lblUscita.Numero > N_USCITE_ONBOARD Then
                EraAssegnata = lblUscita.Assegnata
                lblUscita.Definita = False
                lblUscita.Assegnata = EraAssegnata
            End If
        Next

    End Sub

    ''' <summary>
    ''' Reads the general panel settings into CentraleXScarico rather than into this object. Each
    ''' field sits two positions later than in ScriviCentrale, because NumRK comes first.
    ''' </summary>
    Public Function AggiornaCentrale(ByRef nomefile As String, index As Integer, family As Integer, group As Integer) As Boolean
        Dim LChFile As Short
        Dim appByte As Byte

        Dim prg As CProgOrario

        LChFile = FreeFile()
        FileOpen(LChFile, nomefile, OpenMode.Binary)

        If Err.Number = 0 Then
            FileGet(LChFile, NumRK, 1)
            FileGet(LChFile, CodOp, 3)
            FileGet(LChFile, appByte, 4)
            Dim AreaCentrale As CArea = CentraleXScarico.Aree("A" & Format(1, "00"))

            prg = CentraleXScarico.ProgrammatoreOrario
            AreaCentrale.IndCentrale = appByte

            FileGet(LChFile, appByte, 5)
            ' Bit 3 of byte 5 goes back into bit 0 of the programmer options, and the other option
            ' bits are kept. Bit 6 becomes SchedaRTC, with bit 7 always set. For example, &H48
            ' sets option bit 0 and SchedaRTC to &H81.
            prg.Opzioni = (prg.Opzioni And &HFE) Or ((appByte And &H8) \ &H8)

            CentraleXScarico.SchedaRTC = ((appByte And &H40) \ &H40) Or &H80

            FileGet(LChFile, appByte, 6)
            CentraleXScarico.Opzioni = appByte
            Dim AppShort As Short
            FileGet(LChFile, AppShort, 7)
            CentraleXScarico.Suoni = AppShort

            FileGet(LChFile, appByte, 9)
            AreaCentrale.TempoISF = appByte

            FileGet(LChFile, appByte, 10)
            AreaCentrale.TempoRSF = appByte

            FileClose(LChFile)
            Return True
        End If
        FileClose(LChFile)

        Return False
    End Function

    ''' <summary>
    ''' Returns the module type worked out by FixModType from bytes 5 and 6, for the module at the
    ''' given address. It returns &amp;HFF when no module is found at that address.
    ''' </summary>
    Public Function AggiornaModIFRDaCentrale(NomeFile As String, Indirizzo As Byte) As Byte
        Dim LchFile As Short
        Dim ModTypeHTD As Byte = &HFF
        Dim ModTypeCmPNT30 As Byte = &HFF
        Dim LModulo As CModuloEsterno
        LchFile = FreeFile()

        FileOpen(LchFile, NomeFile, OpenMode.Binary)

        If Err.Number = 0 Then
            FileGet(LchFile, NumRK, 1)
            FileGet(LchFile, CodOp, 3)
            LModulo = GetMPE(Indirizzo)
            If LModulo IsNot Nothing Then
                FileGet(LchFile, ModTypeHTD, 5)
                FileGet(LchFile, ModTypeCmPNT30, 6)
                With New CModuloWL(LModulo, Me, ModTypeHTD)
                    ModTypeHTD = .FixModType(ModTypeHTD, ModTypeCmPNT30)
                End With
            End If
        End If
        FileClose(LchFile)
        Return ModTypeHTD
    End Function


End Class
