' Checks a proposed user code against the other users' codes and builds presence and exclusion
' bitmaps for each device family, writing them to small binary files. VerificaCodice returns 2
' when the input is not plain digits or is a single character. It returns 1 when the code matches,
' prefixes or is a near variant of another user's stored code. Otherwise it returns the function's
' default of 0. ScriviInfoModuli sets the class fields CodOp and NumRK, then handles keyboards,
' inseritori, input modules, output modules, audio and MPE units in turn. For each family it fills
' the two bitmaps and writes them into a 10-byte file under modCE64.NEW_DRV_PATH.
Option Strict Off
Option Explicit On

Imports ProgrammerEvo.Costanti
Imports System.Math
Imports System.IO
Imports ProgrammerEvo.InOutProtocol
Imports ProgrammerEvo.CDipSwitch

Partial Friend Class CCentrale

    'Centrale
    '''''''''' PROPRIET└ PRIVATE                            ''
    'PROPRIET└ PUBLIC
    '''''''''' PROPRIET└ PUBLIC

    'Function for validate a new user code
    Public Function VerificaCodice(ByVal CurrUser As CUtente, ByRef NewCode As String) As Short
        Dim U As CUtente
        Dim Cod2Str As String
        Dim ActualCode As String 'Added from V21.74.3
        Dim i As Short

        ' An empty string passes this test but then fails IsNumeric below, so it also ends with 2.
        If Len(NewCode) = 1 Then
            VerificaCodice = 2
            Exit Function
        End If

        If IsNumeric(NewCode) Then

            ' IsNumeric accepts signs, separators, spaces, exponents and hex prefixes, so any
            ' character other than a digit is rejected here to leave only plain digits.
            If InStr(1, NewCode, ",") Or InStr(1, NewCode, ".") Or InStr(1, NewCode, "+") Or InStr(1, NewCode, "-") Or InStr(1, NewCode, " ") Or (NewCode Like "*[!0-9]*") Then
                VerificaCodice = 2
                Exit Function
            End If
            ' Each stored code is compared with NewCode, and the first user that conflicts ends
            ' the search with 1.
            For Each U In mUtenti
                ActualCode = BytesArrayToString(U.Codice)
                ' The user being edited is skipped, so keeping its own code is not a conflict.
                ' Entries whose first stored byte is 255 are also skipped.
                If U.Numero <> CurrUser.Numero And Left(ActualCode, 1) <> Chr(255) Then
                    Cod2Str = ActualCode
                    ' Strips up to five trailing 255 padding bytes; Trim also drops any trailing
                    ' spaces. Example: "1234" followed by two 255 bytes becomes "1234".
                    For i = 0 To 4
                        If Asc(Right(Trim(Cod2Str), 1)) = 255 Then
                            Cod2Str = Left(Cod2Str, Len(Trim(Cod2Str)) - 1)
                        Else
                            Exit For
                        End If
                    Next
                    Dim CurrentCode As String = Cod2Str

                    'Se gli ultimi bytes coincidono, il codice Ú uguale a uno giÓ presente Ú uguale al ActualCode
                    If CurrentCode = NewCode Then
                        VerificaCodice = 1
                        Exit Function
                    End If

                    Dim temp As String
                    Dim length As Short
                    ' Same length: the code conflicts if it equals the stored code with its last
                    ' two digits swapped. Example: stored "1234", new "1243": Left gives "12" on
                    ' both sides, and temp = "4" & "3" = "43" = Right(new, 2), so the result is 1.
                    If Len(NewCode) = Len(CurrentCode) Then
                        If Len(NewCode) > 2 Then
                            length = Len(NewCode) - 2
                            If Left(NewCode, CInt(length)) = Left(CurrentCode, CInt(length)) Then
                                temp = Right(CurrentCode, 1) & Mid(CurrentCode, Len(CurrentCode) - 1, 1) ' = Swap(Right(CurrentCode, 2))
                                If Right(NewCode, 2) = temp Then
                                    VerificaCodice = 1
                                    Exit Function
                                End If
                            End If
                        ElseIf Len(NewCode) = 2 Then
                            ' Two-digit codes conflict when reversed, e.g. stored "12", new "21".
                            temp = Right(CurrentCode, 1) & Left(CurrentCode, 1) 'Swap(CurrentCode)
                            If NewCode = temp Then
                                VerificaCodice = 1
                                Exit Function
                            End If
                        End If
                    ElseIf Len(NewCode) < Len(CurrentCode) Then
                        ' A shorter code that is a prefix of the stored one conflicts, e.g. stored
                        ' "12345", new "123".
                        If InStr(1, CurrentCode, NewCode) = 1 Then
                            VerificaCodice = 1
                            Exit Function
                        End If
                        ' Takes NewCode's leading Len-2 digits from the stored code, followed by
                        ' the stored code's last two digits reversed. Example: stored "12345", new
                        ' "154": "1" = "1", temp = "54", so the result is 1.
                        If Len(NewCode) > 2 Then
                            length = Len(NewCode) - 2
                            If Left(NewCode, CInt(length)) = Left(CurrentCode, CInt(length)) Then
                                temp = Right(CurrentCode, 1) & Mid(CurrentCode, Len(CurrentCode) - 1, 1) ' Swap(Right(CurrentCode, 2))
                                If Right(NewCode, 2) = temp Then
                                    VerificaCodice = 1
                                    Exit Function
                                End If
                            End If
                        ElseIf Len(NewCode) = 2 Then
                            temp = Right(CurrentCode, 1) & Mid(CurrentCode, Len(CurrentCode) - 1, 1) 'Swap(Right(CurrentCode, 2))
                            If NewCode = temp Then
                                VerificaCodice = 1
                                Exit Function
                            End If
                            ' A two-digit code also conflicts when the stored code begins with
                            ' those two digits reversed, e.g. stored "213", new "12".
                            If InStr(1, CurrentCode, Right(NewCode, 1) & Left(NewCode, 1)) = 1 Then
                                VerificaCodice = 1
                                Exit Function
                            End If
                        End If
                        ' The pattern is the stored code with its second-to-last digit dropped.
                        ' NewCode is shorter, so this matches only when it equals that pattern
                        ' exactly. Example: stored "12345" rejects "1235".
                        If InStr(1, NewCode, Left(CurrentCode, Len(CurrentCode) - 2) & Right(CurrentCode, 1)) = 1 Then
                            VerificaCodice = 1
                            Exit Function
                        End If
                    ElseIf Len(NewCode) > Len(CurrentCode) Then
                        ' A stored code that is a prefix of the longer new one conflicts, e.g.
                        ' stored "123", new "12345".
                        If InStr(1, NewCode, CurrentCode) = 1 Then
                            VerificaCodice = 1
                            Exit Function
                        End If
                        If Len(NewCode) > 2 Then
                            length = Len(NewCode) - 2
                            If Left(NewCode, CInt(length)) = Left(CurrentCode, CInt(length)) Then
                                temp = Right(CurrentCode, 1) & Mid(CurrentCode, Len(CurrentCode) - 1, 1) ' Swap(Right(CurrentCode, 2))
                                If Right(NewCode, 2) = temp Then
                                    VerificaCodice = 1
                                    Exit Function
                                End If
                            ElseIf Len(CurrentCode) = 2 Then
                                ' With a two-digit stored code, a new code beginning with it
                                ' reversed conflicts, e.g. stored "12", new "215".
                                If InStr(1, NewCode, Right(CurrentCode, 1) & Left(CurrentCode, 1)) = 1 Then 'Swap the last 2 numbers
                                    VerificaCodice = 1
                                    Exit Function
                                End If
                            End If
                        End If
                        ' The pattern is NewCode with its second-to-last digit removed. The stored
                        ' code is shorter, so this matches only when the stored code equals it.
                        ' Example: stored "124" rejects "1234".
                        If InStr(1, CurrentCode, Left(NewCode, Len(NewCode) - 2) & Right(NewCode, 1)) = 1 Then
                            VerificaCodice = 1
                            Exit Function
                        End If
                    End If
                Else
