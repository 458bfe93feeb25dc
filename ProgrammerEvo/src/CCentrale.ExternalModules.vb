' Reads module data from binary driver files, keeps the collection of external modules, binds
' input lines and outputs to module terminals, and defines fixed-layout records for programmer and
' panel data. Each file reader gets a file number from FreeFile and stores the header values in
' the shared NumRK and CodOp fields. It then reads its payload at fixed 1-based byte positions.
' Serials use one key scheme in both LeggiSerialsModNP and GetSerial: index + 1 + family * 22. A
' type change goes through ChangeMPEType, which clears dependent data before it replaces the
' instance. The edit flag and the CRC-modified bitmaps are passed on to every module in mModPro.
Imports System.Runtime.InteropServices

Partial Class CCentrale

    ''' <summary>
    ''' Legge la versione di un modulo esterno dal file del driver
    ''' </summary>
    ''' <param name="NomeFile">File file-system "lettore" RK dei dati</param>
    ''' <param name="Indirizzo">numero del modulo</param>
    ''' <returns>codice morsetto letto, 255 se non letto</returns>
    Public Function AggiornaModProDaCentrale(NomeFile As String, Indirizzo As Byte) As Byte
        ' In binary mode the FileGet positions are 1-based byte offsets. The header goes to
        ' positions 1 and 3, the terminal code to 4 and the version to 5. The bytes after the
        ' header are read only when GetMPE finds a module with number Indirizzo, and only then is
        ' the version stored on it. If no module matches, the function returns 255.
        Dim FT As CModuloEsterno
        Dim FF As Short
        Dim versione As Byte
        Dim codiceMorsetto As Byte = 255
        ' FreeFile hands out the next unused file number, so this read does not collide with other
        ' open files; FileClose below releases the number.
        FF = CShort(FreeFile())
        FileOpen(FF, NomeFile, OpenMode.Binary)
        If Err.Number = 0 Then
            ' NumRK and CodOp are class fields, so every reader in this class overwrites the
            ' values left by the previous read.
            FileGet(FF, NumRK, 1)
            FileGet(FF, CodOp, 3)
            FT = GetMPE(Indirizzo)
            If FT IsNot Nothing Then
                FileGet(FF, codiceMorsetto, 4)
                FileGet(FF, versione, 5)
                modCE64.fmainform.ADebug("Versione=" & CStr(versione))
                FT.Versione = versione
            End If
        End If
        FileClose(FF)
        Return codiceMorsetto
    End Function

    ''' <summary>
    ''' Legge CRC di uno dei sottosistemi -- SOLO MODULI escluse dalle altre famiglie
    ''' </summary>
    ''' <param name="nomefile">File file-system "lettore" RK dei dati</param>
    ''' <param name="index">indice apparato (per inseritori, Modem, scheda GSM e LAN)</param>
    ''' <param name="family">famiglia apparato</param>
    ''' <param name="group">gruppo all'interno della famiglia</param>
    ''' <returns>array di byte CRC letto</returns>
    ''' <remarks>uscita già pronta per la scrittura o la copia nelle strutture interne</remarks>
    Public Function LeggiCRC_B(ByRef nomefile As String, index As Integer, family As Integer, group As Integer) As Byte()
        ' Reads a fixed 48-byte CRC block that starts at byte position 4, right after the header.
        ' FileGet fills the whole fixed-size array, so the declared bound ret(47) sets the block
        ' length. The block is returned inside a 106-byte buffer, the same size LeggiCRCModuloMPE
        ' returns, and its last 58 bytes stay zero.
        Dim ret(47) As Byte
        Dim FF As Short = CShort(FreeFile())
        Dim newRet(105) As Byte
        FileOpen(FF, nomefile, OpenMode.Binary)

        FileGet(FF, NumRK, 1)
        FileGet(FF, CodOp, 3)

        FileGet(FF, ret, 4)
        DumpCRC(ret)
        Array.Clear(newRet, 0, newRet.Length)
        Array.Copy(ret, newRet, ret.Length)
        FileClose(FF)
        Return newRet
    End Function
    ''' <summary>
    ''' metodo di lettura dei CRC dei MODULI
    ''' </summary>
    ''' <returns>array CRC modPro</returns>
    Public Function LeggiCRCModuloMPE() As Byte()
        ' Always reads the file CRC.dat under NEW_DRV_PATH instead of a name from the caller.
        ' After the header it copies NumRK - 1 bytes, one FileGet per byte, from position 4 onward
        ' into data(0), data(1) and so on. For NumRK = 10 the loop runs ret = 0..8 and reads
        ' positions 4..12. Bytes past that count stay zero.
        Dim ret As Byte
        Dim FF As Short
        Dim tmp As Byte
        Dim data(105) As Byte
        Dim mPrtDestFileName As String

        Array.Clear(data, 0, data.Length)
        FF = CShort(FreeFile())
        mPrtDestFileName = NEW_DRV_PATH + "CRC.dat"
        FileOpen(FF, mPrtDestFileName, OpenMode.Binary)

        FileGet(FF, NumRK, 1)
        FileGet(FF, CodOp, 3)

        ' NumRK must be between 2 and 107. Below 2, CByte(NumRK - 2) raises an OverflowException.
        ' Above 107, ret would index past data(105).
        Dim offset As Byte = 4
        'Solo per la letture di serials di tastiere e telecomandi
        For ret = 0 To CByte(NumRK - 2)
            FileGet(FF, tmp, CShort(ret + offset))
            data(ret) = tmp

        Next

        FileClose(FF)
        Return data
    End Function

    ''' <summary>
    ''' legge i serial dei soli moduli nella sezione "inserimenti-programmazzioni de minuta NEW GENERATION"
    ''' </summary>
    ''' <param name="nomefile"> file relativo per lettura multiset</param>
    ''' <param name="index">indice nelle strutture intern</param>
    ''' <param name="family">famiglia da leggere</param>
    ''' <remarks>pronto per la copia degli stessi nelle strutture interne senza ulteriori conversioni</remarks>
    Public Function LeggiSerialsModNP(ByRef nomefile As String, index As Integer, family As Integer, group As Integer) As Boolean
        ' Reads serials as four-byte groups that follow a five-byte header: the header fields,
        ' then the terminal code at 4 and the version at 5. Each group is written into an existing
        ' CSerials object. No entry is created here, so a key with no object just skips its group.
        ' The terminal code read from the file picks the block of 22 keys, the same layout
        ' GetSerial reads. The function returns True whenever it runs to the end.
        Dim mSer As CSerials = Nothing
        Dim FF As Short = CShort(FreeFile())
        Dim cnt As Short
        Dim cnt1 As Short

        Dim tmp As Byte

        Dim _codiceMorsetto As Byte
        Dim _versione As Byte


        FileOpen(FF, nomefile, OpenMode.Binary)

        FileGet(FF, NumRK, 1)
        FileGet(FF, CodOp, 3)

        FileGet(FF, _codiceMorsetto, 4)
        FileGet(FF, _versione, 5)         ' in fase di upload deve essere minore di _VersioneProgrammer

        'Comunque sia andata, abbiamo letto i serials
        Dim offset As Short
        offset = 6  ' Prima c'era 5 e c'ere un bug perchè taglio l'ultimo serial
        ' cnt steps by 4 up to NumRK - 4, which gives NumRK \ 4 groups; with NumRK below 4 the
        ' body never runs. Example: NumRK = 12 and terminal code 1 read positions 6-9, 10-13 and
        ' 14-17 into keys 23, 24 and 25.
        For cnt = 0 To NumRK - 4 Step 4
            cnt1 = CShort(cnt \ 4)
            mSer = mSerials(cnt1 + 1 + (_codiceMorsetto * 22))
            If mSer IsNot Nothing Then
                FileGet(FF, tmp, cnt + offset)
                mSer.Byte1 = tmp

                FileGet(FF, tmp, cnt + offset + 1)
                mSer.Byte2 = tmp

                FileGet(FF, tmp, cnt + offset + 2)
                mSer.Byte3 = tmp

                FileGet(FF, tmp, cnt + offset + 3)
                mSer.Byte4 = tmp

            End If
            mSer = Nothing
        Next
        FileClose(FF)
        Return True
    End Function

    ''' <summary>
    ''' Flag per definire se la centrale attiva può essere editata
    ''' Con la connessione via seriale classic PC la editazione è prevista 
    ''' Solo in casi di standalone o in test
    ''' </summary>
    Public Property EditEnabled() As Boolean
        Get
            Return bEditEnabled
        End Get
        Set(ByVal Value As Boolean)
            ' The setter pushes the same value to each module currently in mModPro. AzzeraCRC
            ' checks only the panel's own bEditEnabled.
            bEditEnabled = Value
            Dim FT As CModuloEsterno
            For Each FT In mModPro
                FT.EditEnabled = Value
            Next
        End Set
    End Property
    ''' <summary>
    ''' Simple flag stored in bIsEvoPlant; setting it has no other effect in this class.
    ''' </summary>
    Public Property IsEvoPlant() As Boolean
        Get
            Return bIsEvoPlant
        End Get
        Set(ByVal Value As Boolean)
            bIsEvoPlant = Value
        End Set
    End Property
    ''' <summary>
    ''' Marks the CRC at offset pos as modified, but only while editing is enabled. The bit index is
    ''' CInt(pos / 2), which uses floating division and banker's rounding. So pos 4 gives bit 2, pos
    ''' 5 (2.5) gives bit 2, and pos 7 (3.5) gives bit 4.
    ''' </summary>
    Public Sub AzzeraCRC(pos As Integer)
        If bEditEnabled Then
            mDialler.CRCModificato.SetBit(CInt(pos / 2))
        End If
    End Sub
    ''' <summary>
    ''' Reads the bit that AzzeraCRC sets, with the same division and rounding, so both must be
    ''' given offsets of the same kind.
    ''' </summary>
    Public Function IsCRCModificato(pos As Integer) As Boolean
        If mDialler.CRCModificato.IsBitSet(CInt(pos / 2)) Then
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' True when the CRC bytes differ from CodiceCRC at offset, or when that offset is flagged as
    ''' modified. Or does not short-circuit, so IsCRCModificato runs even when the comparison has
    ''' already failed.
    ''' </summary>
    Public Function IsDifferentOrModified(ByRef crc() As Byte, offset As Integer) As Boolean
        If Not modCE64.IsSameCRC(crc, CodiceCRC, offset) Or IsCRCModificato(offset) Then
            Return True
        End If
        Return False
    End Function
    ''' <summary>
    ''' Resets the panel's CRC-modified bitmap, then asks each module in mModPro to reset its own.
    ''' </summary>
    Public Sub ClearCRCModificato()
        Dim CM As CModuloEsterno
        mDialler.CRCModificato.clear()
        For Each CM In mModPro
            CM.ClearCRCModificato()
        Next
    End Sub

    ''' <summary>
    ''' Restituisce il modulo esterno con quel numero
    ''' </summary>
    ''' <param name="numero">numero modulo (0-21)</param>
    ''' <returns>
    ''' CModuloEsterno (Nothing se la il numero non esiste)
    ''' </returns>
    Public Function GetMPE(numero As Integer) As CModuloEsterno
        ' Linear search that returns the first module whose Numero matches. The typed For Each
        ' requires every item in mModPro to be a CModuloEsterno.
        For Each FT As CModuloEsterno In mModPro
            If FT.Numero = numero Then
                Return FT
            End If
        Next FT
        Return Nothing
    End Function
    ''' <summary>
    ''' Same first-match linear search over mInseritori; returns Nothing when no inserter has that
    ''' number.
    ''' </summary>
    Public Function GetInseritore(numero As Integer) As CInseritore
        For Each FT As CInseritore In mInseritori
            If FT.Numero = numero Then
                Return FT
            End If
        Next FT
        Return Nothing
    End Function

    ''' <summary>
    ''' Rimuove il MPE con il numero dato
    ''' </summary>
    ''' <param name="numero">numero moduolo 0-21</param>
    Public Sub RemoveMPE(numero As Integer)
        ' mModPro is indexed from 1 to Count. Only the first module with the number is removed,
        ' and the loop stops at once, so it never visits the shifted indexes. An unknown number
        ' leaves the collection as it was.
        Dim FT As CModuloEsterno
        Dim i As Integer

        For i = 1 To mModPro.Count
            FT = CType(mModPro(i), CModuloEsterno)
            If FT.Numero = numero Then
                mModPro.Remove(i)
                Exit For
            End If
        Next

    End Sub

    ''' <summary>
    ''' Aggiunge nuovo MPE alla collection
    ''' </summary>
    ''' <param name="Tipo">Tipo (modulo) -- modPRO -- to create</param>
    ''' <param name="Numero">moduolo come dall'oggetto modulo esterno</param>
    Public Sub AddNewMPE(Tipo As Integer, Numero As Integer)

        ' Types 0, 1 and 4 all become CCTBUS, 3 becomes CModuloLAN and 2 becomes CModuloWL. Any
        ' other type adds nothing. Each module is stored under "W" plus its number padded to two
        ' digits, so Numero 7 gives "W07". ChangeMPEType uses the same key when it re-adds a
        ' module.
        Select Case Tipo
            Case 0, 1, 4
                Dim t As New CCTBUS(Me)
                t.Tipo = CByte(Tipo)
                t.Numero = CByte(Numero)
                mModPro.Add(t, "W" & Numero.ToString("00"))
            Case 3
                Dim t As New CModuloLAN(Me)
                t.Tipo = CByte(Tipo)
                t.Numero = CByte(Numero)
                mModPro.Add(t, "W" & Numero.ToString("00"))
            Case 2
                Dim t As New CModuloWL(Me)
                t.Tipo = CByte(Tipo)
                t.Numero = CByte(Numero)
                mModPro.Add(t, "W" & Numero.ToString("00"))
        End Select
    End Sub

    ''' <summary>
    ''' Cambia il tipo del modulo esterno con il numero dato
    ''' </summary>
    ''' <param name="Numero">numero del modulo</param>
    ''' <param name="Tipo">Modulo a cui deve essere cambiato il tipo</param>
    ''' <remarks>per le WL gestisce solo la rimozione dei device attaccati senza consenti la ridefinizione ex-nihilo</remarks>
    Public Sub ChangeMPEType(Numero As Integer, Tipo As Integer, Optional Modello As Integer = 255)
        ' Finds the module with Numero and swaps in a new instance of type Tipo. A non-WL module
        ' that already has that type is left alone. A WL module (type 2) is also left alone when
        ' the type stays 2 and Modello either matches its current model or is the default 255.
        ' Otherwise the WL's devices of kinds "s", "u", "t" and "k" are removed first, each kind
        ' only when its counter is nonzero. This also happens when the new type is not 2. Only the
        ' first match is handled.
        Dim FT As CModuloEsterno
        Dim i As Integer
        For i = 1 To mModPro.Count
            FT = CType(mModPro(i), CModuloEsterno)
            If FT.Numero = Numero Then
                If FT.Tipo = Tipo And Not (FT.Tipo = 2) Then
                    Exit Sub
                End If

                ' WL modules are compared by model as well as type, since a WL can change model
                ' while its type stays 2.
                If FT.Tipo = 2 Then       'caso specialissimo per le WL: confronto in base al modello di base
                    'prima verifichiamo i casi in cui NON va fatto nulla
                    If FT.Tipo = Tipo And CType(FT, CModuloWL).Modello = Modello Then
                        Exit Sub
                    ElseIf FT.Tipo = Tipo And Modello = 255 Then
                        Exit Sub
                    End If
                    'Clausole di guardia: le WL sono le uniche che necessitano di una guardia esterna
                    If CType(FT, CModuloWL).NumeroSensori <> 0 Then
                        'cancella cascata
                        For Each P As CWLDevice In CType(FT, CModuloWL).GetDevices("s")
                            CType(FT, CModuloWL).RemoveDevice(P)
                        Next
                    End If
                    If CType(FT, CModuloWL).NumeroUscite <> 0 Then
                        For Each P As CWLDevice In CType(FT, CModuloWL).GetDevices("u")
                            CType(FT, CModuloWL).RemoveDevice(P)
                        Next
                    End If
                    If CType(FT, CModuloWL).NumeroTelecomandi <> 0 Then
                        For Each P As CWLDevice In CType(FT, CModuloWL).GetDevices("t")
                            CType(FT, CModuloWL).RemoveDevice(P)
                        Next
                    End If
                    If CType(FT, CModuloWL).NumeroTastiere <> 0 Then
                        For Each P As CWLDevice In CType(FT, CModuloWL).GetDevices("k")
                            CType(FT, CModuloWL).RemoveDevice(P)
                        Next
                    End If

                ElseIf CCTBUS.isTypeCombinatore(FT.Tipo) Then
                    ' A combinatore module keeps its channels and connections when it moves to
                    ' another combinatore type. They are cleared only when the new type is not a
                    ' combinatore.
                    If Not CCTBUS.isTypeCombinatore(Tipo) Then

                        'cancella canali e connessioni
                        CType(FT, CCTBUS).CancellaCanaliEConnessioni()
                    End If
                End If

                'è cambiato il tipo -> ricreiamolo
                mModPro.Remove(i)

                ' The module is re-added under the same "Wnn" key after its old entry was removed
                ' above. This moves it to the end of mModPro, so index-based loops reach it last.
                Select Case Tipo
                    Case 0, 1, 4
                        ' The new CCTBUS is built from the old module and the new type, then its
                        ' channels and connections are set up again.
                        Dim tmodulo As New CCTBUS(FT, Me, CByte(Tipo))
                        tmodulo.ImpostaCanali()
                        tmodulo.ImpostaConnessioni()
                        mModPro.Add(tmodulo, "W" & Numero.ToString("00"))
                    Case 3
                        Dim tModulo As New CModuloLAN(FT, Me)
                        mModPro.Add(tModulo, "W" & Numero.ToString("00"))
                    Case 2
                        Dim tmodulo As New CModuloWL(FT, Me, Modello)
                        mModPro.Add(tmodulo, "W" & Numero.ToString("00"))
                    ' An unknown type gets a plain CModuloEsterno named with the default module
                    ' name plus the number, and it sets Rilevato_ModuloSconosciuto. Unlike the
                    ' other cases, the old module is not passed to the constructor.
                    Case Else
                        Dim tmodulo As New CModuloEsterno(Me)
                        tmodulo.Nome = tmodulo.GetDafaultModuleName & " " & Numero
                        tmodulo.Numero = CByte(Numero)
                        mModPro.Add(tmodulo, "W" & Numero.ToString("00"))
                        Rilevato_ModuloSconosciuto = True
                End Select
                Exit Sub
            End If
        Next i
    End Sub
    ''' <summary>
    ''' Associa un morsetto  ad un modulo
    ''' </summary>
    Public Function AssociaMorsetto(ByRef Modulo As CModuloInOut, freeIdx As Integer, Optional lclObj As Object = Nothing) As Boolean
        ' Binds terminal freeIdx + 1 of Modulo to an input line or to an output, depending on the
        ' module family; freeIdx 0 means terminal 1. With no lclObj, an existing binding for that
        ' module and terminal returns True with no change. Otherwise the first undefined line or
        ' output is taken. A given lclObj must be a CLinea for input modules or a CUscita
        ' otherwise, and it is bound without that check. False means nothing was free to bind.
        Dim t As CLinea
        Dim u As CUscita
        If Modulo.Type = Costanti.ModuleFamilies.Mod_Ingresso Then
            If lclObj Is Nothing Then
                t = GetLineOfModule(Modulo.Numero, CByte(freeIdx + 1))
                If Not IsNothing(t) Then Return True
                t = PrimaLineaNonDefinita
            Else
                t = CType(lclObj, CLinea)
            End If

            If Not IsNothing(t) Then
                t.Assegnata = True
                ' TipoRFL is picked in order: a wireless module gives Wireless, a two-line module
                ' gives Non_Ancora_Definito, a base panel model gives Verso_Negativo, and any
                ' other gives Filare_Aperti.
                If Modulo.Wireless Then
                    t.TipoRFL = CByte(Costanti.RFL_IDX.Wireless)
                Else
                    If Modulo.NLinee = 2 Then
                        t.TipoRFL = CByte(Costanti.RFL_IDX.Non_Ancora_Definito)
                    Else
                        If Pelromex.Utils.Is_Base_Model(ModelloCentrale) Then
                            t.TipoRFL = CByte(Costanti.RFL_IDX.Verso_Negativo) ' impostiamoli come "verso negativo"
                        Else
                            t.TipoRFL = CByte(Costanti.RFL_IDX.Filare_Aperti)
                        End If
                    End If
                End If
                t.Definita = True
                t.ModuloIngressi = Modulo.Numero
                t.Ingresso = CShort(freeIdx + 1)
                Return True

            End If

        Else
            If lclObj Is Nothing Then
                u = GetOutputOfModule(Modulo.Numero, CByte(freeIdx + 1))
                If Not IsNothing(u) Then Return True
                u = PrimaUscitaNonDefinita
            Else
                u = CType(lclObj, CUscita)
            End If

            If Not IsNothing(u) Then
                u.Assegnata = True
                ' Wireless outputs start with Durata 180 and no activation delay. They also get
                ' seven two-character event codes, each a code byte followed by Chr(0), passed
                ' with True and 0.
                If Modulo.Wireless Then
                    u.Stato = CByte(Costanti.W5400_Stati.Disabilitato)     ' le WL partono come un'unica uscita temporizzata
                    u.Durata = 180
                    u.RitardoAttivazione = 0

                    u.LetEventiUscita(Chr(&H91) & Chr(0), True, 0)
                    u.LetEventiUscita(Chr(&H92) & Chr(0), True, 0)
                    u.LetEventiUscita(Chr(&H98) & Chr(0), True, 0)
                    u.LetEventiUscita(Chr(&HC1) & Chr(0), True, 0)
                    u.LetEventiUscita(Chr(&HC3) & Chr(0), True, 0)
                    u.LetEventiUscita(Chr(&HC2) & Chr(0), True, 0)
                    u.LetEventiUscita(Chr(&HB5) & Chr(0), True, 0)
                End If
                u.Definita = True
                u.ModuloUscite = Modulo.Numero
                u.Morsetto = CShort(freeIdx + 1)
                Return True
            End If
        End If
        Return False
    End Function
    ''' <summary>
    ''' Modulo is typed Object, so type, Numero and Wireless are resolved by late binding at run
    ''' time. Only the first defined line or output that matches the module and terminal freeIdx + 1
    ''' is released. Definita = False then keeps GetLineOfModule and GetOutputOfModule from
    ''' returning it. Returns False when Modulo is Nothing or no binding matches.
    ''' </summary>
    Public Function DisassociaMorsetto(Modulo As Object, freeIdx As Integer) As Boolean

        Dim t As CLinea
        Dim u As CUscita

        If Not Modulo Is Nothing Then
            If Modulo.type = Costanti.ModuleFamilies.Mod_Ingresso Then

                For Each t In mLinee
                    If t.Definita And t.ModuloIngressi = Modulo.Numero And t.Ingresso = freeIdx + 1 Then
                        t.Definita = False
                        t.ModuloIngressi = 0
                        t.Ingresso = 255
                        ' A released input line also loses its partition and falls back to the
                        ' model's default TipoRFL. This is the same choice AssociaMorsetto makes
                        ' for wired modules whose NLinee is not 2.
                        t.Partizione = 0
                        If Pelromex.Utils.Is_Base_Model(Me.ModelloCentrale) Then
                            t.TipoRFL = CByte(Costanti.RFL_IDX.Verso_Negativo) ' I modello Base, se viene disassociato, tornano "verso negativo"
                        Else
                            t.TipoRFL = CByte(Costanti.RFL_IDX.Filare_Aperti)  ' E' il default capicentrale x tutti gli altri modelli
                        End If

                        ' Only lines and outputs of wireless modules get their default name back.
                        If Modulo.Wireless Then
                            t.Nome = t.GetDefaultName(ModelloCentrale)
                        End If
                        Return True
                    End If
                Next

            Else

                For Each u In mUscite
                    If (u.Definita And u.ModuloUscite = Modulo.Numero And u.Morsetto = freeIdx + 1) Then
                        u.Definita = False
                        u.ModuloUscite = 0
                        u.Morsetto = 255

                        If Modulo.Wireless Then
                            u.Nome = u.GetDefaultName(ModelloCentrale)
                        End If
                        Return True
                    End If
                Next
            End If

        End If

        Return False

    End Function

    ''' <summary>
    ''' Only defined lines are checked; returns the first one whose module and terminal both match,
    ''' or Nothing.
    ''' </summary>
    Public Function GetLineOfModule(Indirizzo As Byte, morsetto As Byte) As CLinea
        Dim L As CLinea = Nothing

        For Each L In mLinee
            If L.Definita Then
                If L.ModuloIngressi = Indirizzo And L.Ingresso = morsetto Then
                    Return L
                End If
            End If
        Next
        Return Nothing
    End Function
    ''' <summary>
    ''' Output counterpart of GetLineOfModule, matching on ModuloUscite and Morsetto among defined
    ''' outputs only.
    ''' </summary>
    Public Function GetOutputOfModule(Indirizzo As Byte, morsetto As Byte) As CUscita
        Dim L As CUscita = Nothing
        For Each L In mUscite
            If L.Definita Then
                If L.ModuloUscite = Indirizzo And L.Morsetto = morsetto Then
                    Return L
                End If
            End If
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Looks up key index + 1 + Family * 22, the layout that LeggiSerialsModNP writes with the
    ''' terminal code as Family; Family 2 with index 0 gives key 45. Returns a new four-byte array
    ''' in Byte1..Byte4 order, or Nothing when the lookup gives Nothing.
    ''' </summary>
    Public Function GetSerial(Family As Integer, index As Integer) As Byte()
        Dim t As CSerials
        Dim ret() As Byte = {0, 0, 0, 0}
        t = mSerials(index + 1 + (Family * 22))
        If t Is Nothing Then
            Return Nothing
        Else
            ret(0) = t.Byte1
            ret(1) = t.Byte2
            ret(2) = t.Byte3
            ret(3) = t.Byte4
            Return ret
        End If
    End Function

    ''' <summary>
    ''' Fixed-layout record with 1-byte packing, 219 bytes in all: 1 + 4 * 4 + 3 + 8 + 191. Each
    ''' array has both a MarshalAs SizeConst and a VBFixedArray upper bound of SizeConst - 1, so
    ''' marshalling and VB file I/O see the same length. Changing one without the other shifts every
    ''' later field.
    ''' </summary>
    <StructLayout(LayoutKind.Sequential, Pack:=1)> _
    Private Structure rkProgrammer
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=1)> _
        <VBFixedArray(0)> _
        Dim IDChar() As Byte

        Dim PrVer_Major As Integer          'versione programmer che ha generato il RK
        Dim PrVer_Minor As Integer
        Dim PrVer_Build As Integer
        Dim PrVer_Revision As Integer

        Dim ModelloCentrale As Byte
        Dim VersioneCentrale_major As Byte  'versione centrale collegata al programmer
        Dim VersioneCentrale_minor As Byte

        Dim NumeroSeriale As Long
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=191)> _
        <VBFixedArray(190)> _
        Dim Void() As Byte

        ''' <summary>
        ''' Each programmer version part is stored as a 4-byte Integer, but the panel version keeps
        ''' only major and minor as bytes. So CByte overflows if either is above 255. Void is not
        ''' assigned here.
        ''' </summary>
        Public Sub init(target As rkProgrammerVO)
            IDChar = modMain.StringToBytesArray(target.IDChar)
            PrVer_Major = target.VersioneProgrammer.Major
            PrVer_Minor = target.VersioneProgrammer.Minor
            PrVer_Revision = target.VersioneProgrammer.Revision
            PrVer_Build = target.VersioneProgrammer.Build

            ModelloCentrale = target.ModelloCentrale
            VersioneCentrale_major = CByte(target.VersioneCentrale.Major)
            VersioneCentrale_minor = CByte(target.VersioneCentrale.Minor)

            NumeroSeriale = target.NumeroSeriale

        End Sub

    End Structure
    ''' <summary>
    ''' Readable counterpart of rkProgrammer that holds a string and Version objects; the two init
    ''' methods convert in opposite directions.
    ''' </summary>
    Private Structure rkProgrammerVO

        Public IDChar As String
        Public VersioneProgrammer As Version  'versione programmer che ha generato il RK

        Public ModelloCentrale As Byte
        Public VersioneCentrale As Version  'versione centrale collegata al programmer

        Public NumeroSeriale As Long

        ''' <summary>
        ''' The programmer version passes Build before Revision, as the Version constructor expects.
        ''' That constructor rejects negative parts, so a version saved with an undefined Build or
        ''' Revision (-1) cannot be rebuilt. The panel version is rebuilt from major and minor only.
        ''' </summary>
        Public Sub init(record As rkProgrammer)
            IDChar = modMain.BytesArrayToString(record.IDChar)
            VersioneProgrammer = New Version(record.PrVer_Major, record.PrVer_Minor, record.PrVer_Build, record.PrVer_Revision)
            VersioneCentrale = New Version(record.VersioneCentrale_major, record.VersioneCentrale_minor)

            ModelloCentrale = record.ModelloCentrale
            NumeroSeriale = record.NumeroSeriale
        End Sub
    End Structure
    ''' <summary>
    ''' Fixed-layout panel record with 1-byte packing. Its text fields are byte arrays of 1, 25, 50,
    ''' 50, 25, 20, 20 and 10 bytes, each with matching MarshalAs and VBFixedArray sizes, and the
    ''' date, sound, board, option and send fields follow.
    ''' </summary>
    <StructLayout(LayoutKind.Sequential, Pack:=1)> _
    Private Structure rkPanel
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=1)> _
        <VBFixedArray(0)> _
        Dim IDChar() As Byte

        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=25)> _
        <VBFixedArray(24)> _
        Dim Nome() As Byte
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=50)> _
        <VBFixedArray(49)> _
        Dim Descrizione() As Byte        'stringa contenente sia test che numeri da inviare al cell
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=50)> _
        <VBFixedArray(49)> _
        Dim Indirizzo() As Byte        'stringa contenente sia test che numeri da inviare al cell
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=25)> _
        <VBFixedArray(24)> _
        Dim Città() As Byte         'città centrale
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=20)> _
        <VBFixedArray(19)> _
        Dim TelCliente() As Byte             'telefono cliente
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=20)> _
        <VBFixedArray(19)> _
        Dim TelCentrale() As Byte             'telefono centrale
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=10)> _
        <VBFixedArray(9)> _
        Dim FirmWare() As Byte
        Dim DataModifica As DateTime
        Dim mSuoni As Short            'byte contenente le info sui suoni da attivare
        Dim SchedaRTC As Byte
        Dim Opzioni As Byte
        Dim ToBeSend As Short
        ''' <summary>
        ''' DataModifica is set to the current time instead of being copied, so each conversion
        ''' stamps it again. The Boolean ToBeSend is stored as a 16-bit value.
        ''' </summary>
        Public Sub init(valueObject As rkPanelVO)
            IDChar = modMain.StringToBytesArray(valueObject.IDChar)
            Nome = modMain.StringToBytesArray(valueObject.Nome)
            Descrizione = modMain.StringToBytesArray(valueObject.Descrizione)
            Indirizzo = modMain.StringToBytesArray(valueObject.Indirizzo)
            Città = modMain.StringToBytesArray(valueObject.Città)
            TelCliente = modMain.StringToBytesArray(valueObject.TelCliente)
            TelCentrale = modMain.StringToBytesArray(valueObject.TelCentrale)
            FirmWare = modMain.StringToBytesArray(valueObject.FirmWare)
            DataModifica = Now
            mSuoni = valueObject.mSuoni
            SchedaRTC = valueObject.SchedaRTC 'byte che definisce quale scheda era istallata
            Opzioni = valueObject.Opzioni         'queste due variabili sono state riutilizzate
            ToBeSend = modMain.BooleanToUInt16(valueObject.ToBeSend)
        End Sub
    End Structure
    Partial Private Structure rkPanelVO
        ''' <summary>
        ''' Reverse of rkPanel.init. Each byte array becomes a string, DataModifica is copied as
        ''' stored, and the 16-bit ToBeSend becomes a Boolean again.
        ''' </summary>
        Public Sub init(record As rkPanel)
            IDChar = modMain.BytesArrayToString(record.IDChar)
            Nome = modMain.BytesArrayToString(record.Nome)
            Descrizione = modMain.BytesArrayToString(record.Descrizione)
            Indirizzo = modMain.BytesArrayToString(record.Indirizzo)
            Città = modMain.BytesArrayToString(record.Città)
            TelCliente = modMain.BytesArrayToString(record.TelCliente)
            TelCentrale = modMain.BytesArrayToString(record.TelCentrale)
            FirmWare = modMain.BytesArrayToString(record.FirmWare)
            DataModifica = record.DataModifica
            mSuoni = record.mSuoni
            SchedaRTC = record.SchedaRTC 'byte che definisce quale scheda era istallata
            Opzioni = record.Opzioni 'queste due variabili sono state riutilizzate
            ToBeSend = modMain.UInt16ToBoolean(record.ToBeSend)
        End Sub

        ''' <summary>
        ''' Appends one child element with no namespace for each written field, in declaration
        ''' order; Città is written as "Citta". Elements are created through parent.OwnerDocument,
        ''' which is Nothing for an XmlDocument itself, so parent must be a node inside a document.
        ''' A Nothing parent writes nothing.
        ''' </summary>
        Public Sub SaveXml(parent As Xml.XmlNode)
            If parent Is Nothing Then
                Return
            End If
            Dim newNode As Xml.XmlNode
            newNode = parent.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "IDChar", "")
            newNode.InnerText = IDChar.ToString
            parent.AppendChild(newNode)
            newNode = parent.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "Nome", "")
            newNode.InnerText = Nome.ToString
            parent.AppendChild(newNode)
            newNode = parent.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "Descrizione", "")
            newNode.InnerText = Descrizione.ToString
            parent.AppendChild(newNode)
            newNode = parent.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "Indirizzo", "")
            newNode.InnerText = Indirizzo.ToString
            parent.AppendChild(newNode)
            newNode = parent.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "Citta", "")
            newNode.InnerText = Città.ToString
            parent.AppendChild(newNode)

            newNode = parent.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "TelCliente", "")
            newNode.InnerText = TelCliente.ToString
            parent.AppendChild(newNode)

            newNode = parent.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "TelCentrale", "")
            newNode.InnerText = TelCentrale.ToString
            parent.AppendChild(newNode)

            newNode = parent.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "FirmWare", "")
            newNode.InnerText = FirmWare.ToString
            parent.AppendChild(newNode)
            newNode = parent.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "DataModifica", "")
            ' CultureInfo("") is the invariant culture, so the date text does not depend on the
            ' machine's regional settings.
            newNode.InnerText = DataModifica.ToString(New System.Globalization.CultureInfo(""))
            parent.AppendChild(newNode)


            newNode = parent.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "Suoni", "")
            newNode.InnerText = mSuoni.ToString
            parent.AppendChild(newNode)
            newNode = parent.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "SchedaRTC", "")
            newNode.InnerText = SchedaRTC.ToString
            parent.AppendChild(newNode)
            newNode = parent.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "Opzioni", "")
            newNode.InnerText = Opzioni.ToString
            parent.AppendChild(newNode)
        End Sub


    End Structure

End Class
