Option Strict Off
Option Explicit On

Partial Friend Class CCentrale

#Region "Declarations"

#End Region

#Region "Declarations"
    ' Legge e scrive le principali proprietà della centrale
    ' Feste

    ' *************************************************
    ' Codici di protocollo utilizzati X il trasferimento
    ' *************************************************
#End Region

    ''' <summary>
    ''' Writes one user into Utente.dat with opcode &amp;H79. NUser is zero-based. An index outside
    ''' 0 to NMAX_UTENTI + 1 returns False and writes no file.
    ''' </summary>
    Public Function ScriviUtenteNP(ByRef filename As String, ByVal NUser As Integer, ByVal p1 As Integer) As Boolean
        Dim k, NParz As Short
        Dim hUtente As CUtente
        Dim Data As Byte
        Dim X As New Microsoft.VisualBasic.Compatibility.VB6.FixedLengthString(1)
        Dim OldU As Short

        Select Case NUser
            Case 0 To Costanti.NMAX_UTENTI - 1
                ' User keys have two digits: NUser 0 reads "XU01".
                hUtente = mUtenti.Item("XU" & Format(NUser + 1, "00"))
            Case Costanti.NMAX_UTENTI
                ' Both special users are renumbered into protocol numbering: "XM1" is sent as
                ' NMAX_UTENTI_PROTOCOLLO and "XTI" as NMAX_UTENTI_PROTOCOLLO + 1. CByte below
                ' needs that result to stay within 0-255.
                NUser = NUser + Costanti.NMAX_UTENTI_PROTOCOLLO - Costanti.NMAX_UTENTI
                hUtente = mUtenti.Item("XM" & Format(1, "0"))
            Case Costanti.NMAX_UTENTI + 1
                NUser = NUser + Costanti.NMAX_UTENTI_PROTOCOLLO - Costanti.NMAX_UTENTI
                hUtente = mUtenti.Item("XTI")
            Case Else
                hUtente = Nothing
        End Select
        If hUtente IsNot Nothing Then
            Dim ff As Int16 = FreeFile()
            Dim fn As String = NEW_DRV_PATH & "Utente.dat"
            ' Binary mode does not truncate an existing file, so the old file is deleted first;
            ' otherwise a shorter record would keep stale bytes from an earlier, longer one past
            ' its end.
            If System.IO.File.Exists(fn) Then System.IO.File.Delete(fn)
            ' Apro il file dei dati da passare
            CodOp = &H79
            FileOpen(ff, fn, OpenMode.Binary)
            FilePut(ff, CodOp)
            FilePut(ff, CByte(NUser))

            Dim s As String = BytesArrayToString(hUtente.Codice)
            For k = 1 To Len(s)
                X.Value = Mid(s, k, 1)

                Dim dt As Byte = Asc(X.Value)
                Dim dt16 As Int16 = dt
                ' CifraDato works on an Int16, so the byte is widened and the result is read back
                ' from dt16 into dt.
                fmainform.CifraDato(dt16)
                dt = dt16

                ' The code fills bytes 3 onward, one encrypted character per byte. The fixed
                ' fields are written later from byte 10, so any character past the seventh is
                ' overwritten.
                FilePut(ff, dt, 2 + k)
            Next k
            Data = 0
            If hUtente.UsciteManuali Then
                Data = Data Or 128
            Else
                Data = Data And Not 128
            End If
            Data = Data Or (hUtente.NUsciteRem And 112)
            FilePut(ff, Data, 10)

            Data = 0
            Data = Data And Not 3
            Data = Data Or hUtente.MaskDisattivazioni
            Data = Data And Not 12
            Data = Data Or (hUtente.MaskAttivazioni * 4)
            Data = Data And Not 240
            ' Type 0 is sent as &H00 and type 1 as &H10. Types 2 and 3 are shifted up by one: 2
            ' becomes (3 And 7) * 16 = &H30 and 3 becomes &H40. Any other type is sent as &H20.
            Select Case hUtente.Tipo
                Case 0, 1
                    Data = Data Or ((hUtente.Tipo And &H7) * 16)
                Case 2, 3
                    Data = Data Or (((hUtente.Tipo + 1) And &H7) * 16)
                Case Else
                    Data = Data Or &H20
            End Select
            If hUtente.Ritardare Then
                Data = Data Or 128
            Else
                Data = Data And Not 128
            End If
            FilePut(ff, Data, 11)

            Data = 0
            If hUtente.Attivo Then
                Data = Data Or 1
            Else
                Data = Data And Not 1
            End If
            Data = Data And Not 14
            Data = Data Or (hUtente.NAttParziali * 2)
            Data = Data And Not 16
            Data = Data Or (hUtente.Abilitato * 16)
            Data = Data And Not 32
            Data = Data Or (hUtente.Festivi * 32)
            Data = Data And Not 64
            Data = Data Or (hUtente.Scadenza * 64)
            Data = Data And Not 128
            Data = Data Or (hUtente.Validità * 128)
            FilePut(ff, Data, 12)

            Data = 0
            If hUtente.AscoltoRemoto Then
                Data = Data Or 1
            Else
                Data = Data And Not 1
            End If
            Data = Data Or ((hUtente.ResettaEventi * 2) And 30)
            FilePut(ff, Data, 13)

            Data = 0
            Data = Data Or (hUtente.NAttParzialiDTMF And 15)
            ' OLD_FILE_STR (240) keeps the high nibble only. For example, NUsciteRem 3 gives 48;
            ' bits above the fourth are dropped.
            Data = Data Or ((hUtente.NUsciteRem * 16) And OLD_FILE_STR)
            FilePut(ff, Data, 14)

            Data = hUtente.AbiSet
            FilePut(ff, Data, 15)

            Data = hUtente.OraInizio
            FilePut(ff, Data, 16)

            Data = hUtente.MinutiInizio
            FilePut(ff, Data, 17)

            Data = hUtente.OraFine
            FilePut(ff, Data, 18)

            Data = hUtente.MinutiFine
            FilePut(ff, Data, 19)

            Data = hUtente.GiornoScadenzaInizio
            FilePut(ff, Data, 20)

            Data = hUtente.MeseScadenzaInizio
            FilePut(ff, Data, 21)

            Try
                ' A year outside 2000-2255 makes the Byte conversion throw; the year is then sent
                ' as 0. For example, 2025 is sent as 25.
                Data = hUtente.AnnoScadenzaInizio - 2000
            Catch ex As Exception
                Data = 0
            End Try
            FilePut(ff, Data, 22)

            Data = hUtente.GiornoScadenza
            FilePut(ff, Data, 23)

            Data = hUtente.MeseScadenza
            FilePut(ff, Data, 24)

            Try
                Data = hUtente.AnnoScadenza - 2000
            Catch ex As Exception
                Data = 0
            End Try
            FilePut(ff, Data, 25)

            ' ******************************************************
            ' Usicte abilitabili mediante utente
            ' 15/10/2003 (Rel. 1.1)
            k = 26
            ' Each list ends at the first 255 entry. OldU counts the entries before it, or
            ' NMAX_USCITE_MANUALI when no 255 is found. The count byte is written at k and the
            ' entries follow it, with arrays indexed from 1.
            For NParz = 1 To Costanti.NMAX_USCITE_MANUALI
                If hUtente.UsciteControllabili(NParz) = 255 Then
                    OldU = NParz - 1
                    Exit For
                ElseIf NParz = Costanti.NMAX_USCITE_MANUALI Then
                    OldU = Costanti.NMAX_USCITE_MANUALI
                End If
            Next NParz
            FilePut(ff, CByte(OldU), k)
            ' A count of 0 writes only the count byte.
            If OldU Then
                For NParz = 1 To OldU
                    Data = hUtente.UsciteControllabili(NParz)
                    FilePut(ff, Data, k + NParz)
                Next NParz
            End If
            ' The next list starts after the count byte and its entries. For example, outputs {4,
            ' 7, 255} give count 2 at byte 26, entries at 27-28, and the next count at 29.
            k = CShort(k + OldU) + 1
            ' ******************************************************
            ' Partizioni abilitabili mediante il codice utente
            For NParz = 1 To Costanti.NMAX_PARTIZIONI
                If hUtente.Partizioni(NParz) = 255 Then
                    OldU = NParz - 1
                    Exit For
                ElseIf NParz = Costanti.NMAX_PARTIZIONI Then
                    OldU = Costanti.NMAX_PARTIZIONI
                End If
            Next NParz
            FilePut(ff, CByte(OldU), k)
            If OldU Then
                For NParz = 1 To OldU
                    Data = hUtente.Partizioni(NParz)
                    FilePut(ff, Data, k + NParz)
                Next NParz
            End If
            k = CShort(k + OldU) + 1
            ' ******************************************************
            ' Partizioni disattivabili mediante il codice utente
            For NParz = 1 To Costanti.NMAX_PARTIZIONI
                If hUtente.PartizioniDisinseribili(NParz) = 255 Then
                    OldU = NParz - 1
                    Exit For
                ElseIf NParz = Costanti.NMAX_PARTIZIONI Then
                    OldU = Costanti.NMAX_PARTIZIONI
                End If
            Next NParz
            FilePut(ff, CByte(OldU), k)
            If OldU Then
                For NParz = 1 To OldU
                    Data = hUtente.PartizioniDisinseribili(NParz)
                    FilePut(ff, Data, k + NParz)
                Next NParz
            End If
            k = CShort(k + OldU) + 1
            ' ******************************************************
            ' Ordine partizioni/zone
            For NParz = 1 To Costanti.NMAX_PARTIZIONI
                If hUtente.OrdinePartizioni(NParz) = 255 Then
                    OldU = NParz - 1
                    Exit For
                ElseIf NParz = Costanti.NMAX_PARTIZIONI Then
                    OldU = Costanti.NMAX_PARTIZIONI
                End If
            Next NParz
            FilePut(ff, CByte(OldU), k)
            If OldU Then
                For NParz = 1 To OldU
                    Data = hUtente.OrdinePartizioni(NParz)
                    FilePut(ff, Data, k + NParz)
                Next NParz
            End If
            ' This is the last list, so there is no +1: k stays on its last written byte.
            k = CShort(k + OldU)
            LenFileAttesa = k - 1


            FileClose(ff)
            ScriviUtenteNP = True
            hUtente = Nothing
            LenFileAttesa = FileLen(filename)
            fmainform.LenDatiInvio = LenFileAttesa - 1

        Else
            ScriviUtenteNP = False
        End If
    End Function

    Public Function ScriviProgrammatoreOrario(ByRef filename As String, ByVal par1 As Integer, ByVal par2 As Integer) As Boolean
        Dim Data As Byte
        Dim ff As Int16 = FreeFile()
        Dim dt As String
        Dim fn As String = NEW_DRV_PATH & "ProgOr.dat"
        If System.IO.File.Exists(fn) Then System.IO.File.Delete(fn)
        ' Apro il file dei dati da passare
        ' 13/04/2004 1.1
        CodOp = &H6
        FileOpen(ff, fn, OpenMode.Binary)
        FilePut(ff, CodOp)

        ' **********************************************************
        ' Data e ora legale
        dt = mProgrammatoreOrario.DataOraLegale
        ' I primi due byte, dove è codificato il giorno della settimana non li utilizzo
        ' ma alla partenza li metto a 0
        Data = 0
        FilePut(ff, Data, 2)
        ' il terzo byte è codificato come l'anno inizio e inutilizzato corrisponde all'anno
        Data = CDate(dt).Year - 2000
        FilePut(ff, Data, 3)
        ' Il quarto byte corrisponde al giorno di inizio
        Data = CDate(dt).Day
        FilePut(ff, Data, 4)
        'Il quinto byte corrisponde al mese di inizio
        Data = CDate(dt).Month
        FilePut(ff, Data, 5)

        ' **********************************************************
        ' Data e ora solare
        dt = mProgrammatoreOrario.DataOraSolare
        ' I primi due byte, dove è codificato il giorno della settimana non li utilizzo
        ' ma alla partenza li metto a 0
        Data = 0
        FilePut(ff, Data, 6)
        ' il terzo byte è codificato come l'anno inizio e inutilizzato corrisponde all'anno
        Data = CDate(dt).Year - 2000
        FilePut(ff, Data, 7)
        ' Il quarto byte corrisponde al giorno di inizio
        Data = CDate(dt).Day
        FilePut(ff, Data, 8)
        'Il quinto byte corrisponde al mese di inizio
        Data = CDate(dt).Month
        FilePut(ff, Data, 9)

        ' **********************************************************
        ' Data ed ora centrale (informazione non richiesta per la scrittura)
        If mProgrammatoreOrario.SincronizzaOra Then
            ' With SincronizzaOra set, the stored panel clock is replaced with the PC time, so
            ' this write also changes mProgrammatoreOrario.
            mProgrammatoreOrario.DataOraCentrale = Now
        End If
        dt = mProgrammatoreOrario.DataOraCentrale
        ' le informazioni sulla data sono uguali a quelle della data e ora legale
        ' il byte successivo al mese indica che l'ora è una data ed ora centrale
        Data = CDate(dt).Day
        FilePut(ff, Data, 10)
        Data = CDate(dt).Month
        FilePut(ff, Data, 11)
        ' l'anno ha il bit 7 a 1, mentre i restanti 7 bit codificano l'anno di questa data
        Data = ((CDate(dt).Year - 2000) And 127) Or 128
        FilePut(ff, Data, 12)
        ' Ora e data centrale
        Data = CDate(dt).Hour
        FilePut(ff, Data, 13)
        Data = CDate(dt).Minute
        FilePut(ff, Data, 14)
        Data = CDate(dt).Second
        FilePut(ff, Data, 15)

        FileClose(ff)

        ' The file holds 15 bytes, so this is 14.
        LenFileAttesa = FileLen(fn) - 1

        ScriviProgrammatoreOrario = True
    End Function

    Public Function ScriviFeste(ByRef filename As String, ByVal par1 As Integer, ByVal par2 As Integer) As Boolean
        Dim k As Int16
        Dim hFesta As CFeste
        Dim m_Lrk As lrkFesta

        Dim ff As Int16 = FreeFile()
        Dim fn As String = NEW_DRV_PATH & "Festa.dat"
        If System.IO.File.Exists(fn) Then System.IO.File.Delete(fn)
        ' Apro il file dei dati da passare
        ' 13/04/2004 1.1
        CodOp = &H8
        FileOpen(ff, fn, OpenMode.Binary)
        FilePut(ff, CodOp)

        ' ******************************************
        ' Invio i dati delle feste
        For k = 1 To Costanti.NMAX_FESTE
            hFesta = mFeste.Item(k)

            If hFesta IsNot Nothing Then
                If hFesta.Presente = 1 Then

                    m_Lrk.Giorno = hFesta.Giorno
                    m_Lrk.Mese = hFesta.Mese
                    ' A year of 9999 is sent as 255; other years are sent as year minus 2000.
                    If hFesta.Anno = 9999 Then
                        m_Lrk.Anno = 255
                    Else
                        m_Lrk.Anno = hFesta.Anno - 2000
                    End If
                Else
                    ' A holiday that is not present is sent as day 255, month 0, year 0.
                    m_Lrk.Giorno = 255
                    m_Lrk.Mese = 0
                    m_Lrk.Anno = 0

                End If
            Else
                m_Lrk.Giorno = 255
                m_Lrk.Mese = 0
                m_Lrk.Anno = 0
            End If

            ' Each lrkFesta takes 3 bytes after the opcode: holiday 1 at bytes 2-4, holiday 2 at
            ' 5-7.
            FilePut(ff, m_Lrk, (3 * (k - 1)) + 2)
            hFesta = Nothing
        Next
        FileClose(ff)
        ScriviFeste = True
    End Function

    Public Function AmministratoreAttivo() As Boolean
        AmministratoreAttivo = False
        Dim hUtente As CUtente = mUtenti.Item("XTA")
        ' Returns False when LclUtente is Nothing.
        If LclUtente IsNot Nothing Then
            AmministratoreAttivo = LclUtente.Attivo
        End If

    End Function

    ''' <summary>
    ''' Writes all NMAX_AZIONI actions of an area with opcode &amp;H1B. After the area byte, action
    ''' k takes bytes 3 + 10 * (k - 1) through 12 + 10 * (k - 1). Unlike ScriviAzioneNP, it leaves
    ''' LenFileAttesa unchanged.
    ''' </summary>
    Public Sub ScriviAzioniArea(ByVal nArea As Byte)
        Dim k As Int16
        Dim hZona As CAzione
        Dim Data As Byte, tmp As Byte

        Dim ff As Int16 = FreeFile()
        Dim fn As String = NEW_DRV_PATH & "AzioniArea.dat"
        If System.IO.File.Exists(fn) Then System.IO.File.Delete(fn)
        ' Apro il file dei dati da passare
        ' 13/04/2004 1.1
        CodOp = &H1B
        FileOpen(ff, fn, OpenMode.Binary)
        FilePut(ff, CodOp)
        Data = nArea
        FilePut(ff, Data, 2)

        For k = 1 To Costanti.NMAX_AZIONI
            ' The area is one digit and the action two digits: area 0, action 5 reads "Z105".
            hZona = mAzioni.Item("Z" & Format(nArea + 1, "0") & Format(k, "00"))
            ' ***************************************************
            ' Numero zona.......................1
            If hZona IsNot Nothing Then

                ' Invio la settimana anzichè l'anno di inizio
                If hZona.TipoProg = 0 Then
                    Data = hZona.Settimana
                Else
                    tmp = hZona.AnnoInizio - 2000
                    Data = tmp
                End If
                '                                                                           X Rel. 3
                FilePut(ff, Data, (((k - 1) * 10) + 3))

                ' Tipo programmazione.............2 bit-0 (1 bit)
                ' Anno di fine....................2 bit-1 (7 bit)
                Data = 0
                Data = Data And Not 1
                Data = Data Or (hZona.TipoProg And 1)
                Data = Data And Not 254
                ' Il numero di anni viene diminuito di 2000
                If hZona.AnnoFine Then
                    tmp = hZona.AnnoFine - 2000
                    Data = Data Or (tmp * 2)
                End If
                ' Valido X Vers.1.0
                FilePut(ff, Data, (((k - 1) * 10) + 4))

                ' Giorno inizio...................3 bit-0 (6 bit)
                ' Stato di abilitazione...........3 bit-7 (1 bit)
                Data = 0
                Data = Data And Not 1
                Data = Data And Not 126
                Data = Data Or (hZona.GiornoInizio * 4)
                Data = Data And Not 128
                ' Valido X Vers.1.0
                FilePut(ff, Data, (((k - 1) * 10) + 5))

                ' Mese inizio.....................4 bit-0 (4 bit)
                ' Mese fine.......................4 bit-4 (4 bit)
                Data = 0
                Data = Data And Not 15
                Data = Data And Not 240
                Data = Data Or (hZona.MeseInizio * &H10)
                ' Valido X Vers.1.0
                FilePut(ff, Data, (((k - 1) * 10) + 6))

                ' Giorno fine.....................5 bit-0 (6 bit)
                ' Ora azione......................5 bit-6 (2 bit)
                Data = 0
                Data = Data And Not 7
                Data = Data And Not 248
                Data = Data Or (hZona.GiornoFine * &H8)
                ' Valido X Vers.1.0
                FilePut(ff, Data, (((k - 1) * 10) + 7))

                ' Ora azione......................6 bit-0 (3 bit)
                ' Minuti azione...................6 bit-3 (5 bit)
                Data = 0
                Data = Data And Not 15
                Data = Data And Not 240
                Data = Data Or (hZona.MeseFine * &H10)
                ' Valido X Vers.1.0
                FilePut(ff, Data, (((k - 1) * 10) + 8))

                ' Abilitazioni disabilitazioni....7 bit-0 (3 bit)
                ' Tipo azione........................ 7 bit-3 (2 bit)
                ' Tipo programmazione................. 7 bit-5 (2 bit)
                Data = 0
                Data = Data And Not 7
                Data = Data And Not 248
                Data = Data Or (hZona.OraAzione * &H8)
                ' Valido X Vers.1.0
                FilePut(ff, Data, (((k - 1) * 10) + 9))

                ' val r1mh
                ' d2 nb-t1mh
                ' Gruppo Uscita......................8 bit-0 (2 bit)
                ' Parametro azione...................8 bit-3 (6 bit)
                Data = 0
                Data = Data And Not 3
                Data = Data And Not 252
                Data = Data Or (hZona.MinAzione * 4)
                ' Valido X Vers.1.0
                FilePut(ff, Data, (((k - 1) * 10) + 10))

                ' d3      p0mh
                ' Uscita..............................9 bit-0 (5 bit)
                ' Abilitato...........................9 bit-5 (1 bit)
                Data = 0
                Data = Data And Not 31
                Data = Data And Not 224
                Data = Data Or (hZona.Tipo * &H20)
                ' Valido X Vers.1.0
                FilePut(ff, Data, (((k - 1) * 10) + 11))

                ' d4      p0mh
                ' Uscita..............................10 bit-0 (5 bit)
                Data = 0
                Data = Data And Not 1
                Data = Data And Not 254
                ' ParAzione is sent zero-based in bits 1-7, so it must be at least 1. For example,
                ' 5 gives 4 * 2 = 8.
                Data = Data Or ((hZona.ParAzione - 1) * &H2)
                ' Valido X Vers.1.0
                FilePut(ff, Data, (((k - 1) * 10) + 12))

            End If
        Next k
        FileClose(ff)
    End Sub

    ''' <summary>
    ''' NAzione is zero-based, while the key uses NAzione + 1. The old Azione.dat is deleted before
    ''' the lookup, so a missing action leaves no file at all.
    ''' </summary>
    Public Sub ScriviAzione(ByVal NAzione As Byte, ByVal nArea As Byte)
        Dim hZona As CAzione
        Dim Data As Byte

        Dim ff As Int16 = FreeFile()
        Dim fn As String = NEW_DRV_PATH & "Azione.dat"
        If System.IO.File.Exists(fn) Then System.IO.File.Delete(fn)
        ' Apro il file dei dati da passare
        ' 13/04/2004 1.1
        CodOp = &H7
        ' The fields sit one byte later than in ScriviAzioniArea because byte 3 carries NAzione.
        hZona = mAzioni.Item("Z" & Format(nArea + 1, "0") & Format(NAzione + 1, "00"))
        If hZona IsNot Nothing Then

            FileOpen(ff, fn, OpenMode.Binary)
            FilePut(ff, CodOp)
            ' Identificativo dell'area
            ' *********************************************************
            ' I visualizzatori forniti con centrale non possono essere
            ' assegnati ad un area particolare

            ' *********************************************************
            Data = nArea
            FilePut(ff, Data, 2)

            ' Grupppo Azioni

            Data = NAzione
            FilePut(ff, Data, 3)

            ' Settimana programmazione
            If hZona.TipoProg = 0 Then
                Data = hZona.Settimana
            Else
                Data = hZona.AnnoInizio - 2000
            End If
            FilePut(ff, Data, 4)

            Data = 0
            ' Tipo programmazione.............2 bit-0 (1 bit)
            ' Anno di fine....................2 bit-1 (7 bit)
            Data = Data And Not 1
            Data = Data Or (hZona.TipoProg And 1)
            Data = Data And Not 254
            ' AnnoFine is not checked for 0 here, so it must be 2000-2127 for the Byte result.
            Data = Data Or ((hZona.AnnoFine - 2000) * 2)
            FilePut(ff, Data, 5)

            ' Giorno inizio...................3 bit-0 (6 bit)
            ' Stato di abilitazione...........3 bit-7 (1 bit)
            Data = 0
            Data = Data And Not 1
            Data = Data And Not 126
            Data = Data Or (hZona.GiornoInizio * 4)
            Data = Data And Not 128
            FilePut(ff, Data, 6)

            ' Mese inizio.....................4 bit-0 (4 bit)
            ' Mese fine.......................4 bit-4 (4 bit)
            Data = 0
            Data = Data And Not 15
            Data = Data And Not 240
            Data = Data Or (hZona.MeseInizio * &H10)
            FilePut(ff, Data, 7)

            ' Giorno fine.....................5 bit-0 (6 bit)
            ' Ora azione......................5 bit-6 (2 bit)
            Data = 0
            Data = Data And Not 7
            Data = Data And Not 248
            Data = Data Or (hZona.GiornoFine * &H8)
            FilePut(ff, Data, 8)

            ' Ora azione......................6 bit-0 (3 bit)
            ' Minuti azione...................6 bit-3 (5 bit)
            Data = 0
            Data = Data And Not 15
            Data = Data And Not 240
            Data = Data Or (hZona.MeseFine * &H10)
            FilePut(ff, Data, 9)

            ' Abilitazioni disabilitazioni....7 bit-0 (3 bit)
            ' Tipo azione........................ 7 bit-3 (2 bit)
            ' Tipo programmazione................. 7 bit-5 (2 bit)
            Data = 0
            Data = Data And Not 7
            Data = Data And Not 248
            Data = Data Or (hZona.OraAzione * &H8)
            FilePut(ff, Data, 10)

            ' val r1mh
            ' d2 nb-t1mh
            ' Gruppo Uscita......................8 bit-0 (2 bit)
            ' Parametro azione...................8 bit-3 (6 bit)
            Data = 0
            Data = Data And Not 3
            Data = Data And Not 252
            Data = Data Or (hZona.MinAzione * 4)
            FilePut(ff, Data, 11)

            ' d3      p0mh
            ' Uscita..............................9 bit-0 (5 bit)
            ' Abilitato...........................9 bit-5 (1 bit)
            Data = 0
            Data = Data And Not 31
            Data = Data And Not 224
            Data = Data Or (hZona.Tipo * &H20)
            FilePut(ff, Data, 12)

            ' d4      p0mh
            ' Uscita..............................10 bit-0 (5 bit)
            Data = 0
            Data = Data And Not 1
            Data = Data And Not 254
            Data = Data Or ((hZona.ParAzione - 1) * &H2)
            FilePut(ff, Data, 13)

            FileClose(ff)


        End If

    End Sub

    'Invio le azioni non programmabili
    Public Sub ScriviAzioneNP(ByVal nArea As Byte, ByVal nGruppo As Byte)
        Dim k As Byte
        Dim hZona As CAzione
        Dim Data As Byte

        Dim ff As Int16 = FreeFile()
        ' This writes the same file name as ScriviAzioniArea, so whichever call runs last decides
        ' the file's content.
        Dim fn As String = NEW_DRV_PATH & "AzioniArea.dat"
        If System.IO.File.Exists(fn) Then System.IO.File.Delete(fn)
        ' Apro il file dei dati da passare
        ' niente possibilita di programmare una settimana
        ' breve e successiva parzialmente in un'altro anno
        ' 13/04/2004 1.1
        CodOp = &H8B
        FileOpen(ff, fn, OpenMode.Binary)
        FilePut(ff, CodOp)

        ' Identificativo dell'area
        ' *********************************************************
        ' I visualizzatori forniti con centrale non possono essere
        ' assegnati ad un area particolare

        ' *********************************************************
        Data = nArea
        FilePut(ff, Data, 2)

        ' Grupppo Azioni
        Data = nGruppo
        FilePut(ff, Data, 3)

        For k = 0 To 19
            ' Each group holds 20 actions: group 1, k 0 reads key "Z121".
            hZona = mAzioni.Item("Z" & Format(nArea + 1, "0") & Format(k + 1 + (nGruppo * 20), "00"))

            If hZona IsNot Nothing Then


                'Anno inizio
                Data = hZona.AnnoInizio - 2000
                ' Both years must be 2000-2255, or the Byte conversion throws.
                FilePut(ff, Data, 4 + (k * 10))

                'Anno fine
                Data = hZona.AnnoFine - 2000
                FilePut(ff, Data, 5 + (k * 10))

                'Giorno inizio
                Data = hZona.GiornoInizio And 63
                FilePut(ff, Data, 6 + (k * 10))

                'Mese inizio e fine
                Data = 0
                Data = Data Or (hZona.MeseInizio And 15)
                Data = Data Or ((hZona.MeseFine And 15) * 16)
                FilePut(ff, Data, 7 + (k * 10))


                'Giorno fine
                Data = hZona.GiornoFine And 63
                FilePut(ff, Data, 8 + (k * 10))

                'Tipo programmazione
                Data = hZona.Settimana
                FilePut(ff, Data, 9 + (k * 10))

                'Ora azione
                Data = hZona.OraAzione And 31
                FilePut(ff, Data, 10 + (k * 10))

                'Min. Azione
                Data = hZona.MinAzione And 63
                FilePut(ff, Data, 11 + (k * 10))

                'Tipo Azione
                Data = 0
                ' An action that is not Definita is sent with type 0.
                If hZona.Definita Then
                    Data = hZona.Tipo And 7
                End If
                FilePut(ff, Data, 12 + (k * 10))

                'Parametro azione
                Data = hZona.ParAzione And 127
                ' ParAzione is sent unchanged here, unlike the zero-based value in ScriviAzione.
                FilePut(ff, Data, 13 + (k * 10))


            End If
        Next k
        FileClose(ff)
        ' The length excludes the opcode byte.
        LenFileAttesa = FileLen(fn) - 1
    End Sub

End Class