#If DEBUG Then
                    ' Only in debug builds, a skipped entry whose raw bytes equal the new code is
                    ' printed.
                    If ActualCode = NewCode Then
                        Debug.Print("Bisogna togliere il ROMO dal codice utente " & U.Numero)
                    End If
#End If
                End If
            Next
        Else
            VerificaCodice = 2
            Exit Function
        End If
    End Function

    ''' <summary>
    ''' Rebuilds the six presence files one after another, each from a fresh pair of bitmaps.
    ''' </summary>
    Public Sub ScriviInfoModuli()
        Dim M As Byte
        Dim D(4) As Byte
        Dim E(4) As Byte
        Dim Indx As Short
        Dim W As Short
        Dim B As Short
        Dim iFree As Short
        Dim Cond As Boolean
        Dim Percorso As String
        Dim T As CTastiera
        Dim S As CInseritore
        Dim MIO As CModuloInOut
        Dim eBus As CModuloEsterno
        Dim Audio As CMicrofono


        ' CodOp becomes byte 1 of every file written below.
        CodOp = &HC 'Write operation
        NumRK = 9
        ' Only elements 1 to 4 of D and E reach the file; element 0 is cleared but never written.
        For W = 0 To 4
            D(W) = 0
            E(W) = 0
        Next W
        M = 0 'Write the Modules information
        Cond = False


        ' The collections are read with 1-based keys, hence Indx + 1. Slots with no object leave
        ' both bits at 0.
        For Indx = 0 To Costanti.NMAX_TASTIERE - 1
            T = mTastiere.Item(Indx + 1)
            If Not (T Is Nothing) Then
                ' Slot Indx maps to bit Indx Mod 8 of byte Indx \ 8 + 1, so bytes 1 to 4 cover
                ' slots 0 to 31. Example: slot 10 gives B = 2, W = 2, mask 4.
                B = CShort(Indx Mod 8)
                W = CShort(Indx \ 8 + 1)
                iFree = CShort(Pow(2, B))
                If B = 7 Then
                    iFree = 128
                End If
                ' E collects excluded units and D collects present ones. The And Not branches keep
                ' a bit clear, which it already is after the reset.
                If T.Escluso Then
                    E(W) = E(W) Or iFree
                Else
                    E(W) = E(W) And (Not iFree)
                End If
                If T.Presente Then
                    D(W) = D(W) Or iFree
                Else
                    D(W) = D(W) And (Not iFree)
                End If
            End If
        Next
        T = Nothing


        ' The old file is deleted first because Binary mode overwrites in place without
        ' truncating. Deleting it keeps each file exactly 10 bytes.
        Percorso = modCE64.NEW_DRV_PATH & "KeybPres.dat"
        If File.Exists(Percorso) Then
            File.Delete(Percorso)
        End If

        'Write the file to disk
        iFree = CShort(FreeFile())
        FileOpen(iFree, Percorso, OpenMode.Binary)
        ' Record layout: byte 1 holds CodOp and byte 2 the family code M. Bytes 3 to 6 hold the
        ' present masks with the highest slot group first. Bytes 7 to 10 hold the excluded masks
        ' in the same order.
        FilePut(iFree, CodOp, 1)
        FilePut(iFree, M, 2)
        FilePut(iFree, D(4), 3)
        FilePut(iFree, D(3), 4)
        FilePut(iFree, D(2), 5)
        FilePut(iFree, D(1), 6)
        FilePut(iFree, E(4), 7)
        FilePut(iFree, E(3), 8)
        FilePut(iFree, E(2), 9)
        FilePut(iFree, E(1), 10)

        ' Each file is closed before the next family begins, so only one file number is open at a
        ' time.
        FileClose(iFree)


        ' The masks only accumulate with Or, so they must be zeroed before each family or bits
        ' would carry over.
        For W = 0 To 4
            D(W) = 0
            E(W) = 0
        Next W
        ' Family code 1 marks the inseritori file.
        M = 1 'Write the Giardiani information
        For Indx = 0 To Costanti.NMAX_INSERITORI - 1
            S = mInseritori.Item(Indx + 1)
            If Not (S Is Nothing) Then
                B = CShort(Indx Mod 8)
                W = CShort(Indx \ 8 + 1)
                iFree = CShort(Pow(2, B))
                If B = 7 Then
                    iFree = 128
                End If
                If S.Escluso Then
                    E(W) = E(W) Or iFree
                Else
                    E(W) = E(W) And (Not iFree)
                End If
                If S.Presente Then
                    D(W) = D(W) Or iFree
                Else
                    D(W) = D(W) And (Not iFree)
                End If
            End If
        Next
        S = Nothing

        Percorso = modCE64.NEW_DRV_PATH & "InsPres.dat"
        If File.Exists(Percorso) Then
            File.Delete(Percorso)
        End If

        'Write the file to disk
        iFree = CShort(FreeFile())
        FileOpen(iFree, Percorso, OpenMode.Binary)
        FilePut(iFree, CodOp, 1)
        FilePut(iFree, M, 2)
        FilePut(iFree, D(4), 3)
        FilePut(iFree, D(3), 4)
        FilePut(iFree, D(2), 5)
        FilePut(iFree, D(1), 6)
        FilePut(iFree, E(4), 7)
        FilePut(iFree, E(3), 8)
        FilePut(iFree, E(2), 9)
        FilePut(iFree, E(1), 10)

        FileClose(iFree)

        For W = 0 To 4
            D(W) = 0
            E(W) = 0
        Next W
        ' Family code 2 marks the input module file.
        M = 2 'Write the Modules information
        For Indx = 0 To Costanti.NMAX_MODULI_INPUT - 1
            MIO = mModuliInput.Item(Indx + 1)
            If Not (MIO Is Nothing) Then
                B = CShort(Indx Mod 8)
                W = CShort(Indx \ 8 + 1)
                iFree = CShort(Pow(2, B))
                If B = 7 Then
                    iFree = 128
                End If
                If MIO.Escluso Then
                    E(W) = E(W) Or iFree
                Else
                    E(W) = E(W) And (Not iFree)
                End If
                If MIO.Presente Then
                    D(W) = D(W) Or iFree
                Else
                    D(W) = D(W) And (Not iFree)
                End If
            End If
        Next
        MIO = Nothing

        Percorso = modCE64.NEW_DRV_PATH & "InPres.dat"
        If File.Exists(Percorso) Then
            File.Delete(Percorso)
        End If

        'Write the file to disk
        iFree = CShort(FreeFile())
        FileOpen(iFree, Percorso, OpenMode.Binary)
        FilePut(iFree, CodOp, 1)
        FilePut(iFree, M, 2)
        FilePut(iFree, D(4), 3)
        FilePut(iFree, D(3), 4)
        FilePut(iFree, D(2), 5)
        FilePut(iFree, D(1), 6)
        FilePut(iFree, E(4), 7)
        FilePut(iFree, E(3), 8)
        FilePut(iFree, E(2), 9)
        FilePut(iFree, E(1), 10)

        FileClose(iFree)

        ' Routine modificata eliminando i test su un moduli output non presente, in quanto provocavano una mancato salvataggio dei suoi valori nel file OutPres.
        For W = 0 To 4
            D(W) = 0
            E(W) = 0
        Next W
        ' Family code 3 marks the output module file.
        M = 3 'Write the Modules information
        For Indx = 0 To Costanti.NMAX_MODULI_OUTPUT - 1
            ' A failed lookup is treated as an empty slot, so the loop still reaches the file
            ' write and output slots keep 0 bits.
            Try
                MIO = mModuliOutput.Item(Indx + 1)
            Catch ex As Exception
                MIO = Nothing
            End Try
            If Not (MIO Is Nothing) Then
                B = CShort(Indx Mod 8)
                W = CShort(Indx \ 8 + 1)
                iFree = CShort(Pow(2, B))
                If B = 7 Then
                    iFree = 128
                End If
                If MIO.Escluso Then
                    E(W) = E(W) Or iFree
                Else
                    E(W) = E(W) And (Not iFree)
                End If
                If MIO.Presente Then
                    D(W) = D(W) Or iFree
                Else
                    D(W) = D(W) And (Not iFree)
                End If
            End If
        Next
        MIO = Nothing

        Percorso = modCE64.NEW_DRV_PATH & "OutPres.dat"
        If File.Exists(Percorso) Then
            File.Delete(Percorso)
        End If

        'Write the file to disk
        iFree = CShort(FreeFile())
        FileOpen(iFree, Percorso, OpenMode.Binary)
        FilePut(iFree, CodOp, 1)
        FilePut(iFree, M, 2)
        FilePut(iFree, D(4), 3)
        FilePut(iFree, D(3), 4)
        FilePut(iFree, D(2), 5)
        FilePut(iFree, D(1), 6)
        FilePut(iFree, E(4), 7)
        FilePut(iFree, E(3), 8)
        FilePut(iFree, E(2), 9)
        FilePut(iFree, E(1), 10)

        FileClose(iFree)
        For W = 0 To 4
            D(W) = 0
            E(W) = 0
        Next W
        ' Family code 9 marks the audio file, leaving a gap after 3.
        M = 9 'Write the Microphone information
        For Indx = 0 To Costanti.NMAX_AUDIO - 1
            Audio = mModuliAudio.Item(Indx + 1)
            If Not (Audio Is Nothing) Then
                B = CShort(Indx Mod 8)
                W = CShort(Indx \ 8 + 1)
                iFree = CShort(Pow(2, B))
                If B = 7 Then
                    iFree = 128
                End If
                If Audio.Escluso Then
                    E(W) = E(W) Or iFree
                Else
                    E(W) = E(W) And (Not iFree)
                End If
                If Audio.Presente Then
                    D(W) = D(W) Or iFree
                Else
                    D(W) = D(W) And (Not iFree)
                End If
            End If
        Next
        Audio = Nothing


        Percorso = modCE64.NEW_DRV_PATH & "AscPres.dat"
        If File.Exists(Percorso) Then
            File.Delete(Percorso)
        End If

        'Write the file to disk
        iFree = CShort(FreeFile())
        FileOpen(iFree, Percorso, OpenMode.Binary)
        FilePut(iFree, CodOp, 1)
        FilePut(iFree, M, 2)
        FilePut(iFree, D(4), 3)
        FilePut(iFree, D(3), 4)
        FilePut(iFree, D(2), 5)
        FilePut(iFree, D(1), 6)
        FilePut(iFree, E(4), 7)
        FilePut(iFree, E(3), 8)
        FilePut(iFree, E(2), 9)
        FilePut(iFree, E(1), 10)

        FileClose(iFree)
        ' MPE
        For W = 0 To 4
            D(W) = 0
            E(W) = 0
        Next W
        ' Family code 10 marks the MPE file.
        M = 10 'Write the MPE present information 
        For Indx = 0 To Costanti.NMAX_MPE - 1
            ' Unlike the collections above, GetMPE is called with the 0-based slot index.
            eBus = GetMPE(Indx)
            If Not (eBus Is Nothing) Then
                B = CShort(Indx Mod 8)
                W = CShort(Indx \ 8 + 1)
                iFree = CShort(Pow(2, B))
                If B = 7 Then
                    iFree = 128
                End If
                If eBus.Escluso Then
                    E(W) = E(W) Or iFree
                Else
                    E(W) = E(W) And (Not iFree)
                End If
                If eBus.Presente Then
                    D(W) = D(W) Or iFree
                Else
                    D(W) = D(W) And (Not iFree)
                End If
            End If
        Next
        eBus = Nothing

        Percorso = modCE64.NEW_DRV_PATH & "MPEPres.dat"
        If File.Exists(Percorso) Then
            File.Delete(Percorso)
        End If

        'Write the file to disk
        iFree = CShort(FreeFile())
        FileOpen(iFree, Percorso, OpenMode.Binary)
        FilePut(iFree, CodOp, 1)
        FilePut(iFree, M, 2)
        FilePut(iFree, D(4), 3)
        FilePut(iFree, D(3), 4)
        FilePut(iFree, D(2), 5)
        FilePut(iFree, D(1), 6)
        FilePut(iFree, E(4), 7)
        FilePut(iFree, E(3), 8)
        FilePut(iFree, E(2), 9)
        FilePut(iFree, E(1), 10)

        FileClose(iFree)
    End Sub

End Class
