Option Strict Off
Option Explicit On
Imports Easy64.Costanti
Imports ProgrammerEvo.modADOReport
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6


Partial Friend Class CTastiera

#Region "DBReport"
    ''' <summary>
    ''' Writes this keypad's settings, key actions, key targets and per-key user lists into one
    ''' report row, matched on Numero. It creates the row on first use and overwrites it on later
    ''' calls, so calling again does not add a second row for the same keypad. Only panels of the
    ''' DEFENDER family are handled.
    ''' </summary>
    Public Sub CreaDBReport()
        ' a is the one loop counter shared by every bit loop in this method: first the area loops
        ' for each key target, later the user loops for the four lists. As a Byte it holds 0 to
        ' 255. Expressions such as a + 1 and 2 ^ a widen it first, so a + 1 is worked out as an
        ' Integer and 2 ^ a as a Double. Each loop restarts it at 0, so no value carries over from
        ' one block to the next.
        Dim a As Byte
        ' NuovoRecord tells the final step whether mRecord still has to be added to the table. It
        ' becomes True only on the two paths that call NewRow. A row returned by Find already
        ' belongs to Rows, and Rows.Add throws when it is given a row that already belongs to the
        ' table.
        Dim NuovoRecord As Boolean = False
        ' Panels of any other family leave the table and its data untouched.
        Select Case Pelromex.Utils.GetFamigliaCentrale(mParent.ModelloCentrale)
            ' The family is worked out from mParent.ModelloCentrale, so mParent must be set when
            ' the method starts. The later Not mParent Is Nothing tests only decide whether an
            ' area, output or user name is looked up, and every one of them sits behind this line.
            Case Pelromex.Utils.PanelFamily.DEFENDER
                ' The flag is reset at the start of the DEFENDER branch. From here on, only the
                ' NewRow paths below set it to True.
                NuovoRecord = False
                ' Every member used without a prefix up to End With, such as PrimaryKey, Columns,
                ' Rows and NewRow, belongs to the DataTable returned by rkTastiere.Table. Because
                ' Numero is its key, the table holds at most one row per keypad, and calls for
                ' other keypads add or reuse their own rows in it.
                With modADOReport.rkTastiere.Table
                    ' Rows.Find needs a primary key, so the key is set on every call. If the table
                    ' already holds two rows with the same Numero, setting the key throws and no
                    ' row is written.
                    .PrimaryKey = New DataColumn() {.Columns("Numero")}
                    ' mRecord ends up as either a detached row from NewRow or a row already in the
                    ' table that was found by key. The field writes below treat both kinds the
                    ' same way. A reused row is changed in place, one field at a time, as each
                    ' assignment runs.
                    Dim mRecord As DataRow
                    ' An empty table cannot hold a matching row, so the lookup is skipped and a
                    ' new row is started.
                    If .Rows.Count = 0 Then
                        ' NewRow builds a row with this table's columns and their default values
                        ' but does not put it in Rows. Rows.Count is therefore still 0 after this
                        ' line, and the table itself is unchanged until the final Rows.Add.
                        mRecord = .NewRow
                        ' Only this path and the not-found path below set the flag. The path that
                        ' finds a row leaves it False.
                        NuovoRecord = True
                    Else
                        ' This looks the row up by the keypad's number. If it is not found, a new
                        ' row is started and is added only at the end.
                        mRecord = .Rows.Find(mKeyPad.Numero)

                        ' Find returns Nothing when no row carries this Numero. Example: with rows
                        ' for keypads 1 and 2 already in the table, writing keypad 3 for the first
                        ' time finds nothing and takes this branch. Writing keypad 2 again returns
                        ' its row and skips the branch.
                        If mRecord Is Nothing Then
                            ' This matches the empty-table path: the new row starts from the
                            ' column defaults, so any column this method does not write keeps its
                            ' default value.
                            mRecord = .NewRow
                            NuovoRecord = True
                        End If
                    End If

                    ' These two fixed values are written on every row this method produces,
                    ' whether the row is new or reused.
                    mRecord.Item("IDChar") = "T"
                    ' Writing Numero gives a new row its key, so a later call for the same keypad
                    ' finds the row through Rows.Find instead of starting another one. On a reused
                    ' row, Find matched this same value, so the write leaves the key as it was.
                    mRecord.Item("Numero") = mKeyPad.Numero
                    ' Like IDChar, IdCentrale gets a constant. Every row this method writes holds
                    ' "Y" here, whatever the keypad.
                    mRecord.Item("IdCentrale") = "Y"
                    ' Trim$ turns a Nothing name into an empty string, so the column never
                    ' receives Nothing from here.
                    mRecord.Item("Nome") = Trim$(mKeyPad.Nome)
                    ' Descrizione is trimmed the same way as Nome. Trim$ removes spaces at both
                    ' ends only, so "  Zona 2 " is stored as "Zona 2" and the inner space stays.
                    mRecord.Item("Descrizione") = Trim$(mKeyPad.Descrizione)
                    ' Presente, NLinee, Escluso and ModuloIngressi are copied as stored. The
                    ' DataRow converts each value to its column type. A value that cannot be
                    ' converted throws, and on a new row that means the row is never added to the
                    ' table.
                    mRecord.Item("Presente") = mKeyPad.Presente
                    mRecord.Item("NLinee") = mKeyPad.NLinee
                    mRecord.Item("Escluso") = mKeyPad.Escluso
                    mRecord.Item("ModuloIngressi") = mKeyPad.ModuloIngressi

                    ' The key lighting, display lighting, LED and buzzer settings go in unchanged.
                    ' Among the display settings, only TempoIlluminazione is converted before it
                    ' is stored; Contrasto is copied as is.
                    mRecord.Item("IlluminazioneTasti") = mKeyPad.IlluminazioneTasti
                    mRecord.Item("IlluminazioneLCD") = mKeyPad.IlluminazioneLCD
                    mRecord.Item("LED") = mKeyPad.LED
                    mRecord.Item("Buzzer") = mKeyPad.Buzzer
                    ' The stored setting is turned into the value the report shows: (setting + 1)
                    ' × 15, so 0 gives 15 and 3 gives 60.
                    mRecord.Item("TempoIlluminazione") = (mKeyPad.TempoIlluminazione + 1) * 15
                    mRecord.Item("Contrasto") = mKeyPad.Contrasto

                    ' The action text ID is 1444 plus the action code, so code 0 gives str1444 and
                    ' code 7 gives str1451. The second actions read the same ID range.
                    mRecord("AzioneTasto1") = GetLocaleString(IDLingua, "str" & (1444 + mKeyPad.AzioneTasto(0)))
                    ' The second action of key 1 uses the same 1444 base as the first, so equal
                    ' codes give the same text in both columns. Example: a first action of 2 and a
                    ' second action of 2 both show str1446.
                    mRecord("SecondaAzioneTasto1") = GetLocaleString(IDLingua, "str" & (1444 + mKeyPad.SecondaAzioneTasto(0)))

                    ' Each column number is one more than the array index. Index 1 feeds
                    ' AzioneTasto2 and SecondaAzioneTasto2, and index 11 feeds the key 12 columns.
                    mRecord("AzioneTasto2") = GetLocaleString(IDLingua, "str" & (1444 + mKeyPad.AzioneTasto(1)))
                    mRecord("SecondaAzioneTasto2") = GetLocaleString(IDLingua, "str" & (1444 + mKeyPad.SecondaAzioneTasto(1)))

                    ' These lookups do no range test of their own, so any stored code produces a
                    ' text key. Example: code 9 gives str1453 for AzioneTasto3, while the target
                    ' decoding below matches no case for 9 and leaves UscitaTasto3 as it was.
                    mRecord("AzioneTasto3") = GetLocaleString(IDLingua, "str" & (1444 + mKeyPad.AzioneTasto(2)))
                    mRecord("SecondaAzioneTasto3") = GetLocaleString(IDLingua, "str" & (1444 + mKeyPad.SecondaAzioneTasto(2)))

                    mRecord("AzioneTasto4") = GetLocaleString(IDLingua, "str" & (1444 + mKeyPad.AzioneTasto(3)))
                    mRecord("SecondaAzioneTasto4") = GetLocaleString(IDLingua, "str" & (1444 + mKeyPad.SecondaAzioneTasto(3)))

                    mRecord("AzioneTasto5") = GetLocaleString(IDLingua, "str" & (1444 + mKeyPad.AzioneTasto(4)))
                    mRecord("SecondaAzioneTasto5") = GetLocaleString(IDLingua, "str" & (1444 + mKeyPad.SecondaAzioneTasto(4)))

                    ' Key 6 reads index 5 of both action arrays. With a first action of 4 and a
                    ' second action of 0, AzioneTasto6 shows str1448 and SecondaAzioneTasto6 shows
                    ' str1444.
                    mRecord("AzioneTasto6") = GetLocaleString(IDLingua, "str" & (1444 + mKeyPad.AzioneTasto(5)))
                    mRecord("SecondaAzioneTasto6") = GetLocaleString(IDLingua, "str" & (1444 + mKeyPad.SecondaAzioneTasto(5)))

                    mRecord("AzioneTasto7") = GetLocaleString(IDLingua, "str" & (1444 + mKeyPad.AzioneTasto(6)))
                    mRecord("SecondaAzioneTasto7") = GetLocaleString(IDLingua, "str" & (1444 + mKeyPad.SecondaAzioneTasto(6)))

                    mRecord("AzioneTasto8") = GetLocaleString(IDLingua, "str" & (1444 + mKeyPad.AzioneTasto(7)))
                    mRecord("SecondaAzioneTasto8") = GetLocaleString(IDLingua, "str" & (1444 + mKeyPad.SecondaAzioneTasto(7)))

                    mRecord("AzioneTasto9") = GetLocaleString(IDLingua, "str" & (1444 + mKeyPad.AzioneTasto(8)))
                    mRecord("SecondaAzioneTasto9") = GetLocaleString(IDLingua, "str" & (1444 + mKeyPad.SecondaAzioneTasto(8)))

                    mRecord("AzioneTasto10") = GetLocaleString(IDLingua, "str" & (1444 + mKeyPad.AzioneTasto(9)))
                    mRecord("SecondaAzioneTasto10") = GetLocaleString(IDLingua, "str" & (1444 + mKeyPad.SecondaAzioneTasto(9)))

                    mRecord("AzioneTasto11") = GetLocaleString(IDLingua, "str" & (1444 + mKeyPad.AzioneTasto(10)))
                    mRecord("SecondaAzioneTasto11") = GetLocaleString(IDLingua, "str" & (1444 + mKeyPad.SecondaAzioneTasto(10)))

                    ' This is the twelfth pair. All 24 action-text columns are written on every
                    ' call, so a reused row never keeps an action text from an earlier call.
                    mRecord("AzioneTasto12") = GetLocaleString(IDLingua, "str" & (1444 + mKeyPad.AzioneTasto(11)))
                    mRecord("SecondaAzioneTasto12") = GetLocaleString(IDLingua, "str" & (1444 + mKeyPad.SecondaAzioneTasto(11)))

                    ' AzioneTasto(n) decides how UscitaTasto(n) is read. 0 means no target. 1 to 3
                    ' mean a bitmask of areas. 4 to 6 mean a zero-based output index. 7 means a
                    ' fixed command code from 0 to 5. A code outside 0 to 7 matches no case, so
                    ' the field keeps whatever it already held: the earlier text on a reused row,
                    ' or the column default on a new row.
                    Select Case mKeyPad.AzioneTasto(0)
                        Case 0
                            ' No action means no target, so the field is cleared. This matters on
                            ' a reused row, which would otherwise keep its old target.
                            mRecord.Item("UscitaTasto1") = ""
                        Case 1 To 3
                            ' The field is cleared before the loop because the loop reads it back
                            ' to tell the first set bit from later ones.
                            mRecord.Item("UscitaTasto1") = ""
                            ' The upper bound is included, so NMAX_PARTIZIONI + 1 bits are tested,
                            ' and bit a maps to area "P" plus a + 1 in two digits, for example bit
                            ' 9 maps to "P10".
                            For a = 0 To NMAX_PARTIZIONI
                                ' 2 ^ a is a Double, and And turns both sides into whole numbers,
                                ' so the test holds only when bit a of the mask is set. Example:
                                ' mask 5 (binary 101) matches a = 0 and a = 2, which are areas
                                ' "P01" and "P03".
                                If (mKeyPad.UscitaTasto(0) And 2 ^ a) = 2 ^ a Then
                                    ' A non-empty field means an area name was already written for
                                    ' an earlier bit. From the second set bit on, the single name
                                    ' is replaced by the fixed str8059 text, and later bits leave
                                    ' that text unchanged. With mask 5 the field ends as str8059
                                    ' text, not "P01" or "P03".
                                    If StrComp(mRecord.Item("UscitaTasto1"), "") <> 0 Then
                                        mRecord("UscitaTasto1") = GetLocaleString(IDLingua, "str" & (8059))
                                    Else
                                        ' With no parent the area name is never written. The field
                                        ' then stays empty for every bit, so the str8059 text
                                        ' cannot appear either, and the result is "" unless the
                                        ' override below applies.
                                        If Not mParent Is Nothing Then
                                            mRecord.Item("UscitaTasto1") = mParent.Partizioni("P" & VB6.Format(a + 1, "00")).Nome
                                        End If
                                    End If
                                End If
                            Next
                            ' This runs after the loop, so when PartTotSuper bit 0 is set the
                            ' str1974 text replaces any area name or str8059 text, whatever the
                            ' mask holds. Key 1's first action uses bit 0. Each later first-action
                            ' block uses the bit that matches its key's zero-based index.
                            If (mKeyPad.PartTotSuper And 2 ^ 0) = 2 ^ 0 Then
                                mRecord("UscitaTasto1") = GetLocaleString(IDLingua, "str" & (1974))
                            End If
                        ' Action codes 4, 5 and 6 share one branch, so the target is an output
                        ' name whichever of the three is set. Only the action text above tells the
                        ' three apart.
                        Case 4 To 6
                            If mKeyPad.UscitaTasto(0) > 0 Or mKeyPad.UscitaTasto(0) <= NMAX_USCITE Then
                                ' With no parent this branch writes nothing, so a reused row keeps
                                ' its earlier target text for this key.
                                If Not mParent Is Nothing Then
                                    ' The stored value is zero-based and the output keys are
                                    ' one-based with two digits. Value 0 gives "U01" and value 11
                                    ' gives "U12".
                                    mRecord.Item("UscitaTasto1") = mParent.Uscite("U" & VB6.Format(mKeyPad.UscitaTasto(0) + 1, "00")).Nome
                                End If
                            Else
                                mRecord.Item("UscitaTasto1") = ""
                            End If
                        ' Code 7 is the only branch that needs nothing from mParent. Its texts
                        ' come from GetLocaleString alone, so they are written even when there is
                        ' no parent.
                        Case 7
                            If mKeyPad.UscitaTasto(0) >= 0 Or mKeyPad.UscitaTasto(0) <= 5 Then
                                ' Code 7 maps to fixed localized texts instead of names. A code
                                ' above 5 matches no case, so the field keeps its earlier
                                ' contents.
                                Select Case mKeyPad.UscitaTasto(0)
                                    ' Command 0 maps to str1499, while commands 1 to 3 use the run
                                    ' from str1496 to str1498 just below it.
                                    Case 0
                                        ' The text key is fixed at str1499. Only IDLingua, the
                                        ' language passed with it, can differ between calls.
                                        mRecord("UscitaTasto1") = GetLocaleString(IDLingua, "str" & (1499))
                                    Case 1, 2, 3
                                        ' The text ID is 1495 plus the code, so 1 gives str1496, 2
                                        ' gives str1497 and 3 gives str1498.
                                        mRecord("UscitaTasto1") = GetLocaleString(IDLingua, "str" & (1495 + mKeyPad.UscitaTasto(0)))
                                    Case 4
                                        ' Code 4 uses str1495, which is the ID just below the 1 to
                                        ' 3 run, not 1495 + 4.
                                        mRecord("UscitaTasto1") = GetLocaleString(IDLingua, "str" & (1495))
                                    Case 5
                                        mRecord("UscitaTasto1") = GetLocaleString(IDLingua, "str" & (1452))
                                End Select
                            Else
                                mRecord.Item("UscitaTasto1") = ""
                            End If
                    End Select

                    ' Key 2 follows the same rules as key 1, reading AzioneTasto(1) and
                    ' UscitaTasto(1). The override after the loop tests PartTotSuper bit 1.
                    Select Case mKeyPad.AzioneTasto(1)
                        ' Action 0 writes an empty target and never reaches the PartTotSuper test,
                        ' which exists only inside Case 1 To 3. A set bit 1 therefore changes key
                        ' 2 only when its action is 1, 2 or 3.
                        Case 0
                            mRecord.Item("UscitaTasto2") = ""
                        Case 1 To 3
                            mRecord.Item("UscitaTasto2") = ""
                            For a = 0 To NMAX_PARTIZIONI
                                ' Example for key 2: mask 2 (binary 10) sets only bit 1, so the
                                ' single hit is a = 1 and the field gets the name of area "P02".
                                If (mKeyPad.UscitaTasto(1) And 2 ^ a) = 2 ^ a Then
                                    If StrComp(mRecord.Item("UscitaTasto2"), "") <> 0 Then
                                        mRecord("UscitaTasto2") = GetLocaleString(IDLingua, "str" & (8059))
                                    Else
                                        If Not mParent Is Nothing Then
                                            mRecord.Item("UscitaTasto2") = mParent.Partizioni("P" & VB6.Format(a + 1, "00")).Nome
                                        End If
                                    End If
                                End If
                            Next
                            ' Example: PartTotSuper 2 (binary 10) sets bit 1, so key 2 shows
                            ' str1974 even when its mask names just one area. PartTotSuper 1 would
                            ' leave key 2 alone and could change only key 1.
                            If (mKeyPad.PartTotSuper And 2 ^ 1) = 2 ^ 1 Then
                                mRecord("UscitaTasto2") = GetLocaleString(IDLingua, "str" & (1974))
                            End If
                        Case 4 To 6
                            If mKeyPad.UscitaTasto(1) > 0 Or mKeyPad.UscitaTasto(1) <= NMAX_USCITE Then
                                If Not mParent Is Nothing Then
                                    ' Example: UscitaTasto(1) = 4 looks up "U05" in mParent.Uscite
                                    ' and stores that output's name.
                                    mRecord.Item("UscitaTasto2") = mParent.Uscite("U" & VB6.Format(mKeyPad.UscitaTasto(1) + 1, "00")).Nome
                                End If
                            Else
                                mRecord.Item("UscitaTasto2") = ""
                            End If
                        Case 7
                            If mKeyPad.UscitaTasto(1) >= 0 Or mKeyPad.UscitaTasto(1) <= 5 Then
                                Select Case mKeyPad.UscitaTasto(1)
                                    Case 0
                                        mRecord("UscitaTasto2") = GetLocaleString(IDLingua, "str" & (1499))
                                    Case 1, 2, 3
                                        ' Here command 2 gives the key str1497, which is 1495 plus
                                        ' the code.
                                        mRecord("UscitaTasto2") = GetLocaleString(IDLingua, "str" & (1495 + mKeyPad.UscitaTasto(1)))
                                    Case 4
                                        mRecord("UscitaTasto2") = GetLocaleString(IDLingua, "str" & (1495))
                                    Case 5
                                        mRecord("UscitaTasto2") = GetLocaleString(IDLingua, "str" & (1452))
                                End Select
                            Else
                                mRecord.Item("UscitaTasto2") = ""
                            End If
                    End Select

                    ' Key 3 follows the same rules, reading index 2. The override tests
                    ' PartTotSuper bit 2.
                    Select Case mKeyPad.AzioneTasto(2)
                        Case 0
                            mRecord.Item("UscitaTasto3") = ""
                        Case 1 To 3
                            ' The first area name written survives only if no second set bit turns
                            ' up. The result therefore depends on how many bits are set, not on
                            ' which bit comes first.
                            mRecord.Item("UscitaTasto3") = ""
                            For a = 0 To NMAX_PARTIZIONI
                                ' Example: mask 6 (binary 110) hits a = 1 first and writes the
                                ' "P02" name. Then a = 2 finds the field non-empty and replaces it
                                ' with the str8059 text.
                                If (mKeyPad.UscitaTasto(2) And 2 ^ a) = 2 ^ a Then
                                    If StrComp(mRecord.Item("UscitaTasto3"), "") <> 0 Then
                                        mRecord("UscitaTasto3") = GetLocaleString(IDLingua, "str" & (8059))
                                    Else
                                        If Not mParent Is Nothing Then
                                            ' The area key depends only on the bit position, never
                                            ' on the key number. Bit 2 looks up "P03" for key 3
                                            ' just as it would for any other key.
                                            mRecord.Item("UscitaTasto3") = mParent.Partizioni("P" & VB6.Format(a + 1, "00")).Nome
                                        End If
                                    End If
                                End If
                            Next
                            ' PartTotSuper 4 (binary 100) sets bit 2, the bit that key 3's first
                            ' action reads.
                            If (mKeyPad.PartTotSuper And 2 ^ 2) = 2 ^ 2 Then
                                mRecord("UscitaTasto3") = GetLocaleString(IDLingua, "str" & (1974))
                            End If
                        Case 4 To 6
                            If mKeyPad.UscitaTasto(2) > 0 Or mKeyPad.UscitaTasto(2) <= NMAX_USCITE Then
                                If Not mParent Is Nothing Then
                                    ' Example: UscitaTasto(2) = 9 becomes "U10". VB6.Format pads
                                    ' results below 10 to two digits, so a stored 2 becomes "U03".
                                    mRecord.Item("UscitaTasto3") = mParent.Uscite("U" & VB6.Format(mKeyPad.UscitaTasto(2) + 1, "00")).Nome
                                End If
                            Else
                                mRecord.Item("UscitaTasto3") = ""
                            End If
                        Case 7
                            If mKeyPad.UscitaTasto(2) >= 0 Or mKeyPad.UscitaTasto(2) <= 5 Then
                                Select Case mKeyPad.UscitaTasto(2)
                                    Case 0
                                        mRecord("UscitaTasto3") = GetLocaleString(IDLingua, "str" & (1499))
                                    Case 1, 2, 3
                                        mRecord("UscitaTasto3") = GetLocaleString(IDLingua, "str" & (1495 + mKeyPad.UscitaTasto(2)))
                                    Case 4
                                        mRecord("UscitaTasto3") = GetLocaleString(IDLingua, "str" & (1495))
                                    Case 5
                                        mRecord("UscitaTasto3") = GetLocaleString(IDLingua, "str" & (1452))
                                End Select
                            Else
                                mRecord.Item("UscitaTasto3") = ""
                            End If
                    End Select

                    ' Key 4 follows the same rules, reading index 3. The override tests
                    ' PartTotSuper bit 3.
                    Select Case mKeyPad.AzioneTasto(3)
                        Case 0
                            ' Each target column is cleared or rewritten only by its own block.
                            ' Clearing UscitaTasto4 here does not touch SecondaUscitaTasto4, which
                            ' the second-action blocks handle.
                            mRecord.Item("UscitaTasto4") = ""
                        Case 1 To 3
                            mRecord.Item("UscitaTasto4") = ""
                            For a = 0 To NMAX_PARTIZIONI
                                ' Example: mask 8 (binary 1000) hits only a = 3 and stores the
                                ' "P04" name, as long as bit 3 lies within the tested range.
                                If (mKeyPad.UscitaTasto(3) And 2 ^ a) = 2 ^ a Then
                                    If StrComp(mRecord.Item("UscitaTasto4"), "") <> 0 Then
                                        mRecord("UscitaTasto4") = GetLocaleString(IDLingua, "str" & (8059))
                                    Else
                                        ' A partition whose Nome is an empty string leaves the
                                        ' field empty. The next set bit is then handled as the
                                        ' first one and writes its own name, not the str8059 text.
                                        If Not mParent Is Nothing Then
                                            mRecord.Item("UscitaTasto4") = mParent.Partizioni("P" & VB6.Format(a + 1, "00")).Nome
                                        End If
                                    End If
                                End If
                            Next
                            ' PartTotSuper 8 (binary 1000) sets bit 3, the override bit for key
                            ' 4's first action.
                            If (mKeyPad.PartTotSuper And 2 ^ 3) = 2 ^ 3 Then
                                mRecord("UscitaTasto4") = GetLocaleString(IDLingua, "str" & (1974))
                            End If
                        Case 4 To 6
                            If mKeyPad.UscitaTasto(3) > 0 Or mKeyPad.UscitaTasto(3) <= NMAX_USCITE Then
                                If Not mParent Is Nothing Then
                                    mRecord.Item("UscitaTasto4") = mParent.Uscite("U" & VB6.Format(mKeyPad.UscitaTasto(3) + 1, "00")).Nome
                                End If
                            Else
                                mRecord.Item("UscitaTasto4") = ""
                            End If
                        Case 7
                            If mKeyPad.UscitaTasto(3) >= 0 Or mKeyPad.UscitaTasto(3) <= 5 Then
                                Select Case mKeyPad.UscitaTasto(3)
                                    Case 0
                                        mRecord("UscitaTasto4") = GetLocaleString(IDLingua, "str" & (1499))
                                    Case 1, 2, 3
                                        mRecord("UscitaTasto4") = GetLocaleString(IDLingua, "str" & (1495 + mKeyPad.UscitaTasto(3)))
                                    Case 4
                                        mRecord("UscitaTasto4") = GetLocaleString(IDLingua, "str" & (1495))
                                    Case 5
                                        mRecord("UscitaTasto4") = GetLocaleString(IDLingua, "str" & (1452))
                                End Select
                            Else
                                mRecord.Item("UscitaTasto4") = ""
                            End If
                    End Select

                    ' Key 5 follows the same rules, reading index 4. The override tests
                    ' PartTotSuper bit 4.
                    Select Case mKeyPad.AzioneTasto(4)
                        Case 0
                            mRecord.Item("UscitaTasto5") = ""
                        Case 1 To 3
                            mRecord.Item("UscitaTasto5") = ""
                            For a = 0 To NMAX_PARTIZIONI
                                If (mKeyPad.UscitaTasto(4) And 2 ^ a) = 2 ^ a Then
                                    If StrComp(mRecord.Item("UscitaTasto5"), "") <> 0 Then
                                        mRecord("UscitaTasto5") = GetLocaleString(IDLingua, "str" & (8059))
                                    Else
                                        If Not mParent Is Nothing Then
                                            mRecord.Item("UscitaTasto5") = mParent.Partizioni("P" & VB6.Format(a + 1, "00")).Nome
                                        End If
                                    End If
                                End If
                            Next
                            ' PartTotSuper bit 4 is read twice in this method: here for key 5's
                            ' first action, and again for key 1's second action. Setting it can
                            ' change both UscitaTasto5 and SecondaUscitaTasto1, each only when
                            ' that column's own action code is 1 to 3.
                            If (mKeyPad.PartTotSuper And 2 ^ 4) = 2 ^ 4 Then
                                mRecord("UscitaTasto5") = GetLocaleString(IDLingua, "str" & (1974))
                            End If
                        Case 4 To 6
                            If mKeyPad.UscitaTasto(4) > 0 Or mKeyPad.UscitaTasto(4) <= NMAX_USCITE Then
                                If Not mParent Is Nothing Then
                                    ' Example: UscitaTasto(4) = 19 gives the output key "U20".
                                    mRecord.Item("UscitaTasto5") = mParent.Uscite("U" & VB6.Format(mKeyPad.UscitaTasto(4) + 1, "00")).Nome
                                End If
                            Else
                                mRecord.Item("UscitaTasto5") = ""
                            End If
                        Case 7
                            If mKeyPad.UscitaTasto(4) >= 0 Or mKeyPad.UscitaTasto(4) <= 5 Then
                                Select Case mKeyPad.UscitaTasto(4)
                                    Case 0
                                        mRecord("UscitaTasto5") = GetLocaleString(IDLingua, "str" & (1499))
                                    Case 1, 2, 3
                                        mRecord("UscitaTasto5") = GetLocaleString(IDLingua, "str" & (1495 + mKeyPad.UscitaTasto(4)))
                                    Case 4
                                        mRecord("UscitaTasto5") = GetLocaleString(IDLingua, "str" & (1495))
                                    Case 5
                                        mRecord("UscitaTasto5") = GetLocaleString(IDLingua, "str" & (1452))
                                End Select
                            Else
                                mRecord.Item("UscitaTasto5") = ""
                            End If
                    End Select

                    ' Key 6 follows the same rules, reading index 5. The override tests
                    ' PartTotSuper bit 5.
                    Select Case mKeyPad.AzioneTasto(5)
                        Case 0
                            mRecord.Item("UscitaTasto6") = ""
                        Case 1 To 3
                            mRecord.Item("UscitaTasto6") = ""
                            For a = 0 To NMAX_PARTIZIONI
                                If (mKeyPad.UscitaTasto(5) And 2 ^ a) = 2 ^ a Then
                                    If StrComp(mRecord.Item("UscitaTasto6"), "") <> 0 Then
                                        mRecord("UscitaTasto6") = GetLocaleString(IDLingua, "str" & (8059))
                                    Else
                                        If Not mParent Is Nothing Then
                                            mRecord.Item("UscitaTasto6") = mParent.Partizioni("P" & VB6.Format(a + 1, "00")).Nome
                                        End If
                                    End If
                                End If
                            Next
                            ' Bit 5 is shared in the same way with key 2's second action. Each of
                            ' bits 4 to 11 is read by one first action and one second action. Bits
                            ' 0 to 3 are read only by the first actions of keys 1 to 4.
                            If (mKeyPad.PartTotSuper And 2 ^ 5) = 2 ^ 5 Then
                                mRecord("UscitaTasto6") = GetLocaleString(IDLingua, "str" & (1974))
                            End If
                        Case 4 To 6
                            If mKeyPad.UscitaTasto(5) > 0 Or mKeyPad.UscitaTasto(5) <= NMAX_USCITE Then
                                If Not mParent Is Nothing Then
                                    mRecord.Item("UscitaTasto6") = mParent.Uscite("U" & VB6.Format(mKeyPad.UscitaTasto(5) + 1, "00")).Nome
                                End If
                            Else
                                mRecord.Item("UscitaTasto6") = ""
                            End If
                        Case 7
                            If mKeyPad.UscitaTasto(5) >= 0 Or mKeyPad.UscitaTasto(5) <= 5 Then
                                Select Case mKeyPad.UscitaTasto(5)
                                    Case 0
                                        mRecord("UscitaTasto6") = GetLocaleString(IDLingua, "str" & (1499))
                                    Case 1, 2, 3
                                        mRecord("UscitaTasto6") = GetLocaleString(IDLingua, "str" & (1495 + mKeyPad.UscitaTasto(5)))
                                    Case 4
                                        mRecord("UscitaTasto6") = GetLocaleString(IDLingua, "str" & (1495))
                                    Case 5
                                        mRecord("UscitaTasto6") = GetLocaleString(IDLingua, "str" & (1452))
                                End Select
                            Else
                                mRecord.Item("UscitaTasto6") = ""
                            End If
                    End Select

                    ' Key 7 follows the same rules, reading index 6. The override tests
                    ' PartTotSuper bit 6.
                    Select Case mKeyPad.AzioneTasto(6)
                        Case 0
                            mRecord.Item("UscitaTasto7") = ""
                        Case 1 To 3
                            mRecord.Item("UscitaTasto7") = ""
                            For a = 0 To NMAX_PARTIZIONI
                                ' Example: a mask of 0 sets no bit, so the loop writes nothing and
                                ' the field stays "" unless PartTotSuper bit 6 is set.
                                If (mKeyPad.UscitaTasto(6) And 2 ^ a) = 2 ^ a Then
                                    If StrComp(mRecord.Item("UscitaTasto7"), "") <> 0 Then
                                        mRecord("UscitaTasto7") = GetLocaleString(IDLingua, "str" & (8059))
                                    Else
                                        If Not mParent Is Nothing Then
                                            mRecord.Item("UscitaTasto7") = mParent.Partizioni("P" & VB6.Format(a + 1, "00")).Nome
                                        End If
                                    End If
                                End If
                            Next
                            ' Bit 6, value 64, controls key 7's first action here and key 3's
                            ' second action further down.
                            If (mKeyPad.PartTotSuper And 2 ^ 6) = 2 ^ 6 Then
                                mRecord("UscitaTasto7") = GetLocaleString(IDLingua, "str" & (1974))
                            End If
                        Case 4 To 6
                            If mKeyPad.UscitaTasto(6) > 0 Or mKeyPad.UscitaTasto(6) <= NMAX_USCITE Then
                                If Not mParent Is Nothing Then
                                    ' Example: UscitaTasto(6) = 7 gives "U08".
                                    mRecord.Item("UscitaTasto7") = mParent.Uscite("U" & VB6.Format(mKeyPad.UscitaTasto(6) + 1, "00")).Nome
                                End If
                            Else
                                mRecord.Item("UscitaTasto7") = ""
                            End If
                        Case 7
                            If mKeyPad.UscitaTasto(6) >= 0 Or mKeyPad.UscitaTasto(6) <= 5 Then
                                Select Case mKeyPad.UscitaTasto(6)
                                    Case 0
                                        mRecord("UscitaTasto7") = GetLocaleString(IDLingua, "str" & (1499))
                                    Case 1, 2, 3
                                        mRecord("UscitaTasto7") = GetLocaleString(IDLingua, "str" & (1495 + mKeyPad.UscitaTasto(6)))
                                    Case 4
                                        mRecord("UscitaTasto7") = GetLocaleString(IDLingua, "str" & (1495))
                                    Case 5
                                        mRecord("UscitaTasto7") = GetLocaleString(IDLingua, "str" & (1452))
                                End Select
                            Else
                                mRecord.Item("UscitaTasto7") = ""
                            End If

                    End Select

                    ' Key 8 follows the same rules, reading index 7. The override tests
                    ' PartTotSuper bit 7.
                    Select Case mKeyPad.AzioneTasto(7)
                        Case 0
                            mRecord.Item("UscitaTasto8") = ""
                        Case 1 To 3
                            mRecord.Item("UscitaTasto8") = ""
                            For a = 0 To NMAX_PARTIZIONI
                                ' Example: mask 129 (binary 10000001) hits a = 0 and, when bit 7
                                ' is within the tested range, a = 7 as well. The field then shows
                                ' the str8059 text rather than the "P01" name.
                                If (mKeyPad.UscitaTasto(7) And 2 ^ a) = 2 ^ a Then
                                    If StrComp(mRecord.Item("UscitaTasto8"), "") <> 0 Then
                                        mRecord("UscitaTasto8") = GetLocaleString(IDLingua, "str" & (8059))
                                    Else
                                        If Not mParent Is Nothing Then
                                            mRecord.Item("UscitaTasto8") = mParent.Partizioni("P" & VB6.Format(a + 1, "00")).Nome
                                        End If
                                    End If
                                End If
                            Next
                            ' PartTotSuper 128 sets bit 7, which is read here for key 8 and again
                            ' for key 4's second action.
                            If (mKeyPad.PartTotSuper And 2 ^ 7) = 2 ^ 7 Then
                                mRecord("UscitaTasto8") = GetLocaleString(IDLingua, "str" & (1974))
                            End If
                        Case 4 To 6
                            If mKeyPad.UscitaTasto(7) > 0 Or mKeyPad.UscitaTasto(7) <= NMAX_USCITE Then
                                If Not mParent Is Nothing Then
                                    mRecord.Item("UscitaTasto8") = mParent.Uscite("U" & VB6.Format(mKeyPad.UscitaTasto(7) + 1, "00")).Nome
                                End If
                            Else
                                mRecord.Item("UscitaTasto8") = ""
                            End If
                        Case 7
                            If mKeyPad.UscitaTasto(7) >= 0 Or mKeyPad.UscitaTasto(7) <= 5 Then
                                Select Case mKeyPad.UscitaTasto(7)
                                    Case 0
                                        mRecord("UscitaTasto8") = GetLocaleString(IDLingua, "str" & (1499))
                                    Case 1, 2, 3
                                        mRecord("UscitaTasto8") = GetLocaleString(IDLingua, "str" & (1495 + mKeyPad.UscitaTasto(7)))
                                    Case 4
                                        mRecord("UscitaTasto8") = GetLocaleString(IDLingua, "str" & (1495))
                                    Case 5
                                        mRecord("UscitaTasto8") = GetLocaleString(IDLingua, "str" & (1452))
                                End Select
                            Else
                                mRecord.Item("UscitaTasto8") = ""
                            End If
                    End Select

                    ' Key 9 follows the same rules, reading index 8. The override tests
                    ' PartTotSuper bit 8.
                    Select Case mKeyPad.AzioneTasto(8)
                        Case 0
                            mRecord.Item("UscitaTasto9") = ""
                        Case 1 To 3
                            mRecord.Item("UscitaTasto9") = ""
                            For a = 0 To NMAX_PARTIZIONI
                                If (mKeyPad.UscitaTasto(8) And 2 ^ a) = 2 ^ a Then
                                    If StrComp(mRecord.Item("UscitaTasto9"), "") <> 0 Then
                                        mRecord("UscitaTasto9") = GetLocaleString(IDLingua, "str" & (8059))
                                    Else
                                        If Not mParent Is Nothing Then
                                            mRecord.Item("UscitaTasto9") = mParent.Partizioni("P" & VB6.Format(a + 1, "00")).Nome
                                        End If
                                    End If
                                End If
                            Next
                            ' Key 9's override needs PartTotSuper bit 8, value 256. The same bit
                            ' also drives key 5's second action.
                            If (mKeyPad.PartTotSuper And 2 ^ 8) = 2 ^ 8 Then
                                mRecord("UscitaTasto9") = GetLocaleString(IDLingua, "str" & (1974))
                            End If
                        Case 4 To 6
                            If mKeyPad.UscitaTasto(8) > 0 Or mKeyPad.UscitaTasto(8) <= NMAX_USCITE Then
                                If Not mParent Is Nothing Then
                                    mRecord.Item("UscitaTasto9") = mParent.Uscite("U" & VB6.Format(mKeyPad.UscitaTasto(8) + 1, "00")).Nome
                                End If
                            Else
                                mRecord.Item("UscitaTasto9") = ""
                            End If
                        Case 7
                            If mKeyPad.UscitaTasto(8) >= 0 Or mKeyPad.UscitaTasto(8) <= 5 Then
                                Select Case mKeyPad.UscitaTasto(8)
                                    Case 0
                                        mRecord("UscitaTasto9") = GetLocaleString(IDLingua, "str" & (1499))
                                    Case 1, 2, 3
                                        mRecord("UscitaTasto9") = GetLocaleString(IDLingua, "str" & (1495 + mKeyPad.UscitaTasto(8)))
                                    Case 4
                                        mRecord("UscitaTasto9") = GetLocaleString(IDLingua, "str" & (1495))
                                    Case 5
                                        mRecord("UscitaTasto9") = GetLocaleString(IDLingua, "str" & (1452))
                                End Select
                            Else
                                mRecord.Item("UscitaTasto9") = ""
                            End If
                    End Select

                    ' Key 10 follows the same rules, reading index 9. The override tests
                    ' PartTotSuper bit 9.
                    Select Case mKeyPad.AzioneTasto(9)
                        Case 0
                            mRecord.Item("UscitaTasto10") = ""
                        Case 1 To 3
                            mRecord.Item("UscitaTasto10") = ""
                            For a = 0 To NMAX_PARTIZIONI
                                If (mKeyPad.UscitaTasto(9) And 2 ^ a) = 2 ^ a Then
                                    If StrComp(mRecord.Item("UscitaTasto10"), "") <> 0 Then
                                        mRecord("UscitaTasto10") = GetLocaleString(IDLingua, "str" & (8059))
                                    Else
                                        If Not mParent Is Nothing Then
                                            mRecord.Item("UscitaTasto10") = mParent.Partizioni("P" & VB6.Format(a + 1, "00")).Nome
                                        End If
                                    End If
                                End If
                            Next
                            ' Bit 9, value 512, decides key 10 here and key 6's second action
                            ' later.
                            If (mKeyPad.PartTotSuper And 2 ^ 9) = 2 ^ 9 Then
                                mRecord("UscitaTasto10") = GetLocaleString(IDLingua, "str" & (1974))
                            End If
                        Case 4 To 6
                            If mKeyPad.UscitaTasto(9) > 0 Or mKeyPad.UscitaTasto(9) <= NMAX_USCITE Then
                                If Not mParent Is Nothing Then
                                    ' Example: UscitaTasto(9) = 15 gives "U16".
                                    mRecord.Item("UscitaTasto10") = mParent.Uscite("U" & VB6.Format(mKeyPad.UscitaTasto(9) + 1, "00")).Nome
                                End If
                            Else
                                mRecord.Item("UscitaTasto10") = ""
                            End If
                        Case 7
                            If mKeyPad.UscitaTasto(9) >= 0 Or mKeyPad.UscitaTasto(9) <= 5 Then
                                Select Case mKeyPad.UscitaTasto(9)
                                    Case 0
                                        mRecord("UscitaTasto10") = GetLocaleString(IDLingua, "str" & (1499))
                                    Case 1, 2, 3
                                        mRecord("UscitaTasto10") = GetLocaleString(IDLingua, "str" & (1495 + mKeyPad.UscitaTasto(9)))
                                    Case 4
                                        mRecord("UscitaTasto10") = GetLocaleString(IDLingua, "str" & (1495))
                                    Case 5
                                        mRecord("UscitaTasto10") = GetLocaleString(IDLingua, "str" & (1452))
                                End Select
                            Else
                                mRecord.Item("UscitaTasto10") = ""
                            End If
                    End Select

                    ' Key 11 follows the same rules, reading index 10. The override tests
                    ' PartTotSuper bit 10.
                    Select Case mKeyPad.AzioneTasto(10)
                        Case 0
                            mRecord.Item("UscitaTasto11") = ""
                        Case 1 To 3
                            mRecord.Item("UscitaTasto11") = ""
                            For a = 0 To NMAX_PARTIZIONI
                                If (mKeyPad.UscitaTasto(10) And 2 ^ a) = 2 ^ a Then
                                    If StrComp(mRecord.Item("UscitaTasto11"), "") <> 0 Then
                                        mRecord("UscitaTasto11") = GetLocaleString(IDLingua, "str" & (8059))
                                    Else
                                        If Not mParent Is Nothing Then
                                            mRecord.Item("UscitaTasto11") = mParent.Partizioni("P" & VB6.Format(a + 1, "00")).Nome
                                        End If
                                    End If
                                End If
                            Next
                            ' Bit 10, value 1024, decides key 11 here and key 7's second action
                            ' later.
                            If (mKeyPad.PartTotSuper And 2 ^ 10) = 2 ^ 10 Then
                                mRecord("UscitaTasto11") = GetLocaleString(IDLingua, "str" & (1974))
                            End If
                        Case 4 To 6
                            If mKeyPad.UscitaTasto(10) > 0 Or mKeyPad.UscitaTasto(10) <= NMAX_USCITE Then
                                If Not mParent Is Nothing Then
                                    mRecord.Item("UscitaTasto11") = mParent.Uscite("U" & VB6.Format(mKeyPad.UscitaTasto(10) + 1, "00")).Nome
                                End If
                            Else
                                mRecord.Item("UscitaTasto11") = ""
                            End If
                        Case 7
                            If mKeyPad.UscitaTasto(10) >= 0 Or mKeyPad.UscitaTasto(10) <= 5 Then
                                Select Case mKeyPad.UscitaTasto(10)
                                    Case 0
                                        mRecord("UscitaTasto11") = GetLocaleString(IDLingua, "str" & (1499))
                                    Case 1, 2, 3
                                        mRecord("UscitaTasto11") = GetLocaleString(IDLingua, "str" & (1495 + mKeyPad.UscitaTasto(10)))
                                    Case 4
                                        mRecord("UscitaTasto11") = GetLocaleString(IDLingua, "str" & (1495))
                                    Case 5
                                        mRecord("UscitaTasto11") = GetLocaleString(IDLingua, "str" & (1452))
                                End Select
                            Else
                                mRecord.Item("UscitaTasto11") = ""
                            End If
                    End Select

                    ' Key 12 follows the same rules, reading index 11. The override tests
                    ' PartTotSuper bit 11.
                    Select Case mKeyPad.AzioneTasto(11)
                        Case 0
                            mRecord.Item("UscitaTasto12") = ""
                        Case 1 To 3
                            mRecord.Item("UscitaTasto12") = ""
                            For a = 0 To NMAX_PARTIZIONI
                                If (mKeyPad.UscitaTasto(11) And 2 ^ a) = 2 ^ a Then
                                    If StrComp(mRecord.Item("UscitaTasto12"), "") <> 0 Then
                                        mRecord("UscitaTasto12") = GetLocaleString(IDLingua, "str" & (8059))
                                    Else
                                        If Not mParent Is Nothing Then
                                            mRecord.Item("UscitaTasto12") = mParent.Partizioni("P" & VB6.Format(a + 1, "00")).Nome
                                        End If
                                    End If
                                End If
                            Next
                            ' Bit 11, value 2048, is the highest bit any first action reads. It is
                            ' also the override bit for key 8's second action.
                            If (mKeyPad.PartTotSuper And 2 ^ 11) = 2 ^ 11 Then
                                mRecord("UscitaTasto12") = GetLocaleString(IDLingua, "str" & (1974))
                            End If
                        Case 4 To 6
                            If mKeyPad.UscitaTasto(11) > 0 Or mKeyPad.UscitaTasto(11) <= NMAX_USCITE Then
                                If Not mParent Is Nothing Then
                                    ' Key 12 reads index 11, the last UscitaTasto entry this
                                    ' method uses.
                                    mRecord.Item("UscitaTasto12") = mParent.Uscite("U" & VB6.Format(mKeyPad.UscitaTasto(11) + 1, "00")).Nome
                                End If
                            Else
                                mRecord.Item("UscitaTasto12") = ""
                            End If
                        Case 7
                            If mKeyPad.UscitaTasto(11) >= 0 Or mKeyPad.UscitaTasto(11) <= 5 Then
                                Select Case mKeyPad.UscitaTasto(11)
                                    Case 0
                                        mRecord("UscitaTasto12") = GetLocaleString(IDLingua, "str" & (1499))
                                    Case 1, 2, 3
                                        mRecord("UscitaTasto12") = GetLocaleString(IDLingua, "str" & (1495 + mKeyPad.UscitaTasto(11)))
                                    Case 4
                                        mRecord("UscitaTasto12") = GetLocaleString(IDLingua, "str" & (1495))
                                    Case 5
                                        mRecord("UscitaTasto12") = GetLocaleString(IDLingua, "str" & (1452))
                                End Select
                            Else
                                mRecord.Item("UscitaTasto12") = ""
                            End If
                    End Select

                    ' The second action of key 1 decodes its target with the same rules as the
                    ' first actions, but reads SecondaAzioneTasto(0) and SecondaUscitaTasto(0).
                    ' Its override after the loop tests PartTotSuper bit 4. Each following
                    ' second-action block tests the next bit, ending at bit 15 for key 12.
                    Select Case mKeyPad.SecondaAzioneTasto(0)
                        ' A second action of 0 clears SecondaUscitaTasto1 whatever the first
                        ' action is, because the two columns of a key are decided separately.
                        ' Example: a first action of 4 and a second action of 0 give an output
                        ' name in UscitaTasto1 and "" in SecondaUscitaTasto1.
                        Case 0
                            mRecord.Item("SecondaUscitaTasto1") = ""
                        Case 1 To 3
                            mRecord.Item("SecondaUscitaTasto1") = ""
                            For a = 0 To NMAX_PARTIZIONI
                                ' Example: SecondaUscitaTasto(0) = 1 sets only bit 0, so the field
                                ' gets the "P01" name unless PartTotSuper bit 4 then overrides it.
                                If (mKeyPad.SecondaUscitaTasto(0) And 2 ^ a) = 2 ^ a Then
                                    If StrComp(mRecord.Item("SecondaUscitaTasto1"), "") <> 0 Then
                                        mRecord("SecondaUscitaTasto1") = GetLocaleString(IDLingua, "str" & (8059))
                                    Else
                                        If Not mParent Is Nothing Then
                                            mRecord.Item("SecondaUscitaTasto1") = mParent.Partizioni("P" & VB6.Format(a + 1, "00")).Nome
                                        End If
                                    End If
                                End If
                            Next
                            ' The override here runs after the loop, like the first-action blocks,
                            ' so a set bit 4 replaces whatever the mask produced.
                            If (mKeyPad.PartTotSuper And 2 ^ 4) = 2 ^ 4 Then
                                mRecord("SecondaUscitaTasto1") = GetLocaleString(IDLingua, "str" & (1974))
                            End If
                        Case 4 To 6
                            If mKeyPad.SecondaUscitaTasto(0) > 0 Or mKeyPad.SecondaUscitaTasto(0) <= NMAX_USCITE Then
                                If Not mParent Is Nothing Then
                                    ' The output key is built from SecondaUscitaTasto, not
                                    ' UscitaTasto. A stored 3 gives "U04" even if the first action
                                    ' of the same key points at a different output.
                                    mRecord.Item("SecondaUscitaTasto1") = mParent.Uscite("U" & VB6.Format(mKeyPad.SecondaUscitaTasto(0) + 1, "00")).Nome
                                End If
                            Else
                                mRecord.Item("SecondaUscitaTasto1") = ""
                            End If
                        Case 7
                            If mKeyPad.SecondaUscitaTasto(0) >= 0 Or mKeyPad.SecondaUscitaTasto(0) <= 5 Then
                                Select Case mKeyPad.SecondaUscitaTasto(0)
                                    Case 0
                                        mRecord("SecondaUscitaTasto1") = GetLocaleString(IDLingua, "str" & (1499))
                                    Case 1, 2, 3
                                        ' Command 3 gives str1498 here. Only the command value
                                        ' picks the text; the key number does not affect it.
                                        mRecord("SecondaUscitaTasto1") = GetLocaleString(IDLingua, "str" & (1495 + mKeyPad.SecondaUscitaTasto(0)))
                                    Case 4
                                        mRecord("SecondaUscitaTasto1") = GetLocaleString(IDLingua, "str" & (1495))
                                    Case 5
                                        mRecord("SecondaUscitaTasto1") = GetLocaleString(IDLingua, "str" & (1452))
                                End Select
                            Else
                                mRecord.Item("SecondaUscitaTasto1") = ""
                            End If
                    End Select


                    ' The second action of key 2 reads index 1, and its override tests
                    ' PartTotSuper bit 5.
                    Select Case mKeyPad.SecondaAzioneTasto(1)
                        Case 0
                            mRecord.Item("SecondaUscitaTasto2") = ""
                        Case 1 To 3
                            mRecord.Item("SecondaUscitaTasto2") = ""
                            For a = 0 To NMAX_PARTIZIONI
                                ' Example: mask 12 (binary 1100) hits a = 2 and a = 3, so after
                                ' the loop the field holds the str8059 text. That text is replaced
                                ' by str1974 only if PartTotSuper bit 5 is set.
                                If (mKeyPad.SecondaUscitaTasto(1) And 2 ^ a) = 2 ^ a Then
                                    If StrComp(mRecord.Item("SecondaUscitaTasto2"), "") <> 0 Then
                                        mRecord("SecondaUscitaTasto2") = GetLocaleString(IDLingua, "str" & (8059))
                                    Else
                                        If Not mParent Is Nothing Then
                                            mRecord.Item("SecondaUscitaTasto2") = mParent.Partizioni("P" & VB6.Format(a + 1, "00")).Nome
                                        End If
                                    End If
                                End If
                            Next
                            If (mKeyPad.PartTotSuper And 2 ^ 5) = 2 ^ 5 Then
                                mRecord("SecondaUscitaTasto2") = GetLocaleString(IDLingua, "str" & (1974))
                            End If
                        Case 4 To 6
                            If mKeyPad.SecondaUscitaTasto(1) > 0 Or mKeyPad.SecondaUscitaTasto(1) <= NMAX_USCITE Then
                                If Not mParent Is Nothing Then
                                    mRecord.Item("SecondaUscitaTasto2") = mParent.Uscite("U" & VB6.Format(mKeyPad.SecondaUscitaTasto(1) + 1, "00")).Nome
                                End If
                            Else
                                mRecord.Item("SecondaUscitaTasto2") = ""
                            End If
                        Case 7
                            If mKeyPad.SecondaUscitaTasto(1) >= 0 Or mKeyPad.SecondaUscitaTasto(1) <= 5 Then
                                Select Case mKeyPad.SecondaUscitaTasto(1)
                                    Case 0
                                        mRecord("SecondaUscitaTasto2") = GetLocaleString(IDLingua, "str" & (1499))
                                    Case 1, 2, 3
                                        mRecord("SecondaUscitaTasto2") = GetLocaleString(IDLingua, "str" & (1495 + mKeyPad.SecondaUscitaTasto(1)))
                                    Case 4
                                        mRecord("SecondaUscitaTasto2") = GetLocaleString(IDLingua, "str" & (1495))
                                    Case 5
                                        mRecord("SecondaUscitaTasto2") = GetLocaleString(IDLingua, "str" & (1452))
                                End Select
                            Else
                                mRecord.Item("SecondaUscitaTasto2") = ""
                            End If
                    End Select

                    ' The second action of key 3 reads index 2, and its override tests
                    ' PartTotSuper bit 6.
                    Select Case mKeyPad.SecondaAzioneTasto(2)
                        Case 0
                            mRecord.Item("SecondaUscitaTasto3") = ""
                        Case 1 To 3
                            mRecord.Item("SecondaUscitaTasto3") = ""
                            For a = 0 To NMAX_PARTIZIONI
                                If (mKeyPad.SecondaUscitaTasto(2) And 2 ^ a) = 2 ^ a Then
                                    If StrComp(mRecord.Item("SecondaUscitaTasto3"), "") <> 0 Then
                                        mRecord("SecondaUscitaTasto3") = GetLocaleString(IDLingua, "str" & (8059))
                                    Else
                                        If Not mParent Is Nothing Then
                                            mRecord.Item("SecondaUscitaTasto3") = mParent.Partizioni("P" & VB6.Format(a + 1, "00")).Nome
                                        End If
                                    End If
                                End If
                            Next
                            ' Bit 6, value 64, is also the override bit for key 7's first action,
                            ' so one setting can reach both columns.
                            If (mKeyPad.PartTotSuper And 2 ^ 6) = 2 ^ 6 Then
                                mRecord("SecondaUscitaTasto3") = GetLocaleString(IDLingua, "str" & (1974))
                            End If
                        Case 4 To 6
                            If mKeyPad.SecondaUscitaTasto(2) > 0 Or mKeyPad.SecondaUscitaTasto(2) <= NMAX_USCITE Then
                                If Not mParent Is Nothing Then
                                    ' Example: a stored 0 gives "U01". The + 1 turns the
                                    ' zero-based value into the one-based output key.
                                    mRecord.Item("SecondaUscitaTasto3") = mParent.Uscite("U" & VB6.Format(mKeyPad.SecondaUscitaTasto(2) + 1, "00")).Nome
                                End If
                            Else
                                mRecord.Item("SecondaUscitaTasto3") = ""
                            End If
                        Case 7
                            If mKeyPad.SecondaUscitaTasto(2) >= 0 Or mKeyPad.SecondaUscitaTasto(2) <= 5 Then
                                Select Case mKeyPad.SecondaUscitaTasto(2)
                                    Case 0
                                        mRecord("SecondaUscitaTasto3") = GetLocaleString(IDLingua, "str" & (1499))
                                    Case 1, 2, 3
                                        mRecord("SecondaUscitaTasto3") = GetLocaleString(IDLingua, "str" & (1495 + mKeyPad.SecondaUscitaTasto(2)))
                                    Case 4
                                        mRecord("SecondaUscitaTasto3") = GetLocaleString(IDLingua, "str" & (1495))
                                    Case 5
                                        mRecord("SecondaUscitaTasto3") = GetLocaleString(IDLingua, "str" & (1452))
                                End Select
                            Else
                                mRecord.Item("SecondaUscitaTasto3") = ""
                            End If
                    End Select

                    ' The second action of key 4 reads index 3, and its override tests
                    ' PartTotSuper bit 7.
                    Select Case mKeyPad.SecondaAzioneTasto(3)
                        Case 0
                            mRecord.Item("SecondaUscitaTasto4") = ""
                        Case 1 To 3
                            mRecord.Item("SecondaUscitaTasto4") = ""
                            For a = 0 To NMAX_PARTIZIONI
                                If (mKeyPad.SecondaUscitaTasto(3) And 2 ^ a) = 2 ^ a Then
                                    ' Once the str8059 text is in the field, each later set bit
                                    ' writes the same text again. A mask with three bits set
                                    ' therefore ends the same way as a mask with two.
                                    If StrComp(mRecord.Item("SecondaUscitaTasto4"), "") <> 0 Then
                                        mRecord("SecondaUscitaTasto4") = GetLocaleString(IDLingua, "str" & (8059))
                                    Else
                                        If Not mParent Is Nothing Then
                                            mRecord.Item("SecondaUscitaTasto4") = mParent.Partizioni("P" & VB6.Format(a + 1, "00")).Nome
                                        End If
                                    End If
                                End If
                            Next
                            If (mKeyPad.PartTotSuper And 2 ^ 7) = 2 ^ 7 Then
                                mRecord("SecondaUscitaTasto4") = GetLocaleString(IDLingua, "str" & (1974))
                            End If
                        Case 4 To 6
                            If mKeyPad.SecondaUscitaTasto(3) > 0 Or mKeyPad.SecondaUscitaTasto(3) <= NMAX_USCITE Then
                                If Not mParent Is Nothing Then
                                    mRecord.Item("SecondaUscitaTasto4") = mParent.Uscite("U" & VB6.Format(mKeyPad.SecondaUscitaTasto(3) + 1, "00")).Nome
                                End If
                            Else
                                mRecord.Item("SecondaUscitaTasto4") = ""
                            End If
                        Case 7
                            If mKeyPad.SecondaUscitaTasto(3) >= 0 Or mKeyPad.SecondaUscitaTasto(3) <= 5 Then
                                Select Case mKeyPad.SecondaUscitaTasto(3)
                                    Case 0
                                        mRecord("SecondaUscitaTasto4") = GetLocaleString(IDLingua, "str" & (1499))
                                    Case 1, 2, 3
                                        mRecord("SecondaUscitaTasto4") = GetLocaleString(IDLingua, "str" & (1495 + mKeyPad.SecondaUscitaTasto(3)))
                                    Case 4
                                        mRecord("SecondaUscitaTasto4") = GetLocaleString(IDLingua, "str" & (1495))
                                    Case 5
                                        mRecord("SecondaUscitaTasto4") = GetLocaleString(IDLingua, "str" & (1452))
                                End Select
                            Else
                                mRecord.Item("SecondaUscitaTasto4") = ""
                            End If
                    End Select

                    ' The second action of key 5 reads index 4, and its override tests
                    ' PartTotSuper bit 8.
                    Select Case mKeyPad.SecondaAzioneTasto(4)
                        Case 0
                            mRecord.Item("SecondaUscitaTasto5") = ""
                        Case 1 To 3
                            mRecord.Item("SecondaUscitaTasto5") = ""
                            For a = 0 To NMAX_PARTIZIONI
                                If (mKeyPad.SecondaUscitaTasto(4) And 2 ^ a) = 2 ^ a Then
                                    If StrComp(mRecord.Item("SecondaUscitaTasto5"), "") <> 0 Then
                                        mRecord("SecondaUscitaTasto5") = GetLocaleString(IDLingua, "str" & (8059))
                                    Else
                                        If Not mParent Is Nothing Then
                                            mRecord.Item("SecondaUscitaTasto5") = mParent.Partizioni("P" & VB6.Format(a + 1, "00")).Nome
                                        End If
                                    End If
                                End If
                            Next
                            ' Key 5's second action is overridden by PartTotSuper 256, bit 8, the
                            ' same bit that key 9's first action reads.
                            If (mKeyPad.PartTotSuper And 2 ^ 8) = 2 ^ 8 Then
                                mRecord("SecondaUscitaTasto5") = GetLocaleString(IDLingua, "str" & (1974))
                            End If
                        Case 4 To 6
                            If mKeyPad.SecondaUscitaTasto(4) > 0 Or mKeyPad.SecondaUscitaTasto(4) <= NMAX_USCITE Then
                                If Not mParent Is Nothing Then
                                    ' Example: SecondaUscitaTasto(4) = 10 gives "U11".
                                    mRecord.Item("SecondaUscitaTasto5") = mParent.Uscite("U" & VB6.Format(mKeyPad.SecondaUscitaTasto(4) + 1, "00")).Nome
                                End If
                            Else
                                mRecord.Item("SecondaUscitaTasto5") = ""
                            End If
                        Case 7
                            If mKeyPad.SecondaUscitaTasto(4) >= 0 Or mKeyPad.SecondaUscitaTasto(4) <= 5 Then
                                Select Case mKeyPad.SecondaUscitaTasto(4)
                                    Case 0
                                        mRecord("SecondaUscitaTasto5") = GetLocaleString(IDLingua, "str" & (1499))
                                    Case 1, 2, 3
                                        mRecord("SecondaUscitaTasto5") = GetLocaleString(IDLingua, "str" & (1495 + mKeyPad.SecondaUscitaTasto(4)))
                                    Case 4
                                        mRecord("SecondaUscitaTasto5") = GetLocaleString(IDLingua, "str" & (1495))
                                    Case 5
                                        mRecord("SecondaUscitaTasto5") = GetLocaleString(IDLingua, "str" & (1452))
                                End Select
                            Else
                                mRecord.Item("SecondaUscitaTasto5") = ""
                            End If
                    End Select

                    ' The second action of key 6 reads index 5, and its override tests
                    ' PartTotSuper bit 9.
                    Select Case mKeyPad.SecondaAzioneTasto(5)
                        Case 0
                            mRecord.Item("SecondaUscitaTasto6") = ""
                        Case 1 To 3
                            mRecord.Item("SecondaUscitaTasto6") = ""
                            For a = 0 To NMAX_PARTIZIONI
                                If (mKeyPad.SecondaUscitaTasto(5) And 2 ^ a) = 2 ^ a Then
                                    If StrComp(mRecord.Item("SecondaUscitaTasto6"), "") <> 0 Then
                                        mRecord("SecondaUscitaTasto6") = GetLocaleString(IDLingua, "str" & (8059))
                                    Else
                                        If Not mParent Is Nothing Then
                                            mRecord.Item("SecondaUscitaTasto6") = mParent.Partizioni("P" & VB6.Format(a + 1, "00")).Nome
                                        End If
                                    End If
                                End If
                            Next
                            ' Bit 9, value 512, links this column with key 10's first action.
                            If (mKeyPad.PartTotSuper And 2 ^ 9) = 2 ^ 9 Then
                                mRecord("SecondaUscitaTasto6") = GetLocaleString(IDLingua, "str" & (1974))
                            End If
                        Case 4 To 6
                            If mKeyPad.SecondaUscitaTasto(5) > 0 Or mKeyPad.SecondaUscitaTasto(5) <= NMAX_USCITE Then
                                If Not mParent Is Nothing Then
                                    mRecord.Item("SecondaUscitaTasto6") = mParent.Uscite("U" & VB6.Format(mKeyPad.SecondaUscitaTasto(5) + 1, "00")).Nome
                                End If
                            Else
                                mRecord.Item("SecondaUscitaTasto6") = ""
                            End If
                        Case 7
                            If mKeyPad.SecondaUscitaTasto(5) >= 0 Or mKeyPad.SecondaUscitaTasto(5) <= 5 Then
                                Select Case mKeyPad.SecondaUscitaTasto(5)
                                    Case 0
                                        mRecord("SecondaUscitaTasto6") = GetLocaleString(IDLingua, "str" & (1499))
                                    Case 1, 2, 3
                                        mRecord("SecondaUscitaTasto6") = GetLocaleString(IDLingua, "str" & (1495 + mKeyPad.SecondaUscitaTasto(5)))
                                    Case 4
                                        mRecord("SecondaUscitaTasto6") = GetLocaleString(IDLingua, "str" & (1495))
                                    Case 5
                                        mRecord("SecondaUscitaTasto6") = GetLocaleString(IDLingua, "str" & (1452))
                                End Select
                            Else
                                mRecord.Item("SecondaUscitaTasto6") = ""
                            End If
                    End Select

                    ' The second action of key 7 reads index 6, and its override tests
                    ' PartTotSuper bit 10.
                    Select Case mKeyPad.SecondaAzioneTasto(6)
                        Case 0
                            mRecord.Item("SecondaUscitaTasto7") = ""
                        Case 1 To 3
                            mRecord.Item("SecondaUscitaTasto7") = ""
                            For a = 0 To NMAX_PARTIZIONI
                                If (mKeyPad.SecondaUscitaTasto(6) And 2 ^ a) = 2 ^ a Then
                                    If StrComp(mRecord.Item("SecondaUscitaTasto7"), "") <> 0 Then
                                        mRecord("SecondaUscitaTasto7") = GetLocaleString(IDLingua, "str" & (8059))
                                    Else
                                        If Not mParent Is Nothing Then
                                            mRecord.Item("SecondaUscitaTasto7") = mParent.Partizioni("P" & VB6.Format(a + 1, "00")).Nome
                                        End If
                                    End If
                                End If
                            Next
                            ' Bit 10, value 1024, links this column with key 11's first action.
                            If (mKeyPad.PartTotSuper And 2 ^ 10) = 2 ^ 10 Then
                                mRecord("SecondaUscitaTasto7") = GetLocaleString(IDLingua, "str" & (1974))
                            End If
                        Case 4 To 6
                            If mKeyPad.SecondaUscitaTasto(6) > 0 Or mKeyPad.SecondaUscitaTasto(6) <= NMAX_USCITE Then
                                If Not mParent Is Nothing Then
                                    ' Example: SecondaUscitaTasto(6) = 5 gives "U06".
                                    mRecord.Item("SecondaUscitaTasto7") = mParent.Uscite("U" & VB6.Format(mKeyPad.SecondaUscitaTasto(6) + 1, "00")).Nome
                                End If
                            Else
                                mRecord.Item("SecondaUscitaTasto7") = ""
                            End If
                        Case 7
                            If mKeyPad.SecondaUscitaTasto(6) >= 0 Or mKeyPad.SecondaUscitaTasto(6) <= 5 Then
                                Select Case mKeyPad.SecondaUscitaTasto(6)
                                    Case 0
                                        mRecord("SecondaUscitaTasto7") = GetLocaleString(IDLingua, "str" & (1499))
                                    Case 1, 2, 3
                                        mRecord("SecondaUscitaTasto7") = GetLocaleString(IDLingua, "str" & (1495 + mKeyPad.SecondaUscitaTasto(6)))
                                    Case 4
                                        mRecord("SecondaUscitaTasto7") = GetLocaleString(IDLingua, "str" & (1495))
                                    Case 5
                                        mRecord("SecondaUscitaTasto7") = GetLocaleString(IDLingua, "str" & (1452))
                                End Select
                            Else
                                mRecord.Item("SecondaUscitaTasto7") = ""
                            End If

                    End Select

                    ' The second action of key 8 reads index 7, and its override tests
                    ' PartTotSuper bit 11.
                    Select Case mKeyPad.SecondaAzioneTasto(7)
                        Case 0
                            mRecord.Item("SecondaUscitaTasto8") = ""
                        Case 1 To 3
                            mRecord.Item("SecondaUscitaTasto8") = ""
                            For a = 0 To NMAX_PARTIZIONI
                                If (mKeyPad.SecondaUscitaTasto(7) And 2 ^ a) = 2 ^ a Then
                                    If StrComp(mRecord.Item("SecondaUscitaTasto8"), "") <> 0 Then
                                        mRecord("SecondaUscitaTasto8") = GetLocaleString(IDLingua, "str" & (8059))
                                    Else
                                        If Not mParent Is Nothing Then
                                            mRecord.Item("SecondaUscitaTasto8") = mParent.Partizioni("P" & VB6.Format(a + 1, "00")).Nome
                                        End If
                                    End If
                                End If
                            Next
                            ' Bit 11, value 2048, is the last bit shared between a first and a
                            ' second action. It also overrides key 12's first action.
                            If (mKeyPad.PartTotSuper And 2 ^ 11) = 2 ^ 11 Then
                                mRecord("SecondaUscitaTasto8") = GetLocaleString(IDLingua, "str" & (1974))
                            End If
                        Case 4 To 6
                            If mKeyPad.SecondaUscitaTasto(7) > 0 Or mKeyPad.SecondaUscitaTasto(7) <= NMAX_USCITE Then
                                If Not mParent Is Nothing Then
                                    mRecord.Item("SecondaUscitaTasto8") = mParent.Uscite("U" & VB6.Format(mKeyPad.SecondaUscitaTasto(7) + 1, "00")).Nome
                                End If
                            Else
                                mRecord.Item("SecondaUscitaTasto8") = ""
                            End If
                        Case 7
                            If mKeyPad.SecondaUscitaTasto(7) >= 0 Or mKeyPad.SecondaUscitaTasto(7) <= 5 Then
                                Select Case mKeyPad.SecondaUscitaTasto(7)
                                    Case 0
                                        mRecord("SecondaUscitaTasto8") = GetLocaleString(IDLingua, "str" & (1499))
                                    Case 1, 2, 3
                                        mRecord("SecondaUscitaTasto8") = GetLocaleString(IDLingua, "str" & (1495 + mKeyPad.SecondaUscitaTasto(7)))
                                    Case 4
                                        mRecord("SecondaUscitaTasto8") = GetLocaleString(IDLingua, "str" & (1495))
                                    Case 5
                                        mRecord("SecondaUscitaTasto8") = GetLocaleString(IDLingua, "str" & (1452))
                                End Select
                            Else
                                mRecord.Item("SecondaUscitaTasto8") = ""
                            End If
                    End Select

                    ' The second action of key 9 reads index 8, and its override tests
                    ' PartTotSuper bit 12.
                    Select Case mKeyPad.SecondaAzioneTasto(8)
                        Case 0
                            mRecord.Item("SecondaUscitaTasto9") = ""
                        Case 1 To 3
                            mRecord.Item("SecondaUscitaTasto9") = ""
                            For a = 0 To NMAX_PARTIZIONI
                                If (mKeyPad.SecondaUscitaTasto(8) And 2 ^ a) = 2 ^ a Then
                                    If StrComp(mRecord.Item("SecondaUscitaTasto9"), "") <> 0 Then
                                        mRecord("SecondaUscitaTasto9") = GetLocaleString(IDLingua, "str" & (8059))
                                    Else
                                        If Not mParent Is Nothing Then
                                            mRecord.Item("SecondaUscitaTasto9") = mParent.Partizioni("P" & VB6.Format(a + 1, "00")).Nome
                                        End If
                                    End If
                                End If
                            Next
                            ' From here to key 12, the override bits 12 to 15 are read only by
                            ' second actions, because the first actions stop at bit 11. Bit 12 has
                            ' the value 4096.
                            If (mKeyPad.PartTotSuper And 2 ^ 12) = 2 ^ 12 Then
                                mRecord("SecondaUscitaTasto9") = GetLocaleString(IDLingua, "str" & (1974))
                            End If
                        Case 4 To 6
                            If mKeyPad.SecondaUscitaTasto(8) > 0 Or mKeyPad.SecondaUscitaTasto(8) <= NMAX_USCITE Then
                                If Not mParent Is Nothing Then
                                    ' Example: SecondaUscitaTasto(8) = 1 gives "U02".
                                    mRecord.Item("SecondaUscitaTasto9") = mParent.Uscite("U" & VB6.Format(mKeyPad.SecondaUscitaTasto(8) + 1, "00")).Nome
                                End If
                            Else
                                mRecord.Item("SecondaUscitaTasto9") = ""
                            End If
                        Case 7
                            If mKeyPad.SecondaUscitaTasto(8) >= 0 Or mKeyPad.SecondaUscitaTasto(8) <= 5 Then
                                Select Case mKeyPad.SecondaUscitaTasto(8)
                                    Case 0
                                        mRecord("SecondaUscitaTasto9") = GetLocaleString(IDLingua, "str" & (1499))
                                    Case 1, 2, 3
                                        mRecord("SecondaUscitaTasto9") = GetLocaleString(IDLingua, "str" & (1495 + mKeyPad.SecondaUscitaTasto(8)))
                                    Case 4
                                        mRecord("SecondaUscitaTasto9") = GetLocaleString(IDLingua, "str" & (1495))
                                    Case 5
                                        mRecord("SecondaUscitaTasto9") = GetLocaleString(IDLingua, "str" & (1452))
                                End Select
                            Else
                                mRecord.Item("SecondaUscitaTasto9") = ""
                            End If
                    End Select

                    ' The second action of key 10 reads index 9, and its override tests
                    ' PartTotSuper bit 13.
                    Select Case mKeyPad.SecondaAzioneTasto(9)
                        Case 0
                            mRecord.Item("SecondaUscitaTasto10") = ""
                        Case 1 To 3
                            mRecord.Item("SecondaUscitaTasto10") = ""
                            For a = 0 To NMAX_PARTIZIONI
                                If (mKeyPad.SecondaUscitaTasto(9) And 2 ^ a) = 2 ^ a Then
                                    If StrComp(mRecord.Item("SecondaUscitaTasto10"), "") <> 0 Then
                                        mRecord("SecondaUscitaTasto10") = GetLocaleString(IDLingua, "str" & (8059))
                                    Else
                                        If Not mParent Is Nothing Then
                                            mRecord.Item("SecondaUscitaTasto10") = mParent.Partizioni("P" & VB6.Format(a + 1, "00")).Nome
                                        End If
                                    End If
                                End If
                            Next
                            ' Bit 13 has the value 8192, so PartTotSuper must include 8192 for key
                            ' 10's second action to show str1974.
                            If (mKeyPad.PartTotSuper And 2 ^ 13) = 2 ^ 13 Then
                                mRecord("SecondaUscitaTasto10") = GetLocaleString(IDLingua, "str" & (1974))
                            End If
                        Case 4 To 6
                            If mKeyPad.SecondaUscitaTasto(9) > 0 Or mKeyPad.SecondaUscitaTasto(9) <= NMAX_USCITE Then
                                If Not mParent Is Nothing Then
                                    mRecord.Item("SecondaUscitaTasto10") = mParent.Uscite("U" & VB6.Format(mKeyPad.SecondaUscitaTasto(9) + 1, "00")).Nome
                                End If
                            Else
                                mRecord.Item("SecondaUscitaTasto10") = ""
                            End If
                        Case 7
                            If mKeyPad.SecondaUscitaTasto(9) >= 0 Or mKeyPad.SecondaUscitaTasto(9) <= 5 Then
                                Select Case mKeyPad.SecondaUscitaTasto(9)
                                    Case 0
                                        mRecord("SecondaUscitaTasto10") = GetLocaleString(IDLingua, "str" & (1499))
                                    Case 1, 2, 3
                                        mRecord("SecondaUscitaTasto10") = GetLocaleString(IDLingua, "str" & (1495 + mKeyPad.SecondaUscitaTasto(9)))
                                    Case 4
                                        mRecord("SecondaUscitaTasto10") = GetLocaleString(IDLingua, "str" & (1495))
                                    Case 5
                                        mRecord("SecondaUscitaTasto10") = GetLocaleString(IDLingua, "str" & (1452))
                                End Select
                            Else
                                mRecord.Item("SecondaUscitaTasto10") = ""
                            End If
                    End Select

                    ' The second action of key 11 reads index 10, and its override tests
                    ' PartTotSuper bit 14.
                    Select Case mKeyPad.SecondaAzioneTasto(10)
                        Case 0
                            mRecord.Item("SecondaUscitaTasto11") = ""
                        Case 1 To 3
                            mRecord.Item("SecondaUscitaTasto11") = ""
                            For a = 0 To NMAX_PARTIZIONI
                                If (mKeyPad.SecondaUscitaTasto(10) And 2 ^ a) = 2 ^ a Then
                                    If StrComp(mRecord.Item("SecondaUscitaTasto11"), "") <> 0 Then
                                        mRecord("SecondaUscitaTasto11") = GetLocaleString(IDLingua, "str" & (8059))
                                    Else
                                        If Not mParent Is Nothing Then
                                            mRecord.Item("SecondaUscitaTasto11") = mParent.Partizioni("P" & VB6.Format(a + 1, "00")).Nome
                                        End If
                                    End If
                                End If
                            Next
                            ' Bit 14 has the value 16384 and is read only for key 11's second
                            ' action.
                            If (mKeyPad.PartTotSuper And 2 ^ 14) = 2 ^ 14 Then
                                mRecord("SecondaUscitaTasto11") = GetLocaleString(IDLingua, "str" & (1974))
                            End If
                        Case 4 To 6
                            If mKeyPad.SecondaUscitaTasto(10) > 0 Or mKeyPad.SecondaUscitaTasto(10) <= NMAX_USCITE Then
                                If Not mParent Is Nothing Then
                                    mRecord.Item("SecondaUscitaTasto11") = mParent.Uscite("U" & VB6.Format(mKeyPad.SecondaUscitaTasto(10) + 1, "00")).Nome
                                End If
                            Else
                                mRecord.Item("SecondaUscitaTasto11") = ""
                            End If
                        Case 7
                            If mKeyPad.SecondaUscitaTasto(10) >= 0 Or mKeyPad.SecondaUscitaTasto(10) <= 5 Then
                                Select Case mKeyPad.SecondaUscitaTasto(10)
                                    Case 0
                                        mRecord("SecondaUscitaTasto11") = GetLocaleString(IDLingua, "str" & (1499))
                                    Case 1, 2, 3
                                        mRecord("SecondaUscitaTasto11") = GetLocaleString(IDLingua, "str" & (1495 + mKeyPad.SecondaUscitaTasto(10)))
                                    Case 4
                                        mRecord("SecondaUscitaTasto11") = GetLocaleString(IDLingua, "str" & (1495))
                                    Case 5
                                        mRecord("SecondaUscitaTasto11") = GetLocaleString(IDLingua, "str" & (1452))
                                End Select
                            Else
                                mRecord.Item("SecondaUscitaTasto11") = ""
                            End If
                    End Select

                    ' The second action of key 12 reads index 11, and its override tests
                    ' PartTotSuper bit 15.
                    Select Case mKeyPad.SecondaAzioneTasto(11)
                        Case 0
                            mRecord.Item("SecondaUscitaTasto12") = ""
                        Case 1 To 3
                            mRecord.Item("SecondaUscitaTasto12") = ""
                            For a = 0 To NMAX_PARTIZIONI
                                If (mKeyPad.SecondaUscitaTasto(11) And 2 ^ a) = 2 ^ a Then
                                    If StrComp(mRecord.Item("SecondaUscitaTasto12"), "") <> 0 Then
                                        mRecord("SecondaUscitaTasto12") = GetLocaleString(IDLingua, "str" & (8059))
                                    Else
                                        If Not mParent Is Nothing Then
                                            mRecord.Item("SecondaUscitaTasto12") = mParent.Partizioni("P" & VB6.Format(a + 1, "00")).Nome
                                        End If
                                    End If
                                End If
                            Next
                            ' Bit 15 is the highest override bit in this method, with the value
                            ' 32768. Like the other powers, 2 ^ 15 is a Double and is turned into
                            ' a whole number for And.
                            If (mKeyPad.PartTotSuper And 2 ^ 15) = 2 ^ 15 Then
                                mRecord("SecondaUscitaTasto12") = GetLocaleString(IDLingua, "str" & (1974))
                            End If
                        Case 4 To 6
                            If mKeyPad.SecondaUscitaTasto(11) > 0 Or mKeyPad.SecondaUscitaTasto(11) <= NMAX_USCITE Then
                                If Not mParent Is Nothing Then
                                    mRecord.Item("SecondaUscitaTasto12") = mParent.Uscite("U" & VB6.Format(mKeyPad.SecondaUscitaTasto(11) + 1, "00")).Nome
                                End If
                            Else
                                mRecord.Item("SecondaUscitaTasto12") = ""
                            End If
                        Case 7
                            If mKeyPad.SecondaUscitaTasto(11) >= 0 Or mKeyPad.SecondaUscitaTasto(11) <= 5 Then
                                Select Case mKeyPad.SecondaUscitaTasto(11)
                                    Case 0
                                        mRecord("SecondaUscitaTasto12") = GetLocaleString(IDLingua, "str" & (1499))
                                    Case 1, 2, 3
                                        mRecord("SecondaUscitaTasto12") = GetLocaleString(IDLingua, "str" & (1495 + mKeyPad.SecondaUscitaTasto(11)))
                                    Case 4
                                        mRecord("SecondaUscitaTasto12") = GetLocaleString(IDLingua, "str" & (1495))
                                    Case 5
                                        mRecord("SecondaUscitaTasto12") = GetLocaleString(IDLingua, "str" & (1452))
                                End Select
                            Else
                                mRecord.Item("SecondaUscitaTasto12") = ""
                            End If

                    End Select
                    ' The field is cleared first because the loop reads it back to decide whether
                    ' to add a comma. The bound NMAX_UTENTI_PROTOCOLLO is included, so that many
                    ' plus one bits are tested.
                    mRecord.Item("Utenti1") = ""
                    ' Bits are visited from 0 upward, so the numbers come out in ascending order.
                    ' The name for the top bit is tested last, so when it is present it ends the
                    ' list.
                    For a = 0 To NMAX_UTENTI_PROTOCOLLO
                        ' The mask is used as a condition, so any nonzero mask counts as True. A
                        ' zero mask writes the str1755 text on every pass, and the field ends as
                        ' that text.
                        If (mKeyPad.AbilitazioneSuperTasti(0)) Then
                            ' Example: mask 3 (binary 11) sets bits 0 and 1. As long as the top
                            ' bit is higher than 1, this gives "1,2" with no name.
                            If (mKeyPad.AbilitazioneSuperTasti(0) And 2 ^ a) = 2 ^ a Then
                                ' Case NMAX_UTENTI_PROTOCOLLO compares a with that constant, so
                                ' only the last pass of the loop can take the name branch. Every
                                ' lower bit goes to Case Else.
                                Select Case a
                                    ' The highest bit tested does not stand for a numbered user.
                                    ' It adds the name of user "XM1" instead (VB6.Format(1, "0")
                                    ' gives "1"). Example: bits 0, 1 and this bit set give "1,2,"
                                    ' followed by that name. With no parent, this bit adds nothing
                                    ' while the numbered users still appear.
                                    Case NMAX_UTENTI_PROTOCOLLO
                                        If StrComp(mRecord.Item("Utenti1"), "") <> 0 Then
                                            If Not mParent Is Nothing Then
                                                mRecord.Item("Utenti1") = mRecord.Item("Utenti1") & "," & mParent.Utenti("XM" & VB6.Format(1, "0")).Nome
                                            End If
                                        Else
                                            If Not mParent Is Nothing Then
                                                ' If the top bit is the only bit set, the field is
                                                ' still empty at this point, so the name is written
                                                ' on its own with no comma in front.
                                                mRecord.Item("Utenti1") = mParent.Utenti("XM" & VB6.Format(1, "0")).Nome
                                            End If
                                        End If
                                    Case Else
                                        If StrComp(mRecord.Item("Utenti1"), "") <> 0 Then
                                            ' Lower bits list user numbers one-based and
                                            ' comma-separated. Mask 5 (binary 101) gives "1,3".
                                            mRecord.Item("Utenti1") = mRecord.Item("Utenti1") & "," & VB6.Format(a + 1)
                                        Else
                                            ' The first number goes in without a comma. Example:
                                            ' mask 4 (binary 100) gives just "3".
                                            mRecord.Item("Utenti1") = VB6.Format(a + 1)
                                        End If
                                End Select
                            End If
                        Else
                            mRecord("Utenti1") = GetLocaleString(IDLingua, "str" & (1755))
                        End If
                    Next

                    ' The list for the second key mask is built the same way from
                    ' AbilitazioneSuperTasti(1).
                    mRecord.Item("Utenti2") = ""
                    For a = 0 To NMAX_UTENTI_PROTOCOLLO
                        ' A zero mask takes the Else branch on every pass, and the field ends as
                        ' the str1755 text. Nothing in the loop writes the mask, so a nonzero mask
                        ' never reaches that branch, and a number list and that text never end up
                        ' in the same field.
                        If (mKeyPad.AbilitazioneSuperTasti(1)) Then
                            ' This uses the same rule as Utenti1, with the bit written as a shift.
                            ' For a = 3 it tests 8, the same bit that 2 ^ 3 selects.
                            If (mKeyPad.AbilitazioneSuperTasti(1) And (1 << a)) <> 0 Then
                                ' The choice works as it does for Utenti1: the top bit adds the
                                ' name of user "XM1", and each lower bit adds its one-based
                                ' number.
                                Select Case a
                                    Case NMAX_UTENTI_PROTOCOLLO
                                        If StrComp(mRecord.Item("Utenti2"), "") <> 0 Then
                                            If Not mParent Is Nothing Then
                                                mRecord.Item("Utenti2") = mRecord.Item("Utenti2") & "," & mParent.Utenti("XM" & VB6.Format(1, "0")).Nome
                                            End If
                                        Else
                                            If Not mParent Is Nothing Then
                                                mRecord.Item("Utenti2") = mParent.Utenti("XM" & VB6.Format(1, "0")).Nome
                                            End If
                                        End If
                                    Case Else
                                        If StrComp(mRecord.Item("Utenti2"), "") <> 0 Then
                                            ' Example: mask 10 (binary 1010) gives "2,4" in
                                            ' Utenti2.
                                            mRecord.Item("Utenti2") = mRecord.Item("Utenti2") & "," & VB6.Format(a + 1)
                                        Else
                                            mRecord.Item("Utenti2") = VB6.Format(a + 1)
                                        End If
                                End Select
                            End If
                        Else
                            mRecord("Utenti2") = GetLocaleString(IDLingua, "str" & (1755))
                        End If
                    Next

                    ' The list for the third key mask is built the same way from
                    ' AbilitazioneSuperTasti(2).
                    mRecord.Item("Utenti3") = ""
                    For a = 0 To NMAX_UTENTI_PROTOCOLLO
                        ' Utenti3 reads index 2. Each list's column number is its index plus one,
                        ' as with the key columns.
                        If (mKeyPad.AbilitazioneSuperTasti(2)) Then
                            If (mKeyPad.AbilitazioneSuperTasti(2) And 2 ^ a) = 2 ^ a Then
                                Select Case a
                                    Case NMAX_UTENTI_PROTOCOLLO
                                        If StrComp(mRecord.Item("Utenti3"), "") <> 0 Then
                                            If Not mParent Is Nothing Then
                                                mRecord.Item("Utenti3") = mRecord.Item("Utenti3") & "," & mParent.Utenti("XM" & VB6.Format(1, "0")).Nome
                                            End If
                                        Else
                                            If Not mParent Is Nothing Then
                                                mRecord.Item("Utenti3") = mParent.Utenti("XM" & VB6.Format(1, "0")).Nome
                                            End If
                                        End If
                                    Case Else
                                        If StrComp(mRecord.Item("Utenti3"), "") <> 0 Then
                                            mRecord.Item("Utenti3") = mRecord.Item("Utenti3") & "," & VB6.Format(a + 1)
                                        Else
                                            ' Example: mask 1 sets only bit 0 and gives "1" in
                                            ' Utenti3.
                                            mRecord.Item("Utenti3") = VB6.Format(a + 1)
                                        End If
                                End Select
                            End If
                        Else
                            mRecord("Utenti3") = GetLocaleString(IDLingua, "str" & (1755))
                        End If
                    Next

                    ' The list for the fourth key mask is built the same way from
                    ' AbilitazioneSuperTasti(3).
                    mRecord.Item("Utenti4") = ""
                    For a = 0 To NMAX_UTENTI_PROTOCOLLO
                        ' Utenti4 uses index 3, the last of the four user masks this method reads.
                        If (mKeyPad.AbilitazioneSuperTasti(3)) Then
                            If (mKeyPad.AbilitazioneSuperTasti(3) And 2 ^ a) = 2 ^ a Then
                                Select Case a
                                    Case NMAX_UTENTI_PROTOCOLLO
                                        If StrComp(mRecord.Item("Utenti4"), "") <> 0 Then
                                            If Not mParent Is Nothing Then
                                                ' Example: with bit 1 and the top bit set, Utenti4
                                                ' reads "2," followed by the name of user "XM1".
                                                mRecord.Item("Utenti4") = mRecord.Item("Utenti4") & "," & mParent.Utenti("XM" & VB6.Format(1, "0")).Nome
                                            End If
                                        Else
                                            If Not mParent Is Nothing Then
                                                mRecord.Item("Utenti4") = mParent.Utenti("XM" & VB6.Format(1, "0")).Nome
                                            End If
                                        End If
                                    Case Else
                                        If StrComp(mRecord.Item("Utenti4"), "") <> 0 Then
                                            mRecord.Item("Utenti4") = mRecord.Item("Utenti4") & "," & VB6.Format(a + 1)
                                        Else
                                            mRecord.Item("Utenti4") = VB6.Format(a + 1)
                                        End If
                                End Select
                            End If
                        Else
                            mRecord("Utenti4") = GetLocaleString(IDLingua, "str" & (1755))
                        End If
                    Next


                    ' The row is filled completely before Rows.Add, so a new row never sits
                    ' half-written in the table. If a step above throws, a new row is not added,
                    ' but a reused row keeps whatever fields were already overwritten.
                    If NuovoRecord = True Then .Rows.Add(mRecord)
                    ' This runs once per call, after Rows.Add, so a new row is already in the
                    ' table when UpdateData runs.
                    modADOReport.rkTastiere.UpdateData()

                End With
            ' Other families fall through here with no work. The primary key is not set, no row is
            ' read or written, and UpdateData is not called for them.
            Case Else

        End Select

    End Sub

#End Region
End Class
