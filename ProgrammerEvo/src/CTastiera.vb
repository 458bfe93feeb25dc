' Loads one keypad's settings from a .KMP file in INI format into the class's mKeyPad structure,
' using the Windows profile API to read every value from the section named by strSezione. Each key
' name is built from localized text for the current IDLingua, so lookups match the key text of the
' active language. A key that is not found yields the default passed with it rather than an error.
' Whether the extra action entries for keys 5 to 12 are read depends on the family of
' mParent.ModelloCentrale, so the parent's panel model must be set before Importa is called.
Imports Pelromex
Imports Microsoft.VisualBasic.Compatibility
Imports System.Runtime.InteropServices

Partial Friend Class CTastiera

#Region "Gestione dei file .KMP"
    ''' <summary>
    ''' Fills mKeyPad field by field from the file named by NomeProFile and returns nothing. Fields
    ''' that have a read below are overwritten from the file or set to that read's default, so a
    ''' partial file still leaves every read field with a defined value.
    ''' </summary>
    Public Sub Importa(ByRef NomeProFile As String)
        ' Five-character scratch buffer for the yes/no entries; the size passed to the API is its
        ' length plus one, leaving room for the terminating null.
        Dim Buffer As New VB6.FixedLengthString(5)

        '----------------------------------------------
        'SEZIONE Tastiera
        '----------------------------------------------
        With mKeyPad
            ' Numero defaults to 1 when the key is absent or not numeric.
            .Numero = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, "str" & 1067), 1, NomeProFile)
            ' The text is written into .Nome, capped at its current length plus one for the null
            ' terminator, so a longer value in the file is cut to fit.
            GetPrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & 1319), "", .Nome, Len(.Nome) + 1, NomeProFile)
            GetPrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & 1069), "", Buffer.Value, Len(Buffer.Value) + 1, NomeProFile)
            ' Only an exact match with Falso.Value gives False; any other text in the buffer reads
            ' as True. Escluso below follows the same rule.
            .Presente = IIf(Buffer.Value = Falso.Value, False, True)

            ' NLinee and Descrizione follow the same pattern as Numero and Nome, with NLinee
            ' defaulting to 0.
            .NLinee = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, "str" & 1320), 0, NomeProFile)
            GetPrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & 1321), "", .Descrizione, Len(.Descrizione) + 1, NomeProFile)
            GetPrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & 1322), "", Buffer.Value, Len(Buffer.Value) + 1, NomeProFile)
            .Escluso = IIf(Buffer.Value = Falso.Value, False, True)
            ' These settings default to 1, and Buzzer defaults to 31, so a file lacking them still
            ' gives non-zero values. TempoIlluminazione and Contrasto default to 0.
            .ModuloIngressi = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, "str" & 1323), 1, NomeProFile)
            .AreeTastiera = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, "str" & 1324), 1, NomeProFile)
            .IlluminazioneTasti = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, "str" & 1325), 1, NomeProFile)
            .IlluminazioneLCD = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, "str" & 1326), 1, NomeProFile)
            .LED = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, "str" & 1327), 1, NomeProFile)
            .Buzzer = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, "str" & 1328), 31, NomeProFile)
            .TempoIlluminazione = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, "str" & 1329), 0, NomeProFile)
            .Contrasto = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, "str" & 1330), 0, NomeProFile)

            ' Actions for the first three keys use their own dedicated key texts (1331 to 1333)
            ' rather than the numbered pattern used further on.
            .AzioneTasto(0) = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, "str" & 1331), 0, NomeProFile)
            .AzioneTasto(1) = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, "str" & 1332), 0, NomeProFile)
            .AzioneTasto(2) = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, "str" & 1333), 0, NomeProFile)
            ' Actions for keys 5 to 12 are read only for the DEFENDER family. For other
            ' families AzioneTasto(3) to (10) are not touched and keep whatever mKeyPad already
            ' held.
            If Utils.GetFamigliaCentrale(mParent.ModelloCentrale) = Utils.PanelFamily.DEFENDER Then
                ' For indexes 3 to 10 the key is the str1343 text plus a key number two higher
                ' than the index, e.g. index 3 reads the entry ending " 5 :" and index 10 reads "
                ' 12 :".
                .AzioneTasto(3) = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, _
                        "str" & 1343) & " 5 :", 0, NomeProFile)
                .AzioneTasto(4) = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, _
                        "str" & 1343) & " 6 :", 0, NomeProFile)
                .AzioneTasto(5) = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, _
                        "str" & 1343) & " 7 :", 0, NomeProFile)
                .AzioneTasto(6) = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, _
                        "str" & 1343) & " 8 :", 0, NomeProFile)
                .AzioneTasto(7) = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, _
                        "str" & 1343) & " 9 :", 0, NomeProFile)
                .AzioneTasto(8) = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, _
                        "str" & 1343) & " 10 :", 0, NomeProFile)
                .AzioneTasto(9) = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, _
                        "str" & 1343) & " 11 :", 0, NomeProFile)
                .AzioneTasto(10) = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, _
                        "str" & 1343) & " 12 :", 0, NomeProFile)
            End If

            ' Outputs for the first three keys use dedicated texts 1334 to 1336, mirroring the
            ' action entries above.
            .UscitaTasto(0) = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, "str" & 1334), 0, NomeProFile)
            .UscitaTasto(1) = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, "str" & 1335), 0, NomeProFile)
            .UscitaTasto(2) = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, "str" & 1336), 0, NomeProFile)
            ' Unlike AzioneTasto, outputs 3 to 10 are read for every panel family. They use the
            ' str1160 text with the same index-plus-two numbering, e.g. index 3 reads " 5 :".
            .UscitaTasto(3) = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, _
                    "str" & 1160) & " 5 :", 0, NomeProFile)
            .UscitaTasto(4) = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, _
                    "str" & 1160) & " 6 :", 0, NomeProFile)
            .UscitaTasto(5) = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, _
                    "str" & 1160) & " 7 :", 0, NomeProFile)
            .UscitaTasto(6) = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, _
                    "str" & 1160) & " 8 :", 0, NomeProFile)
            .UscitaTasto(7) = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, _
                    "str" & 1160) & " 9 :", 0, NomeProFile)
            .UscitaTasto(8) = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, _
                    "str" & 1160) & " 10 :", 0, NomeProFile)
            .UscitaTasto(9) = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, _
                    "str" & 1160) & " 11 :", 0, NomeProFile)
            .UscitaTasto(10) = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, _
                    "str" & 1160) & " 12 :", 0, NomeProFile)



            '************************* azione 2 del tasto 
            .SecondaAzioneTasto(0) = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, _
                                            "str" & 5610) & GetLocaleString(IDLingua, "str" & 1331), 0, NomeProFile)
            ' Second-action keys are the str5610 text placed in front of the matching first-action
            ' key text, so each second entry is read under its own distinct key.
            .SecondaAzioneTasto(1) = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, _
                                            "str" & 5610) & GetLocaleString(IDLingua, "str" & 1332), 0, NomeProFile)
            .SecondaAzioneTasto(2) = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, _
                                            "str" & 5610) & GetLocaleString(IDLingua, "str" & 1333), 0, NomeProFile)

            ' In this array the numbered suffix is the index plus one, so indexes 3 to 11 read " 4
            ' :" to " 12 :", and the array is filled up to index 11.
            .SecondaAzioneTasto(3) = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, _
                                           "str" & 5610) & GetLocaleString(IDLingua, "str" & 1343) & " 4 :", 0, NomeProFile)
            .SecondaAzioneTasto(4) = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, _
                                           "str" & 5610) & GetLocaleString(IDLingua, "str" & 1343) & " 5 :", 0, NomeProFile)
            .SecondaAzioneTasto(5) = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, _
                                           "str" & 5610) & GetLocaleString(IDLingua, "str" & 1343) & " 6 :", 0, NomeProFile)
            .SecondaAzioneTasto(6) = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, _
                                           "str" & 5610) & GetLocaleString(IDLingua, "str" & 1343) & " 7 :", 0, NomeProFile)
            .SecondaAzioneTasto(7) = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, _
                                           "str" & 5610) & GetLocaleString(IDLingua, "str" & 1343) & " 8 :", 0, NomeProFile)
            .SecondaAzioneTasto(8) = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, _
                                           "str" & 5610) & GetLocaleString(IDLingua, "str" & 1343) & " 9 :", 0, NomeProFile)
            .SecondaAzioneTasto(9) = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, _
                                           "str" & 5610) & GetLocaleString(IDLingua, "str" & 1343) & " 10 :", 0, NomeProFile)
            .SecondaAzioneTasto(10) = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, _
                                           "str" & 5610) & GetLocaleString(IDLingua, "str" & 1343) & " 11 :", 0, NomeProFile)
            .SecondaAzioneTasto(11) = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, _
                                           "str" & 5610) & GetLocaleString(IDLingua, "str" & 1343) & " 12 :", 0, NomeProFile)

            ' Second outputs use the str5610 prefix in front of the first-output key texts, with 0
            ' as the default.
            .SecondaUscitaTasto(0) = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, _
                                            "str" & 5610) & GetLocaleString(IDLingua, "str" & 1334), 0, NomeProFile)
            .SecondaUscitaTasto(1) = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, _
                                            "str" & 5610) & GetLocaleString(IDLingua, "str" & 1335), 0, NomeProFile)
            .SecondaUscitaTasto(2) = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, _
                                            "str" & 5610) & GetLocaleString(IDLingua, "str" & 1336), 0, NomeProFile)

            ' As with the second actions, index plus one gives the suffix, so index 3 reads " 4 :"
            ' and index 11 reads " 12 :".
            .SecondaUscitaTasto(3) = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, _
                                           "str" & 5610) & GetLocaleString(IDLingua, "str" & 1160) & " 4 :", 0, NomeProFile)
            .SecondaUscitaTasto(4) = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, _
                                            "str" & 5610) & GetLocaleString(IDLingua, "str" & 1160) & " 5 :", 0, NomeProFile)
            .SecondaUscitaTasto(5) = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, _
                                            "str" & 5610) & GetLocaleString(IDLingua, "str" & 1160) & " 6 :", 0, NomeProFile)
            .SecondaUscitaTasto(6) = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, _
                                            "str" & 5610) & GetLocaleString(IDLingua, "str" & 1160) & " 7 :", 0, NomeProFile)
            .SecondaUscitaTasto(7) = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, _
                                            "str" & 5610) & GetLocaleString(IDLingua, "str" & 1160) & " 8 :", 0, NomeProFile)
            .SecondaUscitaTasto(8) = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, _
                                            "str" & 5610) & GetLocaleString(IDLingua, "str" & 1160) & " 9 :", 0, NomeProFile)
            .SecondaUscitaTasto(9) = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, _
                                            "str" & 5610) & GetLocaleString(IDLingua, "str" & 1160) & " 10 :", 0, NomeProFile)
            .SecondaUscitaTasto(10) = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, _
                                            "str" & 5610) & GetLocaleString(IDLingua, "str" & 1160) & " 11 :", 0, NomeProFile)
            .SecondaUscitaTasto(11) = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, _
                                            "str" & 5610) & GetLocaleString(IDLingua, "str" & 1160) & " 12 :", 0, NomeProFile)


            ' A Byte counter is enough as long as NMAX_SUPERTASTI stays within the Byte range.
            Dim b As Byte
            ' One enable entry is read per super key, from index 0 to NMAX_SUPERTASTI - 1.
            For b = 0 To Costanti.NMAX_SUPERTASTI - 1
                ' The index follows the str5611 text directly, with no space before it, e.g. b = 2
                ' gives the text followed by "2 :". SetValue stores the read integer at position b
                ' of the array.
                .AbilitazioneSuperTasti.SetValue(GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, _
                                              "str" & 5611) & b & " :", 0, NomeProFile), b)
            Next b
            ' Keypad model and PartTotSuper both default to 0 when absent.
            .ModelloTastiera = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, "str" & 5612), 0, NomeProFile)
            .PartTotSuper = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, "str" & 5613), 0, NomeProFile)

        End With
    End Sub
#End Region

End Class
