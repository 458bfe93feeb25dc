' Fills a new panel configuration with its factory defaults. It creates every slot the model can
' hold: areas, partitions, input and output modules, lines, outputs, keypads, inserters, audio
' modules, users, holidays, actions, electronic keys, serials, wireless modules and dialler
' settings. Each block builds one object in a class-level work field, sets its defaults, adds it
' to the matching collection under a letter prefix plus a zero-padded number, then clears the
' field. Several blocks run only for the DEFENDER family, so other families end up with empty
' user, output and wireless collections. Model helpers decide which slots count as on-board.
Imports ProgrammerEvo.CE64Repository
Imports ProgrammerEvo.Utente
Imports ProgrammerEvo.Costanti
Imports Pelromex.Utils
Partial Friend Class CCentrale

    ''' <summary>
    ''' Runs top to bottom with no parameters and reads ModelloCentrale, IDLingua and mConnessa as
    ''' they stand. Those must be set before the call, because every model branch and every
    ''' localized name depends on them. The collections are only appended to, never cleared, so
    ''' calling this on a filled structure makes the Add calls meet existing keys.
    ''' </summary>
    Public Sub CreaStruttura()


        'CONTENUTA A PARTIRE DALLA 8

        Dim i As Short, j As Short
        ' Stamps the configuration as modified at creation time. A freshly built default structure
        ' therefore carries the current time, not an empty value.
        DataModifica = Now
        ' Areas are numbered from 1, so the collection holds NMAX_AREE entries, from "A01" up.
        For i = 1 To NMAX_AREE
            ' LclArea is not declared in this method. It is a class-level work field reused for
            ' each area and set to Nothing after the Add.
            LclArea = New CArea(Me)
            With LclArea
                .Numero = i
                ' Every area gets the same localized name, so the areas differ only by Numero and
                ' key.
                .Nome = GetLocaleString(IDLingua, "str1552")
                .Descrizione = ""
                ' When mConnessa is set, every area starts undefined. Otherwise only area 1 is
                ' defined. For example, i = 1 offline gives True, and i = 2 offline gives False.
                .Definita = IIf(mConnessa, False, IIf(i = 1, True, False))
                .HaAreeComuni = False
            End With
            Try
                ' The key is "A" plus two digits, so area 3 becomes "A03". Any exception from Add
                ' is swallowed and that area is simply not added. Every Try block below follows
                ' the same pattern.
                mAree.Add(LclArea, "A" & Format(LclArea.Numero, "00"))
            Catch ex As Exception

            End Try
            ' The collection still holds the object. Clearing the field only drops this method's
            ' working reference, so the next iteration starts from a new instance.
            LclArea = Nothing
        Next

        '========================================================================================================
        '                                             PARTIZIONI 
        '========================================================================================================
        Dim LclPart As CPartizione
        For i = 1 To NMAX_PARTIZIONI
            LclPart = New CPartizione(Me)
            With LclPart
                .Numero = i
                ' Names are built as the localized partition word plus the number, for example
                ' "<word> 5" for i = 5.
                .Nome = GetLocaleString(IDLingua, "str1052") & " " & CStr(i)
                ' Only partitions 1 and 2 start assigned, both to area 1. Every other partition
                ' gets area 0 and is left unassigned.
                Select Case i
                    Case 1, 2
                        .Area = 1
                        .Assegnata = True
                    Case Else
                        .Area = 0
                        .Assegnata = False
                End Select
                .Descrizione = ""
                ' The display order starts equal to the partition number.
                .Ordine = i
            End With
            Try
                mPartizioni.Add(LclPart, "P" & Format(LclPart.Numero, "00"))
            Catch ex As Exception

            End Try
            LclPart = Nothing
        Next
        '*************************************************************************************************************

        '*****************************************************************************************
        '                       Creazione numero max di moduli input possibili
        '*****************************************************************************************
        For i = 0 To NMAX_MODULI_INPUT
            ' The loop runs from 0 to NMAX_MODULI_INPUT inclusive, so it makes NMAX_MODULI_INPUT +
            ' 1 modules. The last index is reserved for the on-board input module that the lines
            ' below point to.
            LclModuloIN = New CModuloInOut(TipoModulo.INPUT, Me)
            With LclModuloIN
                .Numero = i
                ' The highest index is the on-board module. It is marked present and already read.
                ' All lower indexes are expansion slots that start absent and unread.
                If i = NMAX_MODULI_INPUT Then
                    .Nome = GetLocaleString(IDLingua, "str1066")
                    .Presente = True
                    .HasBeenRead = True
                Else
                    ' Expansion slots get a name only on DEFENDER. Other families keep whatever
                    ' name the constructor set.
                    Select Case GetFamigliaCentrale(ModelloCentrale)
                        Case PanelFamily.DEFENDER
                            .Nome = GetLocaleString(IDLingua, "str8118") & " " & Format(i, "0")
                    End Select
                    .Presente = False
                    .HasBeenRead = False
                End If
                .Descrizione = ""
                ' Every input module, expansion or on-board, starts with N_LINEE_ONBOARD lines.
                .NLinee = N_LINEE_ONBOARD
            End With
            Try
                ' The key is "I" plus two digits. The on-board module uses NMAX_MODULI_INPUT as
                ' its number, for example "I08" if that constant is 8.
                mModuliInput.Add(LclModuloIN, "I" & Format(LclModuloIN.Numero, "00"))
            Catch ex As Exception

            End Try
            LclModuloIN = Nothing
        Next
        '*****************************************************************************************
        '                       Creazione numero max di moduli output possibili
        '*****************************************************************************************

        Select Case GetFamigliaCentrale(ModelloCentrale)
            ' Output modules exist only for DEFENDER. For other families mModuliOutput receives
            ' nothing from this method.
            Case PanelFamily.DEFENDER
                For i = 0 To NMAX_MODULI_OUTPUT
                    LclModuloOUT = New CModuloInOut(TipoModulo.OUTPUT, Me)
                    With LclModuloOUT
                        .Numero = i
                        ' As with inputs, the top index NMAX_MODULI_OUTPUT is the on-board output
                        ' module, present with N_USCITE_ONBOARD outputs. The outputs below
                        ' reference it through ModuloUscite.
                        If i = NMAX_MODULI_OUTPUT Then
                            .Nome = GetLocaleString(IDLingua, "str1071")
                            .Presente = True
                            .NUscite = N_USCITE_ONBOARD
                            .HasBeenRead = True
                        Else
                            .Nome = GetLocaleString(IDLingua, "str8119") & " " & Format(i, "0")
                            .Presente = False
                            ' Expansion output modules start with 8 outputs, regardless of the
                            ' on-board count.
                            .NUscite = 8
                            .HasBeenRead = False
                        End If
                        .Descrizione = ""
                    End With
                    Try
                        mModuliOutput.Add(LclModuloOUT, "O" & Format(LclModuloOUT.Numero, "00"))
                    Catch ex As Exception

                    End Try
                    LclModuloOUT = Nothing
                Next
        End Select
        '*****************************************************************************************
        '                       Creazione numero max di linee possibili
        '*****************************************************************************************
        For i = 1 To NMAX_LINEE + 1

            ' CType to the class's own type is a no-op cast, so the line is bound to this panel
            ' instance.
            LclLinea = New CLinea(CType(Me, CCentrale))

            With LclLinea
                .Numero = i
                ' Partizione starts at 0, and the model-specific Select below overwrites it only
                ' for the low line numbers. Higher lines keep partition 0.
                .Partizione = 0
                ' The extra line sits on the on-board input module with Ingresso 0, is always
                ' defined and assigned, and is named with the fixed " 24h" suffix. Its TipoRFL is
                ' 0 on base models and 1 otherwise.
                If i = (NMAX_LINEE + 1) Then
                    .Area = 1
                    If Is_Base_Model(ModelloCentrale) Then
                        .TipoRFL = 0
                    Else
                        .TipoRFL = 1
                    End If
                    .Tipo = TipoLinea.LineaAllarme_Panico
                    .ModuloIngressi = NMAX_MODULI_INPUT
                    .Ingresso = 0
                    .Nome = GetLocaleString(IDLingua, "str1053") & " 24h"
                    .Descrizione = ""
                    .Definita = True
                    ' Assegnata copies Definita, so a defined line is also assigned from the
                    ' start. The ordinary branch does the same.
                    .Assegnata = .Definita
                Else
                    .ModuloIngressi = IIf(i <= N_LINEE_ONBOARD, NMAX_MODULI_INPUT, 0)
                    .Ingresso = IIf(i <= N_LINEE_ONBOARD, i, 255)
                    .Descrizione = ""
                    .Definita = IIf(i <= N_LINEE_ONBOARD, True, False)
                    .Assegnata = .Definita
                    ' The default name is taken after Numero and the module and input fields are
                    ' set, so GetDefaultName sees the final line number and model.
                    .Nome = .GetDefaultName(ModelloCentrale)
                    .Area = 1
                    If Has_4_Lines_Onboard(ModelloCentrale) Then
                        Select Case i
                            Case 1
                                .Tipo = 2
                                .Partizione = 1
                                .TipoRFL = TipoRFLinea.NC_VAR
                            Case 2
                                .Tipo = 0
                                .Partizione = 1
                                .TipoRFL = TipoRFLinea.NC_VAR
                            Case 3 To 4
                                .Tipo = 0
                                .Partizione = 2
                                .TipoRFL = TipoRFLinea.NC_VAR
                            Case Else
                                ' This Case Else gives the same TipoRFL on base and non-base
                                ' models, unlike the other branch, which checks Is_Base_Model.
                                .TipoRFL = TipoRFLinea.NC_NO_Tab
                        End Select
                    Else
                        Select Case i
                            Case 1
                                .Tipo = 2
                                .Partizione = 1
                                .TipoRFL = TipoRFLinea.NC_VAR
                            Case 2 To 4
                                .Tipo = 0
                                .Partizione = 1
                                .TipoRFL = TipoRFLinea.NC_VAR
                            Case 4 To 8
                                .Tipo = 0
                                .Partizione = 2
                                .TipoRFL = TipoRFLinea.NC_VAR
                            ' Lines past 8 keep the constructor's Tipo and partition 0. Only their
                            ' TipoRFL depends on the model.
                            Case Else
                                If Is_Base_Model(ModelloCentrale) Then
                                    .TipoRFL = TipoRFLinea.NC_NO_Tab
                                Else
                                    .TipoRFL = TipoRFLinea.NO_NO_RFL
                                End If
                        End Select
                    End If
                End If

            End With

            Try
                ' The key is "L" plus two digits. The extra line NMAX_LINEE + 1 gets the same
                ' prefix, for example "L65" when NMAX_LINEE is 64.
                mLinee.Add(LclLinea, "L" & Format(LclLinea.Numero, "00"))
            Catch ex As Exception

            End Try
            LclLinea = Nothing
        Next


        '*****************************************************************************************
        '                       Creazione numero max di uscite possibili
        '*****************************************************************************************
        Select Case GetFamigliaCentrale(ModelloCentrale)
            ' Outputs are created only for DEFENDER. The first loop makes the NMAX_USCITE physical
            ' outputs, and the second adds a further block after them.
            Case PanelFamily.DEFENDER
                For i = 1 To NMAX_USCITE
                    LclUscita = New CUscita(Me)
                    With LclUscita
                        .Numero = i
                        .Nome = .GetDefaultName(ModelloCentrale)
                        ' Outputs up to N_USCITE_ONBOARD point at the on-board output module with
                        ' terminal equal to their number. Later outputs get module 0 and terminal
                        ' 255, the same scheme the lines use for inputs.
                        .ModuloUscite = IIf(i <= N_USCITE_ONBOARD, NMAX_MODULI_OUTPUT, 0)
                        .Morsetto = IIf(i <= N_USCITE_ONBOARD, i, 255)
                        ' The event tables are zeroed first: 8 line-event entries and 16
                        ' output-event entries. The LetEventiUscita calls below then add to a
                        ' known empty state. Skipping this would leave whatever the constructor
                        ' put there.
                        For j = 0 To 15
                            If (j < 8) Then .EvLinee(j) = 0
                            .EventiUscita(j) = 0
                        Next
                        ' Outputs 1 to 6 each get a fixed type, security flag, state and event
                        ' list. Outputs 1 and 2 receive the same seven event codes, listed in a
                        ' different order.
                        Select Case i
                            Case 1
                                .Tipo = 0
                                .Stato = 0
                                .Sicurezza = 1
                                ' Each event code is passed as a two-character string, a code
                                ' character followed by Chr(0), with the same True and 0 arguments
                                ' on every call.
                                .LetEventiUscita(Chr(193) & Chr(0), True, 0)
                                .LetEventiUscita(Chr(195) & Chr(0), True, 0)
                                .LetEventiUscita(Chr(194) & Chr(0), True, 0)
                                .LetEventiUscita(Chr(145) & Chr(0), True, 0)
                                .LetEventiUscita(Chr(146) & Chr(0), True, 0)
                                .LetEventiUscita(Chr(152) & Chr(0), True, 0)
                                .LetEventiUscita(Chr(181) & Chr(0), True, 0)
                            Case 2
                                .Tipo = 2
                                .Stato = 0
                                .Sicurezza = 0
                                .LetEventiUscita(Chr(145) & Chr(0), True, 0)
                                .LetEventiUscita(Chr(146) & Chr(0), True, 0)
                                .LetEventiUscita(Chr(152) & Chr(0), True, 0)
                                .LetEventiUscita(Chr(193) & Chr(0), True, 0)
                                .LetEventiUscita(Chr(195) & Chr(0), True, 0)
                                .LetEventiUscita(Chr(194) & Chr(0), True, 0)
                                .LetEventiUscita(Chr(181) & Chr(0), True, 0)
                            Case 3
                                .Tipo = 2
                                .Sicurezza = 0
                                .Stato = 1
                                ' Inside this With block, Me.LclUscita is the same object as the
                                ' With target, so these calls act on the output being built.
                                Me.LclUscita.LetEventiUscita(Chr(12) & Chr(0), True, 0)
                            Case 4
                                .Tipo = 2
                                .Sicurezza = 0
                                .Stato = 1
                                Me.LclUscita.LetEventiUscita(Chr(61) & Chr(0), True, 0)
                                Me.LclUscita.LetEventiUscita(Chr(62) & Chr(0), True, 0)
                            Case 5
                                .Tipo = 2
                                .Sicurezza = 0
                                .Stato = 1
                                Me.LclUscita.LetEventiUscita(Chr(15) & Chr(0), True, 0)
                                Me.LclUscita.LetEventiUscita(Chr(2) & Chr(0), True, 0)
                            Case 6
                                .Tipo = 2
                                .Sicurezza = 0
                                .Stato = 0
                                Me.LclUscita.LetEventiUscita(Chr(132) & Chr(0), True, 0)
                                Me.LclUscita.LetEventiUscita(Chr(133) & Chr(0), True, 0)
                                Me.LclUscita.LetEventiUscita(Chr(139) & Chr(0), True, 0)
                                Me.LclUscita.LetEventiUscita(Chr(169) & Chr(0), True, 0)
                                Me.LclUscita.LetEventiUscita(Chr(168) & Chr(0), True, 0)
                            Case Else
                                ' For i of 7 or more, Morsetto is either i or 255, so neither 0
                                ' nor 1 occurs and this expression yields OpenCollector.
                                .Tipo = IIf(.Morsetto = 0 Or .Morsetto = 1, TipoUscita.Relè, TipoUscita.OpenCollector)
                                .Sicurezza = 0
                                .Stato = 1
                        End Select
                        .Descrizione = ""
                        ' This uses the same rule as areas. If mConnessa is set, nothing is
                        ' defined; otherwise only the on-board outputs are. For example, output 2
                        ' offline with at least 2 on-board outputs becomes defined.
                        .Definita = IIf(mConnessa, False, IIf(i <= N_USCITE_ONBOARD, True, False))
                        .Assegnata = False
                        .Area = 1
                        ' Every physical output gets the same Durata of 180 and area 1. Assegnata
                        ' is always False here, unlike lines and partitions.
                        .Durata = 180
                    End With

                    Try
                        ' The key is "U" plus two digits; numbers of 100 or more produce three
                        ' digits.
                        mUscite.Add(LclUscita, "U" & Format(LclUscita.Numero, "00"))
                    Catch ex As Exception

                    End Try
                    LclUscita = Nothing

                Next

                ' This adds NMAX_TASTIERE * 4 further outputs numbered straight after NMAX_USCITE.
                ' For example, with NMAX_USCITE 32 and 4 keypads, they run from 33 to 48. They
                ' share the "U" key space with the physical outputs.
                For i = NMAX_USCITE + 1 To NMAX_USCITE + NMAX_TASTIERE * 4
                    LclUscita = New CUscita(Me)
                    With LclUscita
                        .Numero = i
                        ' These entries have no module and terminal 255, are never defined, and
                        ' get no Nome, Tipo or Durata here. Those fields keep the constructor's
                        ' values.
                        .ModuloUscite = 0
                        .Morsetto = 255
                        .Sicurezza = 0
                        .Stato = 1
                        For j = 0 To 15
                            If (j < 8) Then .EvLinee(j) = 0
                            .EventiUscita(j) = 0
                        Next
                        .Descrizione = ""
                        .Definita = False
                        .Area = 1
                    End With
                    Try
                        mUscite.Add(LclUscita, "U" & Format(LclUscita.Numero, "00"))
                    Catch ex As Exception

                    End Try
                    LclUscita = Nothing
                Next

        End Select

        '*****************************************************************************************
        '                       Creazione numero max di tastiere possibili
        '*****************************************************************************************
        For i = 0 To NMAX_TASTIERE - 1
            LclTastiera = New CTastiera(Me)
            With LclTastiera
                .Numero = i
                .HasBeenRead = False
                .Contrasto = 4
                .Nome = GetLocaleString(IDLingua, "str1072") & " " & Format(i, "0")
                .TempoIlluminazione = 1
                .Descrizione = ""
                ' Only keypad 0 on models with a built-in keyboard starts present, read and with
                ' Buzzer 30. Every other keypad, and every keypad on other models, starts absent
                ' with HasBeenRead left False.
                If Has_Keyboard_Onboard(ModelloCentrale) Then
                    If i = 0 Then
                        .Presente = True
                        .Buzzer = 30
                        .HasBeenRead = True
                    Else
                        .Presente = False
                    End If
                Else
                    .Presente = False
                End If
                ' Each keypad gets NMAX_INPUT_TASTIERA inputs and module 0, whether present or
                ' not.
                .NLinee = NMAX_INPUT_TASTIERA
                .Escluso = False
                .ModuloIngressi = 0
            End With
            Try
                mTastiere.Add(LclTastiera, "T" & Format(LclTastiera.Numero, "00"))
            Catch ex As Exception

            End Try
            LclTastiera = Nothing
        Next

        '*****************************************************************************************
        '                       Creazione numero max di INSERITORI possibili
        '*****************************************************************************************
        For i = 0 To NMAX_INSERITORI - 1
            LclInseritore = New CInseritore(Me)
            With LclInseritore
                .Numero = i
                .Nome = GetLocaleString(IDLingua, "str1073") & " " & Format(i, "0")
                .Descrizione = ""
                .Presente = False
                .Area = 1
                .HasBeenRead = False
            End With
            Try
                ' The key prefix comes from the object's own IDChar instead of a literal letter,
                ' followed by the two-digit number.
                mInseritori.Add(LclInseritore, LclInseritore.IDChar & Format(LclInseritore.Numero, "00"))
            Catch ex As Exception

            End Try
            LclInseritore = Nothing

        Next

        '*****************************************************************************************
        '                       Creazione numero max di MODULI AUDIO possibili
        '*****************************************************************************************
        For i = 0 To NMAX_AUDIO - 1
            LclModuloAudio = New CMicrofono(Me)
            With LclModuloAudio
                .Numero = i
                ' Audio module names pad the number to two digits, for example "<word> 03".
                ' Keypads and inserters use one digit.
                .Nome = GetLocaleString(IDLingua, "str1088") & " " & Format(i, "00")
                .Descrizione = ""
                .Presente = False
                ' Audio modules start in area 0, while most other objects here start in area 1.
                .Area = 0
                .HasBeenRead = False
            End With
            Try
                mModuliAudio.Add(LclModuloAudio, LclModuloAudio.IDChar & Format(LclModuloAudio.Numero, "00"))
            Catch ex As Exception

            End Try
            LclModuloAudio = Nothing
        Next


        ' The user table is built only for DEFENDER.
        Select Case GetFamigliaCentrale(ModelloCentrale)
            Case PanelFamily.DEFENDER

                '*****************************************************************************************
                '                           Creazione numero max di UTENTI possibili
                '*****************************************************************************************
                For i = 1 To NMAX_UTENTI
                    LclUtente = New CUtente(Me)
                    With LclUtente
                        .Numero = i
                        .Nome = GetLocaleString(IDLingua, "str1289") & " " & Format(i, "00")
                        .Descrizione = GetLocaleString(IDLingua, "str1289") & " " & CStr(i)
                        .Attivo = False
                        .Area = 1
                        .Tipo = TipoSblocco.Codice
                        .Abilitato = 0
                        ' The code is seven bytes of 255 built from a seven-character string. User
                        ' 1 below overwrites it with a shorter default code.
                        .Codice = StringToBytesArray(New String(Chr(255), 7))
                        .MaskAttivazioni = 0
                        .MaskDisattivazioni = 0
                        .NAttParziali = 0
                        .NAttParzialiDTMF = 0
                        .NUsciteRem = 0
                        .Festivi = 0
                        .Scadenza = 0
                        ' This date has no time part, so its Hour and Minute are both 0. The start
                        ' and end times below therefore all become 00:00.
                        Dim dt As New Date(2008, 1, 1)
                        .GiornoScadenza = CByte(dt.Day)
                        .MeseScadenza = CByte(dt.Month)
                        .AnnoScadenza = dt.Year
                        .GiornoScadenzaInizio = CByte(dt.Day)
                        .MeseScadenzaInizio = CByte(dt.Month)
                        .AnnoScadenzaInizio = dt.Year
                        .AbiSet = 255
                        .Validità = 0 'non utilizzato
                        .OraInizio = dt.Hour
                        .MinutiInizio = dt.Minute
                        .OraFine = dt.Hour
                        .MinutiFine = dt.Minute
                        .ResettaEventi = &HF 'tutti gli eventi bistabili sono resettabili
                        ' The Abi and PartizioniDisinseribili arrays are filled from index 1 to
                        ' 12, so they must have upper bounds of at least 12. UsciteControllabili
                        ' likewise needs NMAX_USCITE_MANUALI.
                        For j = 1 To 12
                            .Abi(j) = 255
                            .PartizioniDisinseribili(j) = &HFF

                        Next
                        For j = 1 To Costanti.NMAX_USCITE_MANUALI
                            .UsciteControllabili(j) = &HFF
                        Next
                        ' User 1 is the only one that starts active. It gets a default code,
                        ' Abi(1) cleared to 0, activation mask bit 1 set and its own localized
                        ' name. Every other user keeps the inactive defaults above.
                        If .Numero = 1 Then
                            .Codice = StringToBytesArray("9876")
                            .Attivo = True
                            .Abi(1) = 0
                            .MaskAttivazioni = 1
                            .MaskDisattivazioni = 0
                            .Nome = GetLocaleString(IDLingua, "str9248")
                        End If
                    End With
                    Try
                        mUtenti.Add(LclUtente, "XU" & Format(LclUtente.Numero, "00"))
                    Catch ex As Exception

                    End Try
                    LclInseritore = Nothing
                Next
        End Select


        '*****************************************************************************************
        '                           Creazione utenti protocollo
        '*****************************************************************************************
        Dim k As Short
        ' Two extra DEFENDER users are created past the normal table: k = 1 is the master and k =
        ' 2 is the installer.
        Select Case GetFamigliaCentrale(ModelloCentrale)
            Case PanelFamily.DEFENDER
                For k = 1 To 2

                    LclUtente = New CUtente(Me)
                    With LclUtente
                        ' The number is offset past NMAX_UTENTI_PROTOCOLLO, so the two are
                        ' numbered NMAX_UTENTI_PROTOCOLLO + 1 and + 2. The trailing comment ties
                        ' this to tree navigation.
                        .Numero = NMAX_UTENTI_PROTOCOLLO + k 'navigazione x l'albero
                        .NAttParziali = 0
                        Select Case k
                            Case 1
                                .Nome = GetLocaleString(IDLingua, "str1307") 'master
                                .Descrizione = GetLocaleString(IDLingua, "str1289") & " " & GetLocaleString(IDLingua, "str1307")
                                .Area = 1
                                .Tipo = Utente.TipoSblocco.CodiceMasterTotale
                                .Attivo = True
                                .NAttParziali = 2
                                .NAttParzialiDTMF = 2
                                ' Both codes are padded to seven bytes with Chr(255). Base models
                                ' use a four-digit code plus three pad bytes; other models use a
                                ' six-digit code plus one.
                                If Is_Base_Model(ModelloCentrale) Then
                                    .Codice = StringToBytesArray(Format(1234, "0000") & New String(Chr(255), 3))
                                Else
                                    .Codice = StringToBytesArray(Format(111111, "000000") & Chr(255))
                                End If
                                ' LclStr is a class-level field used as the collection key below.
                                ' Both k values set it, so the Add always gets a key: "XM1" for
                                ' the master and "XTI" for the installer.
                                LclStr = "XM" & Format(k, "0")
                            Case 2
                                .Nome = GetLocaleString(IDLingua, "str1305") 'installatore
                                .Descrizione = GetLocaleString(IDLingua, "str1289") & " " & GetLocaleString(IDLingua, "str1305")
                                .Area = 1
                                .Tipo = Utente.TipoSblocco.CodiceInstallatore
                                If Is_Base_Model(ModelloCentrale) Then
                                    .Codice = StringToBytesArray(Format(4321, "0000") & New String(Chr(255), 3))
                                Else
                                    .Codice = StringToBytesArray(Format(000000, "000000") & Chr(255))
                                End If
                                LclStr = "XTI"
                                .Attivo = True

                        End Select
                        ' Unlike the ordinary users, both protocol users get Abilitato 1. Only the
                        ' master sets partial arming counts, to 2.
                        .Abilitato = 1
                        .MaskAttivazioni = 0
                        .MaskDisattivazioni = 0
                        .Festivi = 0
                        .Scadenza = 0
                        ' As in the user loop, this midnight date sets all start and end times to
                        ' 0. No start-of-validity date is set for these two users.
                        Dim dt As New Date(2008, 1, 1)
                        .GiornoScadenza = CByte(dt.Day)
                        .MeseScadenza = CByte(dt.Month)
                        .AnnoScadenza = dt.Year
                        .Validità = 0 'non utilizzato
                        .OraInizio = dt.Hour
                        .MinutiInizio = dt.Minute
                        .OraFine = dt.Hour
                        .MinutiFine = dt.Minute
                        For j = 1 To 12
                            .Abi(j) = 255
                            .PartizioniDisinseribili(j) = &HFF
                        Next
                        For j = 1 To Costanti.NMAX_USCITE_MANUALI
                            .UsciteControllabili(j) = &HFF
                        Next
                    End With
                    Try
                        mUtenti.Add(LclUtente, LclStr)
                    Catch ex As Exception

                    End Try
                    LclInseritore = Nothing
                Next


        End Select

        '*****************************************************************************************
        '                     Creazione di un programmatore orario
        '*****************************************************************************************
        With mProgrammatoreOrario
            ' The panel clock object is seeded with the daylight-saving and standard-time change
            ' dates from modCE64 and with the current time.
            .DataOraLegale = modCE64.DataOraLegale
            .DataOraSolare = modCE64.DataOraSolare()
            .DataOraCentrale = Now
        End With

        '*****************************************************************************************
        '                     Creazione numero max di FESTE possibili
        '*****************************************************************************************
        For i = 0 To NMAX_FESTE - 1
            LclFesta = New CFeste(Me)
            With LclFesta
                .Numero = i + 1
                .Presente = 1
                ' The first ten slots (i = 0 to 9) get fixed day and month values and stay
                ' present. Every slot past those gets one placeholder day and month with Presente
                ' 0.
                Select Case i
                    Case 0
                        .Giorno = 1
                        .Mese = 1
                    Case 1
                        .Giorno = 6
                        .Mese = 1
                    Case 2
                        .Giorno = 25
                        .Mese = 4
                    Case 3
                        .Giorno = 1
                        .Mese = 5
                    Case 4
                        .Giorno = 2
                        .Mese = 6
                    Case 5
                        .Giorno = 15
                        .Mese = 8
                    Case 6
                        .Giorno = 1
                        .Mese = 11
                    Case 7
                        .Giorno = 8
                        .Mese = 12
                    Case 8
                        .Giorno = 25
                        .Mese = 12
                    Case 9
                        .Giorno = 26
                        .Mese = 12
                    Case Else
                        .Giorno = 31
                        .Mese = 12
                        .Presente = 0
                End Select
                ' Every holiday gets the same Anno value, whether present or not.
                .Anno = 9999
            End With
            Try
                mFeste.Add(LclFesta, "F" & Format(LclFesta.Numero, "00"))
            Catch ex As Exception

            End Try
            LclFesta = Nothing
        Next

        ' Actions are made for every area: NMAX_AREE times NMAX_AZIONI entries in all.
        For j = 1 To NMAX_AREE

            For i = 1 To NMAX_AZIONI
                LclAzione = New CAzione(Me)
                With LclAzione
                    .Numero = i
                    .Area = j
                    .Nome = GetLocaleString(IDLingua, "str1343") & " " & i
                    ' This Select is on the panel family, and DEFENDER is the only case, so other
                    ' families skip the schedule fields entirely.
                    Select Case GetFamigliaCentrale(ModelloCentrale)
                        ' Only DEFENDER sets the schedule fields. Other families keep the
                        ' constructor's values.
                        Case PanelFamily.DEFENDER
                            .Settimana = 255
                            .AnnoInizio = 2008
                            .AnnoFine = 2060
                            .GiornoInizio = 1
                            .MeseInizio = 1
                            .GiornoFine = 31
                            .MeseFine = 12
                            .OraAzione = 8
                            .MinAzione = 0
                            .ParAzione = 25
                    End Select
                    ' TipoProg, Tipo and Definita are reset for every family, so every action
                    ' starts undefined.
                    .TipoProg = 0
                    .Tipo = 0
                    .Definita = False
                End With
                Try
                    ' The key joins a one-digit area and a two-digit action. For example, area 2
                    ' action 5 gives "Z205". Areas of 10 or more produce a longer key.
                    mAzioni.Add(LclAzione, "Z" & Format(j, "0") & Format(i, "00"))
                Catch ex As Exception

                End Try
                LclAzione = Nothing
            Next

        Next

        '*****************************************************************************************
        '                       Creazione numero max di chiavi elettroniche
        '*****************************************************************************************
        For i = 1 To NMAX_CHIAVI_EL
            lclTag = New CTags(Me)
            With lclTag
                .Numero = i
                ' The code is built by appending Chr(255) four times, giving four 255 characters.
                ' Utente 255 marks the tag as not linked to any user index.
                .Codice = ""
                For j = 1 To 4
                    .Codice = .Codice & Chr(255)
                Next
                .Utente = 255
            End With
            Try
                mTags.Add(lclTag, "E" & Format(lclTag.Numero, "00"))
            Catch ex As Exception

            End Try
            lclTag = Nothing
        Next
        '*****************************************************************************************
        '                       Creazione numero max di serial number elettroniche
        '*****************************************************************************************
        For i = 1 To NMAX_SERIALS
            ' Each serial starts with all four bytes at 255, keyed "Q" plus two digits.
            lclserials = New CSerials(Me)
            With lclserials
                .Numero = i
                .Byte1 = 255
                .Byte2 = 255
                .Byte3 = 255
                .Byte4 = 255
            End With
            Try
                mSerials.Add(lclserials, "Q" & Format(lclserials.Numero, "00"))
            Catch ex As Exception

            End Try
            lclserials = Nothing
        Next
        ' Wireless modules and dialler settings are filled only for DEFENDER.
        Select Case GetFamigliaCentrale(ModelloCentrale)
            Case PanelFamily.DEFENDER

                '********************************************************************************************
                '                                 creazione moduli wireless
                '********************************************************************************************


                '*****************************************************************************************
                '                       Creazione numero max di moduli wireless possibili
                '*****************************************************************************************
                For i = 0 To NMAX_MPE - 1
                    ' Slot 0 becomes an internal combined input and output module only on models
                    ' with built-in wireless. Every other slot, including slot 0 on other models,
                    ' gets an absent external placeholder.
                    If i = 0 And Has_Wireless_Onboard(ModelloCentrale) Then
                        Dim wb As New CModuloWL(Me)
                        With wb
                            .Numero = i
                            .Tipo = 2 'input e output

                            .Nome = GetLocaleString(IDLingua, "str9152")
                            .Descrizione = ""
                            .Presente = True
                            .Escluso = False
                            .Modello = 1
                            .InternalModule = True
                            .HasBeenRead = True
                        End With
                        ' Both module types go into mModPro under their own IDChar prefix plus the
                        ' two-digit number. These two Add calls have no Try, so an exception here
                        ' leaves the method.
                        mModPro.Add(wb, wb.IDChar & wb.Numero.ToString("00"))
                    Else
                        LclModuloEsterno = New CModuloEsterno(Me)
                        With LclModuloEsterno
                            .Numero = i
                            ' The placeholder name is the module's default name plus a space and
                            ' the slot number.
                            .Nome = .GetDafaultModuleName & " " & CStr(i)
                            .Descrizione = ""
                            .Presente = False
                            .Escluso = False
                            ' External slots start as TipoModuloP_W.NonPresente, which matches
                            ' Presente False.
                            .Tipo = Costanti.TipoModuloP_W.NonPresente
                            .HasBeenRead = False
                        End With
                        mModPro.Add(LclModuloEsterno, LclModuloEsterno.IDChar & LclModuloEsterno.Numero.ToString("00"))
                        LclModuloEsterno = Nothing
                    End If
                Next

                '*****************************************************************************************
                '                     Creazione centrale numerica
                '*****************************************************************************************
                With mDialler
                    ' The dialler settings are fixed numbers. All eight Connessioni entries start
                    ' at 255, and ReportLine 1 to 3 and Numero are set to constant values.
                    .Prefisso = 32
                    .IndCentrale = 1
                    .NumeroSicurezza = ""
                    .Connessioni(1) = 255
                    .Connessioni(2) = 255
                    .Connessioni(3) = 255
                    .Connessioni(4) = 255
                    .Connessioni(5) = 255
                    .Connessioni(6) = 255
                    .Connessioni(7) = 255
                    .Connessioni(8) = 255
                    .ReportLine(1) = 134
                    .ReportLine(2) = 50
                    .ReportLine(3) = 48
                    .Numero = 255

                End With
        End Select
    End Sub

End Class
