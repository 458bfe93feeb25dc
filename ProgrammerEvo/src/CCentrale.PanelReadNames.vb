' Loads the 16-character names of the panel's objects from binary name files into the objects that
' CCentrale already holds. LeggiNomi re-reads whole files under NEW_DRV_PATH, one file per group
' of object types, but only for groups where modCE64.IsSameCRC reports that crc and CodiceCRC
' differ at that group's offset or offsets. LeggiNomiShort reads a single file that holds one
' block of eight names for one object family. Both read the same header, storing the record count
' in NumRK and the operation code in CodOp. Both also pass each target object through the shared
' Lcl* fields and set those fields back to Nothing after use.
Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic.Compatibility

Partial Friend Class CCentrale
#Region "Collections e istanze"

    ' Istanze

#End Region

    ''' <summary>
    ''' Each section runs on its own: it opens a file, reads the header at bytes 1, 3 and 4, then
    ''' takes names from 16-byte slots starting at byte 5, so slot idx sits at byte 5 + 16*(idx-1).
    ''' The loop runs i from 0 up to NumRK - 3 in steps of 16, so NumRK sets how many slots are
    ''' visited; NumRK = 130 gives i = 0, 16, ..., 112, which is eight slots. Slots beyond a
    ''' collection's limit are skipped instead of assigned.
    ''' </summary>
    Public Sub LeggiNomi(ByVal crc() As Byte)
        Dim i As Short
        Dim j As Short
        Dim vbnomefile As String
        Dim fillname As New VB6.FixedLengthString(16)
        Dim resto As Short
        Dim blocco As Byte
        ' Section 55 governs line names; when it matches, the file is not opened and the current
        ' names are kept.
        If Not modCE64.IsSameCRC(crc, CodiceCRC, 55) Then

            ' Lettura nomi linee
            j = FreeFile
            vbnomefile = NEW_DRV_PATH & "NomiLinee.dat"
            FileOpen(j, vbnomefile, OpenMode.Binary)
            ' Header order matters: the record count at byte 1 bounds the loop, CodOp follows at
            ' byte 3 and blocco at byte 4, so names begin at byte 5.
            FileGet(j, NumRK, 1) ' num records
            FileGet(j, CodOp, 3)
            FileGet(j, blocco, 4)
            ' resto is the byte position of the first name slot; every FileGet below uses an
            ' absolute position, so reads need not happen in sequence.
            resto = 5

            For i = 0 To NumRK - 2 - 1 Step 16
                ' Leggo i gruppi di 8 nomi
                Dim idx As Short = (i \ 16) + 1
                ' Here the read is inside the bound check, so slots past NMAX_LINEE are neither
                ' read nor assigned.
                If idx <= Costanti.NMAX_LINEE Then
                    FileGet(j, fillname.Value, i + resto, False)
                    LclLinea = mLinee.Item(idx)
                    ' Trim strips the space padding of the fixed 16-character slot.
                    LclLinea.Nome = Trim(fillname.Value)
                End If
            Next i
            ' Clears the shared field so the class no longer points at the last line object
            ' touched.
            LclLinea = Nothing
            FileClose(j)
        End If

        If Not modCE64.IsSameCRC(crc, CodiceCRC, 57) Then

            ' Lettura nomi Aree/Uscite/Tastiere
            j = FreeFile
            vbnomefile = NEW_DRV_PATH & "NomiUAT.dat"
            FileOpen(j, vbnomefile, OpenMode.Binary)
            FileGet(j, NumRK, 1) ' num records
            FileGet(j, CodOp, 3)
            FileGet(j, blocco, 4)
            resto = 5

            ' The file lists outputs first (NMAX_USCITE_PROTOCOLLO slots), then areas
            ' (NMAX_AREE_PROTOCOLLO slots), then keyboards; each region keeps its protocol size,
            ' but only the first NMAX_USCITE or NMAX_AREE entries of a region are stored.
            For i = 0 To NumRK - 2 - 1 Step 16
                ' Leggo i gruppi di 16 nomi
                FileGet(j, fillname.Value, i + resto, False)
                Dim idx As Short = (i \ 16) + 1
                If idx <= Costanti.NMAX_USCITE_PROTOCOLLO Then
                    If idx <= Costanti.NMAX_USCITE Then
                        LclUscita = mUscite.Item(idx)
                        LclUscita.Nome = Trim(fillname.Value)
                    End If
                ElseIf idx > Costanti.NMAX_USCITE_PROTOCOLLO And idx <= Costanti.NMAX_USCITE_PROTOCOLLO + Costanti.NMAX_AREE_PROTOCOLLO Then
                    If idx <= Costanti.NMAX_USCITE_PROTOCOLLO + Costanti.NMAX_AREE Then
                        ' Area numbers restart at 1: idx = NMAX_USCITE_PROTOCOLLO + 1 names mAree
                        ' item 1.
                        LclArea = mAree.Item(idx - Costanti.NMAX_USCITE_PROTOCOLLO)
                        LclArea.Nome = Trim(fillname.Value)
                    End If
                Else
                    ' tastiere
                    If idx <= Costanti.NMAX_USCITE_PROTOCOLLO + Costanti.NMAX_AREE_PROTOCOLLO + Costanti.NMAX_TASTIERE Then
                        ' Keyboard numbering starts after both protocol regions, so the first
                        ' keyboard slot is NMAX_USCITE_PROTOCOLLO + NMAX_AREE_PROTOCOLLO + 1.
                        LclTastiera = mTastiere.Item(idx - (Costanti.NMAX_USCITE_PROTOCOLLO + Costanti.NMAX_AREE_PROTOCOLLO))
                        LclTastiera.Nome = Trim(fillname.Value)
                    End If
                End If
            Next i
            LclUscita = Nothing
            LclArea = Nothing
            LclTastiera = Nothing
            FileClose(j)
        End If

        ' One file carries both partitions and channels, so a change in either CRC section (63 or
        ' 65) reloads the whole file.
        If Not modCE64.IsSameCRC(crc, CodiceCRC, 63) Or Not modCE64.IsSameCRC(crc, CodiceCRC, 65) Then

            ' Lettura nomi partizioni/canali
            j = FreeFile
            vbnomefile = NEW_DRV_PATH & "NomiParca.dat"
            FileOpen(j, vbnomefile, OpenMode.Binary)
            FileGet(j, NumRK, 1) ' num records
            FileGet(j, CodOp, 3)
            FileGet(j, blocco, 4)
            resto = 5

            For i = 0 To NumRK - 2 - 1 Step 16
                ' Leggo i gruppi di 16 nomi
                FileGet(j, fillname.Value, i + resto, False)
                Dim idx As Short = (i \ 16) + 1
                If idx <= Costanti.NMAX_PARTIZIONI_PROTOCOLLO Then
                    If idx <= Costanti.NMAX_PARTIZIONI Then
                        Dim p As CPartizione = mPartizioni.Item(idx)
                        ' A missing partition is passed over with Continue For, and the name
                        ' already read for it is dropped.
                        If p Is Nothing Then Continue For
                        p.Nome = Trim(fillname.Value)
                    End If
                Else ' CANALI
                    If idx <= Costanti.NMAX_PARTIZIONI_PROTOCOLLO + Costanti.NMAX_CANALI Then
                        ' Channels follow the partition protocol region; idx =
                        ' NMAX_PARTIZIONI_PROTOCOLLO + 1 names mCanali item 1.
                        Dim p As CCanale = mCanali.Item(idx - Costanti.NMAX_PARTIZIONI_PROTOCOLLO)
                        If p Is Nothing Then Continue For
                        p.Nome = Trim(fillname.Value)
                    End If
                End If

            Next i
            FileClose(j)
        End If


        If Not modCE64.IsSameCRC(crc, CodiceCRC, 69) Or Not modCE64.IsSameCRC(crc, CodiceCRC, 71) Then

            ' Lettura nomi utenti/ingressi
            j = FreeFile
            vbnomefile = NEW_DRV_PATH & "NomiCoModIn.dat"
            FileOpen(j, vbnomefile, OpenMode.Binary)
            FileGet(j, NumRK, 1) ' num records
            FileGet(j, CodOp, 3)
            FileGet(j, blocco, 4)
            resto = 5
            For i = 0 To NumRK - 2 - 1 Step 16
                ' Leggo i gruppi di 16 nomi
                FileGet(j, fillname.Value, i + resto, False)
                Dim idx As Short = (i \ 16) + 1
                ' The first ten slots are users stored after the protocol users: idx 3 updates
                ' mUtenti item NMAX_UTENTI_PROTOCOLLO + 3. Later slots are input modules shifted
                ' by ten, so idx 11 names mModuliInput item 1.
                If idx <= 10 Then
                    'utenti
                    LclUtente = mUtenti.Item(Costanti.NMAX_UTENTI_PROTOCOLLO + idx)
                    LclUtente.Nome = Trim(fillname.Value)
                Else ' se idx>10 e <= 30
                    If idx <= Costanti.NMAX_MODULI_INPUT_PROTOCOLLO + 10 Then
                        'Moduli input
                        If idx <= Costanti.NMAX_MODULI_INPUT + 10 Then
                            LclModuloIN = mModuliInput.Item(idx - 10)
                            LclModuloIN.Nome = Trim(fillname.Value)
                        End If
                    End If
                End If
            Next i
            LclUtente = Nothing
            LclModuloIN = Nothing
            FileClose(j)
        End If

        If Not modCE64.IsSameCRC(crc, CodiceCRC, 75) Or Not modCE64.IsSameCRC(crc, CodiceCRC, 77) Then
            ' Lettura nomi moduli output  inseritori
            j = FreeFile
            vbnomefile = NEW_DRV_PATH & "NomiAltro.dat"
            FileOpen(j, vbnomefile, OpenMode.Binary)
            FileGet(j, NumRK, 1) ' num records
            FileGet(j, CodOp, 3)
            FileGet(j, blocco, 4)
            resto = 5

            For i = 0 To NumRK - 2 - 1 Step 16
                ' Leggo i gruppi di 16 nomi
                FileGet(j, fillname.Value, i + resto, False)
                Dim idx As Short = (i \ 16) + 1
                ' Inserters, output modules and audio modules sit in three consecutive regions
                ' sized by their protocol maxima; slots beyond all three regions are ignored.
                If idx <= Costanti.NMAX_INSERITORI_PROTOCOLLO Then
                    If idx <= Costanti.NMAX_INSERITORI Then
                        ' INSERITORI
                        LclInseritore = mInseritori.Item(idx)
                        LclInseritore.Nome = Trim(fillname.Value)
                    End If
                ElseIf idx > Costanti.NMAX_INSERITORI_PROTOCOLLO And idx <= Costanti.NMAX_INSERITORI_PROTOCOLLO + Costanti.NMAX_MODULI_OUTPUT_PROTOCOLLO Then
                    If idx <= Costanti.NMAX_INSERITORI_PROTOCOLLO + Costanti.NMAX_MODULI_OUTPUT Then
                        'modulo output
                        LclModuloOUT = mModuliOutput.Item(idx - Costanti.NMAX_INSERITORI_PROTOCOLLO)
                        LclModuloOUT.Nome = Trim(fillname.Value)
                    End If
                ElseIf idx > Costanti.NMAX_INSERITORI_PROTOCOLLO + Costanti.NMAX_MODULI_OUTPUT_PROTOCOLLO And idx <= Costanti.NMAX_INSERITORI_PROTOCOLLO + Costanti.NMAX_MODULI_OUTPUT_PROTOCOLLO + Costanti.NMAX_AUDIO_PROTOCOLLO Then
                    If idx <= Costanti.NMAX_INSERITORI_PROTOCOLLO + Costanti.NMAX_MODULI_OUTPUT_PROTOCOLLO + Costanti.NMAX_AUDIO Then
                        ' modulo audio
                        LclModuloAudio = mModuliAudio.Item(idx - (Costanti.NMAX_INSERITORI_PROTOCOLLO + Costanti.NMAX_MODULI_OUTPUT_PROTOCOLLO))
                        LclModuloAudio.Nome = Trim(fillname.Value)
                    End If
                End If
            Next i
            LclInseritore = Nothing
            LclModuloOUT = Nothing
            LclModuloAudio = Nothing
            FileClose(j)
        End If


        ' Connection names are reloaded when CRC section 73 or 75 differs.
        If Not modCE64.IsSameCRC(crc, CodiceCRC, 73) Or Not modCE64.IsSameCRC(crc, CodiceCRC, 75) Then
            ' Lettura nomi moduli connessioni
            j = FreeFile
            vbnomefile = NEW_DRV_PATH & "NomiConn.dat"
            FileOpen(j, vbnomefile, OpenMode.Binary)
            FileGet(j, NumRK, 1) ' num records
            FileGet(j, CodOp, 3)
            FileGet(j, blocco, 4)
            resto = 5

            For i = 0 To NumRK - 2 - 1 Step 16
                ' Leggo i gruppi di 16 nomi

                Dim idx As Short = (i \ 16) + 1
                ' As with lines, reading happens only for slots within NMAX_CONN.
                If idx <= Costanti.NMAX_CONN Then
                    FileGet(j, fillname.Value, i + resto, False)
                    LclConnessione = mConnessioni.Item(idx)
                    LclConnessione.Nome = Trim(fillname.Value)
                End If
            Next i
            LclConnessione = Nothing
            FileClose(j)
        End If

        ' General users fill mUtenti from item 1; the protocol-offset users come from
        ' NomiCoModIn.dat instead.
        If Not modCE64.IsSameCRC(crc, CodiceCRC, 67) Then
            ' Lettura nomi utenti generali
            j = FreeFile
            vbnomefile = NEW_DRV_PATH & "NomiGenUsr.dat"
            FileOpen(j, vbnomefile, OpenMode.Binary)
            FileGet(j, NumRK, 1) ' num records
            FileGet(j, CodOp, 3)
            FileGet(j, blocco, 4)
            resto = 5

            For i = 0 To NumRK - 2 - 1 Step 16
                ' Leggo i gruppi di 16 nomi
                FileGet(j, fillname.Value, i + resto, False)
                Dim idx As Short = (i \ 16) + 1
                If idx <= Costanti.NMAX_UTENTI Then
                    ' utenti
                    LclUtente = mUtenti.Item(idx)
                    LclUtente.Nome = Trim(fillname.Value)
                End If
            Next i
            LclUtente = Nothing
            FileClose(j)
        End If
    End Sub

    ''' <summary>
    ''' The file's byte 4 selects the object family and byte 5 the block number; eight 16-byte names
    ''' follow from byte 6. Slot k (i = 16*k, k = 0..7) maps to idx = idxblocco*8 + k + 1, so
    ''' idxblocco = 2 with i = 48 gives idx 20. Each case closes the file itself, and the function
    ''' returns True whenever it completes.
    ''' </summary>
    Public Function LeggiNomiShort(ByRef nomefile As String, index As Integer, family As Integer, group As Integer) As Boolean
        Dim resto As Short
        Dim dest As Short
        Dim i As Short
        Dim fillname As New VB6.FixedLengthString(16)
        Dim blocco As Byte
        Dim idxblocco As Byte

        dest = FreeFile
        FileOpen(dest, nomefile, OpenMode.Binary)
        FileGet(dest, NumRK, 1) ' num records
        FileGet(dest, CodOp, 3)
        FileGet(dest, blocco, 4)
        ' The extra block-number byte at position 5 pushes the first name to byte 6.
        FileGet(dest, idxblocco, 5)
        resto = 6


        ' Leggo i gruppi di 8 nomi
        Select Case blocco
            Case 0
                ' linee
                For i = 0 To 112 Step 16
                    Dim idx As Short = (idxblocco * 8) + (i \ 16) + 1
                    If idx <= Costanti.NMAX_LINEE Then
                        FileGet(dest, fillname.Value, i + resto, False)
                        LclLinea = mLinee.Item(idx)
                        LclLinea.Nome = Trim(fillname.Value)
                    End If
                Next i
                LclLinea = Nothing
                FileClose(dest)
            Case 1 ' Uscite
                For i = 0 To 112 Step 16
                    Dim idx As Short = (idxblocco * 8) + (i \ 16) + 1
                    If idx <= Costanti.NMAX_USCITE Then
                        FileGet(dest, fillname.Value, i + resto, False)
                        LclUscita = mUscite.Item(idx)
                        LclUscita.Nome = Trim(fillname.Value)
                    End If
                Next i
                LclUscita = Nothing
                FileClose(dest)
            Case 2
                ' partizioni
                For i = 0 To 112 Step 16
                    Dim idx As Short = (idxblocco * 8) + (i \ 16) + 1
                    If idx <= Costanti.NMAX_PARTIZIONI Then
                        FileGet(dest, fillname.Value, i + resto, False)
                        Dim p As CPartizione = mPartizioni.Item(idx)
                        ' p is checked before assignment, so a missing partition slot is left
                        ' unnamed without raising.
                        If p IsNot Nothing Then p.Nome = Trim(fillname.Value)
                        p = Nothing
                    End If
                Next i
                FileClose(dest)
            Case 3 ' aree
                ' Areas are not filled from a block file; the file is only closed.
                FileClose(dest)
            Case 4 ' canali
                For i = 0 To 112 Step 16
                    Dim idx As Short = (idxblocco * 8) + (i \ 16) + 1
                    If idx <= Costanti.NMAX_CANALI Then
                        FileGet(dest, fillname.Value, i + resto, False)
                        ' Channel names go to the channels of the external module addressed on the
                        ' main form, not to mCanali; IndirizzoModulo is converted to Double and
                        ' then to Integer, and the module is looked up again for each slot.
                        Dim MPE As CModuloEsterno = Me.GetMPE(CInt(CDbl(modCE64.FMainform.IndirizzoModulo)))
                        If MPE IsNot Nothing Then
                            If MPE.IsCombinatore Then
                                ' MODULI COMBINATORI
                                If idx <= CType(MPE, CCTBUS).NMAX_CANALI Then
                                    LclCanale = CType(MPE, CCTBUS).Canali.Item(idx)
                                    If LclCanale Is Nothing Then Continue For
                                    LclCanale.Nome = Trim(fillname.Value)
                                    LclCanale = Nothing
                                End If
                            End If
                        End If
                    End If
                Next i
                FileClose(dest)
            Case 5 ' connessioni
                For i = 0 To 112 Step 16
                    Dim idx As Short = (idxblocco * 8) + (i \ 16) + 1
                    If idx <= Costanti.NMAX_CONN Then
                        FileGet(dest, fillname.Value, i + resto, False)
                        ' Same lookup as for channels: the module addressed on the main form
                        ' supplies the connection collection.
                        Dim MPE As CModuloEsterno = Me.GetMPE(CInt(CDbl(modCE64.FMainform.IndirizzoModulo)))
                        If MPE IsNot Nothing Then
                            If MPE.IsCombinatore Then
                                ' MODULI COMBINATORI
                                If idx <= CType(MPE, CCTBUS).NMAX_CONN Then
                                    LclConnessione = CType(MPE, CCTBUS).Connessioni.Item(idx)
                                    If LclConnessione Is Nothing Then Continue For
                                    LclConnessione.Nome = Trim(fillname.Value)
                                    LclConnessione = Nothing
                                End If
                            End If
                        End If
                    End If
                Next i
                FileClose(dest)
            Case 7 ' tastiere
                For i = 0 To 112 Step 16
                    Dim idx As Short = (idxblocco * 8) + (i \ 16) + 1
                    If idx <= Costanti.NMAX_TASTIERE Then
                        FileGet(dest, fillname.Value, i + resto, False)
                        LclTastiera = mTastiere.Item(idx)
                        LclTastiera.Nome = Trim(fillname.Value)
                    End If
                Next i
                LclTastiera = Nothing
                FileClose(dest)
            Case 8 ' inseritori
                For i = 0 To 112 Step 16
                    Dim idx As Short = (idxblocco * 8) + (i \ 16) + 1
                    If idx <= Costanti.NMAX_INSERITORI Then
                        FileGet(dest, fillname.Value, i + resto, False)
                        LclInseritore = mInseritori.Item(idx)
                        LclInseritore.Nome = Trim(fillname.Value)
                    End If
                Next i
                LclInseritore = Nothing
                FileClose(dest)
            Case 9 ' moduli input
                For i = 0 To 112 Step 16
                    Dim idx As Short = (idxblocco * 8) + (i \ 16) + 1
                    If idx <= Costanti.NMAX_MODULI_INPUT Then
                        FileGet(dest, fillname.Value, i + resto, False)
                        LclModuloIN = mModuliInput.Item(idx)
                        LclModuloIN.Nome = Trim(fillname.Value)
                    End If
                Next i
                LclModuloIN = Nothing
                FileClose(dest)
            Case 10 ' moduli output
                For i = 0 To 112 Step 16
                    Dim idx As Short = (idxblocco * 8) + (i \ 16) + 1
                    If idx <= Costanti.NMAX_MODULI_OUTPUT Then
                        FileGet(dest, fillname.Value, i + resto, False)
                        LclModuloOUT = mModuliOutput.Item(idx)
                        LclModuloOUT.Nome = Trim(fillname.Value)
                    End If
                Next i
                LclModuloOUT = Nothing
                FileClose(dest)
            Case 11 ' moduli audio
                ' Audio module names are not taken from block files; the file is closed unread.
                FileClose(dest)
            Case 16 ' utenti
                For i = 0 To 112 Step 16
                    Dim idx As Short = (idxblocco * 8) + (i \ 16) + 1
                    If idx <= Costanti.NMAX_UTENTI Then
                        FileGet(dest, fillname.Value, i + resto, False)
                        LclUtente = mUtenti.Item(idx)
                        LclUtente.Nome = Trim(fillname.Value)
                    End If
                Next i
                LclUtente = Nothing
                FileClose(dest)
            Case 17 ' mpe
                For i = 0 To 112 Step 16
                    ' Unlike the other families, idx here is zero-based with a strict bound:
                    ' idxblocco = 1 with i = 16 gives idx 9, and GetMPE receives that value
                    ' directly.
                    Dim idx As Short = ((idxblocco) * 8) + (i \ 16)
                    If idx < Costanti.NMAX_MPE Then
                        FileGet(dest, fillname.Value, i + resto, False)
                        LclModuloEsterno = GetMPE(idx)
                        ' GetMPE may return Nothing for an address with no module; such slots are
                        ' skipped.
                        If LclModuloEsterno IsNot Nothing Then LclModuloEsterno.Nome = Trim(fillname.Value)
                    End If
                Next i
                LclModuloEsterno = Nothing
                FileClose(dest)
            Case 18 ' azioni su orologi e clocks
                For i = 0 To 112 Step 16
                    Dim idx As Short = (idxblocco * 8) + (i \ 16) + 1
                    If idx <= Costanti.NMAX_AZIONI Then
                        FileGet(dest, fillname.Value, i + resto, False)
                        'Z=1..4
                        LclAzione = mAzioni("Z" & VB6.Format(1, "0") & VB6.Format(idx, "00"))
                        LclAzione.Nome = Trim(fillname.Value)
                    End If
                Next i
                LclAzione = Nothing
                FileClose(dest)
            ' Unrecognised family codes close the file without touching any names.
            Case Else
                FileClose(dest)
        End Select

        ' No error is reported through the result; the caller always receives True.
        Return True
    End Function


End Class
