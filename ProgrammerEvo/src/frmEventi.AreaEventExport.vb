' Exports a binary event log to a CSV file, one line per record. EsportaEventi checks the log
' header, then reads fixed-size records into the shared mEvento buffer and writes each one as a
' numbered CSV row with its timestamp, area, description, code, partition and extra data.
' EventoMultiplo maps an event code, and for codes 64 to 81 also its sub-code, to an " X " marker
' or a blank.
Option Strict Off
Option Explicit On

Imports ProgrammerEvo.Costanti
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6

Partial Friend Class frmEventi
	Inherits System.Windows.Forms.Form
	
    ''' <summary>
    ''' Codes in the list are always marked. Codes 64 to 81 are marked only when SubCodice is
    ''' non-zero, so code 70 with sub-code 0 returns a single space.
    ''' </summary>
    Public Function EventoMultiplo(ByVal Codice As Byte, ByVal SubCodice As Byte) As String
        Dim X As String

        X = " "

        Select Case Codice
            Case 1, 2, 3, 4, 5, 6, 7, 8, 27, 28, 29, 30, 52, 53, 54, 55, 87, 88
                X = " X "
            Case 64 To 81
                If SubCodice <> 0 Then
                    X = " X "
                End If
            Case Else
                X = " "
        End Select

        EventoMultiplo = X

    End Function

    Sub EsportaEventi(ByRef NomeCSV As String, ByVal nArea As Short)

        Dim I As Short
        Dim Tipo As Byte
        Dim MAx As Short
        Dim Cnt As Byte
        Dim Conta As Byte
        Dim Pos As Short
        Dim S As String
        Dim D As String
        Dim M As String
        Dim A As String
        Dim O As String
        Dim Data As Date


        ' The event file is picked from the form's mEvArea plus one, and then opened for random
        ' byte access.
        NomeFile = DRV_EVNT_FILE(NEW_DRV_PATH, mEvArea + 1)
        FileOpen(11, NomeFile, OpenMode.Binary, OpenAccess.Default, OpenShare.Default)

        If Err.Number = 0 Then
            ' Byte 1 holds a Short end position and byte 3 holds a type byte. Only type 22 is
            ' exported.
            FileGet(11, MAx, 1)
            FileGet(11, Tipo, 3)
            If Tipo = 22 Then
                'N° di eventi
                MAx = MAx - 1
                'Eventi massimi
                Cnt = CByte(MAx \ Len(mEvento))
                'Conta Eventi
                Conta = 1
                'Setta Posizione Iniziale
                Pos = 4
            Else
                'deve essere del tipo 22
                FileClose(11)
                Exit Sub
            End If

            Kill(NomeCSV)

            FileOpen(12, NomeCSV, OpenMode.Output, OpenAccess.Default, OpenShare.Default)

            If Err.Number = 0 Then
                'Scrive Intestazione
                PrintLine(12, "N.," & GetLocaleString(IDLingua, "str" & 1961) & "," & GetLocaleString(IDLingua, "str" & 1051) & "," & GetLocaleString(IDLingua, "str" & 1070) & "," & GetLocaleString(IDLingua, "str" & 1309) & "," & GetLocaleString(IDLingua, "str" & 1052) & "," & GetLocaleString(IDLingua, "str" & 1962))

                ' Records start at byte 4. With record length L and a stored end of 4+3L, MAx
                ' becomes 3+3L, so reads happen at 4, 4+L and 4+2L, which is three records.
                For I = Pos To MAx Step Len(mEvento)
                    FileGet(11, mEvento, I)

                    A = VB6.Format(mEvento.Anno_Offset + 2004, "0000")
                    M = VB6.Format(mEvento.Mese, "00")
                    D = VB6.Format(mEvento.Giorno, "00")
                    S = VB6.Format(mEvento.Ora, "00")
                    O = VB6.Format(mEvento.Minuto, "00")

                    ' Under Option Strict Off this string is converted to Date implicitly, so how
                    ' it is parsed depends on the current culture.
                    Data = D & "/" & M & "/" & A & " " & S & ":" & O

                    ' Area 15 is written as "S". Any other area is written one-based.
                    PrintLine(12, Conta & "," & VB6.Format(Data, "DD/MM/YYYY HH:mm") & "," & IIf(mEvento.Area = 15, "S", mEvento.Area + 1) & "," & StringaEvento() & "," & mEvento.Codice & "," & mEvento.Partizione & "," & mEvento.Varie)

                    'Aumenta Transazione
                    Conta = Conta + 1

                Next I

            Else
                'Errore Apertura File CSV
                MsgBox(GetLocaleString(IDLingua, "str" & 1862) & vbCrLf & GetLocaleString(IDLingua, "str" & 1915) & vbCrLf & GetLocaleString(IDLingua, "str" & 1916), MsgBoxStyle.Exclamation, GetLocaleString(IDLingua, "str" & 1917))
            End If

            'Chiude il file eventi
            FileClose(11)
            'Chiude il file CSV
            FileClose(12)

        Else
            'Errore Apertura File Eventi
            MsgBox(GetLocaleString(IDLingua, "str" & 1862) & vbCrLf & GetLocaleString(IDLingua, "str" & 1915) & vbCrLf & GetLocaleString(IDLingua, "str" & 1916), MsgBoxStyle.Exclamation, GetLocaleString(IDLingua, "str" & 1917))

        End If

    End Sub
	
End Class
