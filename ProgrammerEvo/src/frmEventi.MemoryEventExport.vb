' Exports the panel's stored event log from a numbered series of binary packet files into one text
' file with fixed-width, comma-separated columns. Each packet is opened in turn and its header is
' checked. Then up to ten variable-length records are decoded into the shared mEventoNP record,
' whose code decides how many type bytes follow and so where the next record starts. Each event
' becomes one row with running number, date, description, code, subcode and type text. For events
' that EventoMultiplo flags, set bits in the type bytes become extra rows naming the lines,
' partitions, peripherals or outputs found in CentraleXEventi.
Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic.Compatibility

Partial Friend Class frmEventi
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Packet files are read in order starting from number 1, and the first one that fails to open
	''' or is not an event packet ends the export. The CSV uses the fixed file number 12 and is
	''' reopened in append mode for every packet, so rows accumulate across packets.
	''' </summary>
	Public Sub EsportaEventiNP(ByRef NomeCSV As String)
		Dim Versione As Short
		Dim NumeroEventi As Byte
		Dim TipoPacchetto As Byte
		Dim OffsetTipo As Short
		Dim c As Short
		Dim NumeroAttivazione As Short
		Dim OffsetEvento As Short
		Dim i As Short
		Dim DataEvento As Date
		Dim MeseEvento As String
		Dim AnnoEvento As String
		Dim GiornoEvento As String
		Dim OraEvento As String
		Dim MinutoEvento As String
		Dim IndiceOrarioSucc As Byte
		Dim IndiceOrario As Short
		Dim Uscita As CUscita
		Dim Linea As CLinea
		Dim Partizione As CPartizione
		Dim Tastiera As CTastiera
		Dim Inseritore As CInseritore
		Dim ModuloInOut As CModuloInOut
		Dim ModuloEsterno As CModuloEsterno
		Dim MAX_PAC_EV As Short
		Dim ErroreFile As Exception
		' Packet index i runs from 0, while the file number passed to DRV_EVNT_FILE is i + 1.
		MAX_PAC_EV = Costanti.NMAX_PAC_EV - 1

        For i = 0 To MAX_PAC_EV
            'Apre il file del pacchetto eventi
            NumeroFile = FreeFile()
            ' NumeroFile and NomeFile are form-level fields, not locals, so they are overwritten
            ' on each packet.
            NomeFile = DRV_EVNT_FILE(NEW_DRV_PATH, i + 1)
            ErroreFile = Nothing
            Try
                FileOpen(NumeroFile, NomeFile, OpenMode.Binary, OpenAccess.Default)
            Catch ex As Exception
                ' The open error is kept rather than thrown so that the Else branch at the end can
                ' show its message and stop the loop.
                ErroreFile = ex
            End Try

            If ErroreFile Is Nothing Then
                'Legge l'intestazione del pacchetto
                SafeFGet(NumeroFile, Versione, 1)
                SafeFGet(NumeroFile, TipoPacchetto, 3)
                SafeFGet(NumeroFile, NumeroEventi, 4)

                ' Type 136 marks an event packet holding ten records. IndiceOrario gives a running
                ' number across packets, e.g. the third packet (i = 2) starts at 2 * 10 + 1 = 21.
                ' OffsetEvento = 4 points just before the first record byte.
                If (TipoPacchetto = 136) Then
                    IndiceOrarioSucc = 10
                    IndiceOrario = (i * IndiceOrarioSucc) + 1
                    OffsetEvento = 4
                Else
                    'Non è un pacchetto eventi, esce
                    FileClose(NumeroFile)
                    ' Exit For ends the whole export, so later packet files are not examined.
                    Exit For
                End If

                'Apre il file per l'esportazione
                If i = 0 Then
                    ' The old CSV is deleted only before the first packet, because later packets
                    ' must append to what earlier ones wrote. A failed delete is ignored, and the
                    ' new rows are then appended to the old content.
                    Try
                        If (System.IO.File.Exists(NomeCSV)) Then
                            Kill((NomeCSV))
                        End If
                    Catch ex As Exception
                    End Try
                End If

                Try
                    FileOpen(12, NomeCSV, OpenMode.Append, OpenAccess.Default)
                Catch ex As Exception
                    ErroreFile = ex
                End Try

                If ErroreFile Is Nothing Then
                    'Scrive titoli
                    If i = 0 Then
                        ' The TAB positions 7, 25, 95, 105 and 115 match those used for every data
                        ' row, so the titles line up with the columns.
                        PrintLine(12, "N.  , ", TAB(7), GetLocaleString(IDLingua, "str1961"), TAB(25), " , " & GetLocaleString(IDLingua, "str1070"), TAB(95), " , CODE", TAB(105), " , SUBCODE", TAB(115), " , TYPE")
                    End If
                    ' Ten records are read per packet. An earlier stop happens only through event
                    ' code 0.
                    For NumeroAttivazione = 1 To IndiceOrarioSucc
                        'Legge l'evento in memoria
                        SafeFGet(NumeroFile, mEventoNP.Anno_Offset, OffsetEvento + 1)
                        AnnoEvento = VB6.Format((mEventoNP.Anno_Offset + 2000), "0000")
                        SafeFGet(NumeroFile, mEventoNP.Mese, OffsetEvento + 2)
                        MeseEvento = VB6.Format(mEventoNP.Mese, "00")
                        SafeFGet(NumeroFile, mEventoNP.Giorno, OffsetEvento + 3)
                        GiornoEvento = VB6.Format(mEventoNP.Giorno, "00")
                        SafeFGet(NumeroFile, mEventoNP.Ora, OffsetEvento + 4)
                        OraEvento = VB6.Format(mEventoNP.Ora, "00")
                        SafeFGet(NumeroFile, mEventoNP.Minuto, OffsetEvento + 5)
                        MinutoEvento = VB6.Format(mEventoNP.Minuto, "00")
                        SafeFGet(NumeroFile, mEventoNP.Area, OffsetEvento + 6)
                        SafeFGet(NumeroFile, mEventoNP.Codice, OffsetEvento + 7)
                        SafeFGet(NumeroFile, mEventoNP.SubCodice, OffsetEvento + 8)
                        'Azzera tipo
                        For c = 0 To 7
                            mEventoNP.Tipo(c) = 0
                        Next c

                        ' The code fixes the record length, and the offset advance must match it
                        ' exactly or every later record in the packet is misread. Lengths are: 8
                        ' bytes with no type, 9 with one type byte, 10 with two, 11 with three, 16
                        ' with eight. For example, code 10 at offset 4 uses bytes 5 to 12 for its
                        ' head and 13 to 20 for its type bytes, leaving the offset at 20 so the
                        ' next record starts at byte 21.
                        Select Case mEventoNP.Codice
                            Case 0
                                ' Code 0 marks the end of the log. Both files are closed and the
                                ' whole routine returns, so no later packet is read.
                                OffsetEvento = OffsetEvento + 8
                                FileClose(NumeroFile)
                                FileClose(12)
                                Exit Sub
                            Case 1 To 51
                                For c = 0 To 7
                                    SafeFGet(NumeroFile, mEventoNP.Tipo(c), OffsetEvento + 9 + c)
                                Next c
                                OffsetEvento = OffsetEvento + 16
                            Case 52 To 55
                                SafeFGet(NumeroFile, mEventoNP.Tipo(0), OffsetEvento + 9)
                                SafeFGet(NumeroFile, mEventoNP.Tipo(1), OffsetEvento + 10)
                                OffsetEvento = OffsetEvento + 10
                            Case 64 To 86, 150
                                SafeFGet(NumeroFile, mEventoNP.Tipo(0), OffsetEvento + 9)
                                SafeFGet(NumeroFile, mEventoNP.Tipo(1), OffsetEvento + 10)
                                OffsetEvento = OffsetEvento + 10
                            Case 120 To 126, 132 To 143, 145 To 149, 151 To 155
                                SafeFGet(NumeroFile, mEventoNP.Tipo(0), OffsetEvento + 9)
                                OffsetEvento = OffsetEvento + 9
                            Case 87, 88
                                For c = 0 To 2
                                    SafeFGet(NumeroFile, mEventoNP.Tipo(c), OffsetEvento + 9 + c)
                                Next c
                                OffsetEvento = OffsetEvento + 11
                            'Eventi senza Tipo
                            Case 114 To 119, 127 To 131
                                ' These codes carry no type bytes, so Tipo stays all zero from the
                                ' clearing above.
                                OffsetEvento = OffsetEvento + 8
                            Case Else
                                For c = 0 To 7
                                    SafeFGet(NumeroFile, mEventoNP.Tipo(c), OffsetEvento + 9 + c)
                                Next c
                                OffsetEvento = OffsetEvento + 16
                        End Select

                        'Correzione offset giorno e mese
                        If VB6.Format(GiornoEvento, "00") = "00" Then GiornoEvento = "01"
                        If VB6.Format(MeseEvento, "00") = "00" Then MeseEvento = "01"
                        'Ritorna date in formato Europeo
                        DataEvento = Date.ParseExact(GiornoEvento & "/" & MeseEvento & "/" & AnnoEvento & " " & OraEvento & ":" & MinutoEvento, "dd/MM/yyyy HH:mm", System.Globalization.CultureInfo.InvariantCulture)

                        'Scrive su file numero-data-evento-codice-subcodice-tipo
                        PrintLine(12, VB6.Format(CStr(IndiceOrario), "000") & " , ", TAB(7), VB6.Format(DataEvento, "DD/MM/YYYY HH:mm"), TAB(25), " , " & StringaEventoNP(), TAB(95), " , " & CStr(mEventoNP.Codice), TAB(105), " , " & CStr(mEventoNP.SubCodice), TAB(115), " , " & evtTipo2String(mEventoNP.Tipo, ":"))

                        'Eventi multipli
                        If EventoMultiplo(mEventoNP.Codice, mEventoNP.SubCodice) <> " " Then
                            Select Case mEventoNP.Codice
                                Case 1 To 51
                                    For c = 0 To 7
                                        For OffsetTipo = 0 To 7
                                            ' Each bit k of a type byte is tested with the mask
                                            ' 2^k. Bit 0 of Tipo(0) is the first item, and every
                                            ' set bit produces its own row.
                                            If (mEventoNP.Tipo(c) And 2 ^ (OffsetTipo)) = 2 ^ (OffsetTipo) Then
                                                ' The line number is c * 8 + k + 1. For example,
                                                ' Tipo(1) = 5 has bits 0 and 2 set, giving L09 and
                                                ' L11. The row label comes from the key "str" plus
                                                ' 7000 + code, e.g. code 12 uses str7012.
                                                Linea = CentraleXEventi.Linee("L" & VB6.Format(c * 8 + OffsetTipo + 1, "00"))
                                                Call PrintLine(12, SPC(3), " , ", TAB(7), VB6.Format(DataEvento, "DD/MM/YYYY HH:mm"), TAB(25), " , " & GetLocaleString(IDLingua, "str" & (7000 + mEventoNP.Codice)) & " : L" & CStr(Linea.Numero) & " - " & Linea.Nome)
                                                Linea = Nothing
                                            End If
                                        Next OffsetTipo
                                    Next c
                                Case 52 To 55
                                    ' Tipo(0) covers partitions P01 to P08 and the low four bits
                                    ' of Tipo(1) cover P09 to P12, so the upper four bits of
                                    ' Tipo(1) produce no rows.
                                    For OffsetTipo = 0 To 7
                                        If (mEventoNP.Tipo(0) And 2 ^ (OffsetTipo)) = 2 ^ (OffsetTipo) Then
                                            Partizione = CentraleXEventi.Partizioni("P" & VB6.Format(OffsetTipo + 1, "00"))
                                            Call PrintLine(12, SPC(3), " , ", TAB(7), VB6.Format(DataEvento, "DD/MM/YYYY HH:mm"), TAB(25), " , " & GetLocaleString(IDLingua, "str" & (7000 + mEventoNP.Codice)) & " : P" & CStr(Partizione.Numero) & " - " & Partizione.Nome)
                                            Partizione = Nothing
                                        End If
                                    Next OffsetTipo
                                    For OffsetTipo = 0 To 3
                                        If (mEventoNP.Tipo(1) And 2 ^ (OffsetTipo)) = 2 ^ (OffsetTipo) Then
                                            Partizione = CentraleXEventi.Partizioni("P" & VB6.Format(OffsetTipo + 9, "00"))
                                            Call PrintLine(12, SPC(3), " , ", TAB(7), VB6.Format(DataEvento, "DD/MM/YYYY HH:mm"), TAB(25), " , " & GetLocaleString(IDLingua, "str" & (7000 + mEventoNP.Codice)) & " : P" & CStr(Partizione.Numero) & " - " & Partizione.Nome)
                                            Partizione = Nothing
                                        End If
                                    Next OffsetTipo
                                ' The subcode selects the peripheral family. Unlike lines and
                                ' partitions, these keys are zero-based, so bit 0 maps to T00,
                                ' C00, I00, O00 or W00. Codes 72, 73 and 82 to 86 read two type
                                ' bytes but get no extra rows here.
                                Case 64 To 71, 74 To 81
                                    'Tipo di periferica
                                    Select Case mEventoNP.SubCodice
                                        Case 1
                                            For OffsetTipo = 0 To 7
                                                If (mEventoNP.Tipo(0) And 2 ^ (OffsetTipo)) = 2 ^ (OffsetTipo) Then
                                                    Tastiera = CentraleXEventi.Tastiere("T" & VB6.Format(OffsetTipo, "00"))
                                                    Call PrintLine(12, SPC(3), " , ", TAB(7), VB6.Format(DataEvento, "DD/MM/YYYY HH:mm"), TAB(25), " , " & GetLocaleString(IDLingua, "str" & (7000 + mEventoNP.Codice)) & " - " & GetLocaleString(IDLingua, "str1072") & " : T" & CStr(Tastiera.Numero) & " - " & Tastiera.Nome)
                                                    Tastiera = Nothing
                                                End If
                                            Next OffsetTipo
                                        Case 2
                                            For OffsetTipo = 0 To 7
                                                If (mEventoNP.Tipo(0) And 2 ^ (OffsetTipo)) = 2 ^ (OffsetTipo) Then
                                                    Inseritore = CentraleXEventi.Inseritori("C" & VB6.Format(OffsetTipo, "00"))
                                                    Call PrintLine(12, SPC(3), " , ", TAB(7), VB6.Format(DataEvento, "DD/MM/YYYY HH:mm"), TAB(25), " , " & GetLocaleString(IDLingua, "str" & (7000 + mEventoNP.Codice)) & " - " & GetLocaleString(IDLingua, "str1073") & " : C" & CStr(Inseritore.Numero) & " - " & Inseritore.Nome)
                                                    Inseritore = Nothing
                                                End If
                                            Next OffsetTipo
                                        Case 3
                                            For OffsetTipo = 0 To 7
                                                If (mEventoNP.Tipo(0) And 2 ^ (OffsetTipo)) = 2 ^ (OffsetTipo) Then
                                                    ' Input modules span both type bytes: Tipo(0) gives
                                                    ' I00 to I07 and Tipo(1) gives I08 to I15.
                                                    ModuloInOut = CentraleXEventi.ModuliInput("I" & VB6.Format(OffsetTipo, "00"))
                                                    Call PrintLine(12, SPC(3), " , ", TAB(7), VB6.Format(DataEvento, "DD/MM/YYYY HH:mm"), TAB(25), " , " & GetLocaleString(IDLingua, "str" & (7000 + mEventoNP.Codice)) & " - " & GetLocaleString(IDLingua, "str1058") & " : I" & CStr(ModuloInOut.Numero) & " - " & ModuloInOut.Nome)
                                                    ModuloInOut = Nothing
                                                End If
                                            Next OffsetTipo
                                            For OffsetTipo = 0 To 7
                                                If (mEventoNP.Tipo(1) And 2 ^ (OffsetTipo)) = 2 ^ (OffsetTipo) Then
                                                    ModuloInOut = CentraleXEventi.ModuliInput("I" & VB6.Format(OffsetTipo + 8, "00"))
                                                    Call PrintLine(12, SPC(3), " , ", TAB(7), VB6.Format(DataEvento, "DD/MM/YYYY HH:mm"), TAB(25), " , " & GetLocaleString(IDLingua, "str" & (7000 + mEventoNP.Codice)) & " - " & GetLocaleString(IDLingua, "str1058") & " : I" & CStr(ModuloInOut.Numero) & " - " & ModuloInOut.Nome)
                                                    ModuloInOut = Nothing
                                                End If
                                            Next OffsetTipo
                                        Case 4
                                            For OffsetTipo = 0 To 7
                                                If (mEventoNP.Tipo(0) And 2 ^ (OffsetTipo)) = 2 ^ (OffsetTipo) Then
                                                    ' Only Tipo(0) is expanded for output modules,
                                                    ' giving O00 to O07.
                                                    ModuloInOut = CentraleXEventi.ModuliOutput("O" & VB6.Format(OffsetTipo, "00"))
                                                    Call PrintLine(12, SPC(3), " , ", TAB(7), VB6.Format(DataEvento, "DD/MM/YYYY HH:mm"), TAB(25), " , " & GetLocaleString(IDLingua, "str" & (7000 + mEventoNP.Codice)) & " - " & GetLocaleString(IDLingua, "str1065") & " : O" & CStr(ModuloInOut.Numero) & " - " & ModuloInOut.Nome)
                                                    ModuloInOut = Nothing
                                                End If
                                            Next OffsetTipo
                                        Case 5
                                            For OffsetTipo = 0 To 7
                                                If (mEventoNP.Tipo(0) And 2 ^ (OffsetTipo)) = 2 ^ (OffsetTipo) Then
                                                    ' External modules are taken from Tipo(0) only,
                                                    ' giving W00 to W07.
                                                    ModuloEsterno = CentraleXEventi.ModuliEsterni("W" & VB6.Format(OffsetTipo, "00"))
                                                    Call PrintLine(12, SPC(3), " , ", TAB(7), VB6.Format(DataEvento, "DD/MM/YYYY HH:mm"), TAB(25), " , " & GetLocaleString(IDLingua, "str" & (7000 + mEventoNP.Codice)) & " - " & GetLocaleString(IDLingua, "str1768") & " : W" & CStr(ModuloEsterno.Numero) & " - " & ModuloEsterno.Nome)
                                                    ModuloEsterno = Nothing
                                                End If
                                            Next OffsetTipo
                                    End Select
                                Case 87, 88
                                    For c = 0 To 2
                                        For OffsetTipo = 0 To 7
                                            If (mEventoNP.Tipo(c) And 2 ^ (OffsetTipo)) = 2 ^ (OffsetTipo) Then
                                                ' Outputs span three type bytes numbered c * 8 + k +
                                                ' 1, i.e. U01 to U24. The label here is
                                                ' StringaEventoNP rather than the str7000-based
                                                ' text, and the row ends with two extra separators.
                                                Uscita = CentraleXEventi.Uscite("U" & VB6.Format(c * 8 + OffsetTipo + 1, "00"))
                                                Call PrintLine(12, SPC(3), " , ", TAB(7), VB6.Format(DataEvento, "DD/MM/YYYY HH:mm"), TAB(25), " , " & StringaEventoNP() & " : U" & CStr(Uscita.Numero) & " - " & Uscita.Nome & " ," & ",")
                                                Uscita = Nothing
                                            End If
                                        Next OffsetTipo
                                    Next c
                            End Select
                        End If

                        ' The running number advances once per record, and expansion rows use none
                        ' of it.
                        IndiceOrario = IndiceOrario + 1
                        'Legge la riga successiva
                    Next NumeroAttivazione
                Else
                    ' The CSV could not be opened: the user is warned, both files are closed and
                    ' the export stops.
                    MsgBox(GetLocaleString(IDLingua, "str1862") & vbCrLf & GetLocaleString(IDLingua, "str1915") & vbCrLf & GetLocaleString(IDLingua, "str1916"), MsgBoxStyle.Exclamation, GetLocaleString(IDLingua, "str1917"))
                    FileClose(NumeroFile)
                    FileClose(12)
                    Exit For
                End If

                ' Both files are closed after each packet so the next iteration can reuse file
                ' number 12 and a fresh file number for the next packet.
                FileClose(NumeroFile)
                FileClose(12)
            Else
                ' The packet file could not be opened. The exception text is shown and the loop
                ' ends, so this also happens when the series simply runs out of files before the
                ' maximum count.
                MsgBox(GetLocaleString(IDLingua, "str1862") & vbCrLf & ErroreFile.Message, MsgBoxStyle.Exclamation, GetLocaleString(IDLingua, "str1917"))
                FileClose(NumeroFile)
                Exit For
            End If
        Next i
    End Sub

End Class
