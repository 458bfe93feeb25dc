' Loads a whole panel configuration from the binary file named by mNomeFile into the lists and
' objects of this CCentrale. Carica reads a format byte, a programmer record and a panel record at
' fixed offsets. It then walks the rest of the file as a stream of records: each starts with a
' one-byte tag that picks which object's Carica reads it, and that Carica reports how many bytes
' it used. Records that belong to an external module (channels, numbers, diallers, wireless
' devices, events, SMS texts) are attached to the module already registered under their number, so
' the file must carry each module before its dependent records. For files in the older format, the
' loaded data are then padded and renumbered to the newer layout, and only the DEFENDER family is
' loaded past the headers.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility
Imports UserCE64
Imports Microsoft.VisualBasic.FileIO

Imports Pelromex
Imports Pelromex.Utils
Imports System.IO

Partial Friend Class CCentrale

    '*************************************************************
    'Imposta le proprietà mProgrammer e mPanel
    'quindi carica tutte le liste.
    '*************************************************************
    Public Sub Carica(ByRef progressMonitor As ProgressMonitor)
        ' Starts at -1 so the Finally block closes only a number actually obtained from FreeFile.
        Dim FileNumber As Integer = -1
        Dim CID As New VB6.FixedLengthString(2)
        Dim Scratch As Byte
        Dim SubTask As Byte
        Dim TagNumber As Short
        Dim TagsOnBus As Short
        Dim TagScansioni As Integer
        Dim ixModulo As Short
        Dim MaxLen As Integer
        Dim FinePanel As Integer
        Dim TotProcessati As Integer
        Dim ix As Short
        Dim i As Integer
        Dim TastieraBuffer As New VB6.FixedLengthString(160)
        Dim bEvo As Boolean
        Dim Dialler() As CDialler = Nothing
        Dim Canali()() As CCanale = Nothing
        Dim Connessione()() As CConnessione = Nothing

        'Apre in lettura il file specificato dalla proprietà NomeFile
        FileNumber = VB.FreeFile
        ' The file is opened before the Try, so if the open itself fails the Finally block does
        ' not run.
        FileOpen(FileNumber, mNomeFile, OpenMode.Binary)
        Try

        ' In Binary mode the position argument is a 1-based byte offset, so this reads the very
        ' first byte, which tells the two formats apart: 243 marks the older file, 245 the Evo
        ' file. Any other value ends the load; the Exit Sub still passes through Finally, which
        ' closes the file, and bIsEvoPlant is left unchanged.
        FileGet(FileNumber, Scratch, 1)
        Select Case Scratch
            Case 243
                bEvo = False
            Case 245
                bEvo = True
            Case Else
                'Errore irreversibile
                Exit Sub
        End Select

        'Legge le proprietà del programmer e della centrale
        Dim lclRkProgrammer As New rkProgrammer
        ' The programmer record follows the format byte at byte 2; its model and version drive
        ' every later decision in this method.
        FileGet(FileNumber, lclRkProgrammer, 2)
        mProgrammer.init(lclRkProgrammer)

        ' A file written by a newer programmer only triggers a localized warning; loading
        ' continues anyway.
        If (mProgrammer.VersioneProgrammer > _
                 System.Reflection.Assembly.GetExecutingAssembly.GetName.Version) Then
            MsgBox(GetLocaleString(IDLingua, "str8123"), , My.Application.Info.Title)
            frmMain.Refresh()
        End If
        ' The panel record sits at byte 217 and takes 215 bytes, so the tagged records begin at
        ' byte 432; from here on posizione is the only cursor into the file.
        Dim posizione As Int64 = 217

        Dim lclRkPanel As New rkPanel
        FileGet(FileNumber, lclRkPanel, posizione)

        posizione += 215

        ' Only the Evo format supplies a serial number; older files get zero.
        If bEvo = True Then
            SerialeCentrale = CLng(mProgrammer.NumeroSeriale.ToString)
        Else
            SerialeCentrale = CLng("0000000000")
        End If
        ' The model is applied and stored before the family check, so a non-DEFENDER file still
        ' changes the current model even though nothing else is loaded.
        modCE64.AggiornaModello(mProgrammer.ModelloCentrale)
        ModelloCentrale = mProgrammer.ModelloCentrale

        ' Only the DEFENDER family is loaded. For any other family, the programmer record, the
        ' model and AggiornaModello have already been applied before the file is closed.
        Select Case GetFamigliaCentrale(CType(mProgrammer.ModelloCentrale, PanelModel))
            Case PanelFamily.DEFENDER
                MaxLen = NMAX_USCITE + NMAX_TASTIERE * NMAX_LED_TASTIERE
            Case Else
                ' This Exit Sub also runs Finally, which closes the file and restores the cursor.
                Exit Sub
        End Select
        Dim NVertGruppi As Short
        Dim NOrizGruppi As Short

        'Fine del file
        FinePanel = FileLen(mNomeFile)
        ' The wait cursor is shown only once the file is known to be loaded in full.
        Cursor.Current = Cursors.WaitCursor

        With lclRkPanel
            ' The panel record read earlier is applied only now, after the family check, so other
            ' families never reach mPanel.
            mPanel.init(lclRkPanel)
        End With

        'Ciclo di lettura del File
        progressMonitor.Maximum = 100
        progressMonitor.Value = 0
        TotProcessati = 0
        fmainform.ADebug("FineFileATag= " & FinePanel.ToString & " Len=" & FileLen(NomeFile))
        ' Each pass reads the tag byte at posizione and dispatches on it. Most handlers let the
        ' object's Carica read from posizione and add the byte count it returns. A NULLO or
        ' unknown tag advances a single byte, so padding is stepped over. The loop runs while
        ' posizione has not passed the file length.
        Do
            FileGet(FileNumber, SubTask, posizione)
            Select Case Chr(SubTask)
                Case NULLO
                    posizione = posizione + 1
                Case AREA
                    LclArea = New CArea(Me)
                    ' Areas, like most list records below, are always read so the cursor moves
                    ' past them, but an area beyond the NMAX_AREE limit is dropped. The key is the
                    ' letter A plus the two-digit number, so area 5 becomes "A05".
                    posizione = posizione + LclArea.Carica(FileNumber, posizione)
                    If mAree.Count < NMAX_AREE Then
                        mAree.Add(LclArea, "A" & VB6.Format(LclArea.Numero, "00"), Nothing, Nothing)
                    End If
                    fmainform.ADebug("Letta AREA " & LclArea.Numero)
                    LclArea = Nothing
                Case PARTIZIONE
                    Dim lclPartizione As New CPartizione(Me)
                    posizione = posizione + lclPartizione.Carica(FileNumber, posizione)
                    If mPartizioni.Count < NMAX_PARTIZIONI Then
                        mPartizioni.Add(lclPartizione, "P" & VB6.Format(lclPartizione.Numero, "00"), Nothing, Nothing)
                    End If
                    fmainform.ADebug("Letta PARTIZIONE " & lclPartizione.Numero)
                    lclPartizione = Nothing
                Case LINEA
                    LclLinea = New CLinea(Me)
                    posizione = posizione + LclLinea.Carica(FileNumber, posizione)
                    ' This limit admits NMAX_LINEE + 1 lines, one more than the constant, as do
                    ' the input and output module limits below.
                    If mLinee.Count < NMAX_LINEE + 1 Then
                        mLinee.Add(LclLinea, "L" & VB6.Format(LclLinea.Numero, "00"), Nothing, Nothing)
                    End If
                    fmainform.ADebug("Letta LINEA " & LclLinea.Numero)
                    LclLinea = Nothing
                Case UserCE64.USCITA
                    LclUscita = New CUscita(Me)
                    posizione = posizione + LclUscita.Carica(FileNumber, posizione)
                    If mUscite.Count < NMAX_USCITE + NMAX_TASTIERE * NMAX_LED_TASTIERE Then
                        mUscite.Add(LclUscita, "U" & VB6.Format(LclUscita.Numero, "00"), Nothing, Nothing)
                    End If
                    fmainform.ADebug("Letta USCITA " & LclUscita.Numero)
                    LclUscita = Nothing
                Case UserCE64.INPUT
                    LclModuloIN = New CModuloInOut(CModuloInOut.INPUT_MODULE_ON_MPE, Me)
                    posizione = posizione + LclModuloIN.Carica(FileNumber, posizione)
                    If mModuliInput.Count < NMAX_MODULI_INPUT + 1 Then
                        ' HasBeenRead marks a module that the file declares present; for input
                        ' modules it is set only when the module fits under the limit.
                        If LclModuloIN.Presente Then LclModuloIN.HasBeenRead = True
                        mModuliInput.Add(LclModuloIN, "I" & VB6.Format(LclModuloIN.Numero, "00"), Nothing, Nothing)
                    End If
                    fmainform.ADebug("Letto MOD IN " & LclModuloIN.Numero)
                    LclModuloIN = Nothing
                Case OUTPUT
                    LclModuloOUT = New CModuloInOut(CModuloInOut.OUTPUT_MODULE_ON_MPE, Me)
                    posizione = posizione + LclModuloOUT.Carica(FileNumber, posizione)
                    If mModuliOutput.Count < NMAX_MODULI_OUTPUT + 1 Then
                        If LclModuloOUT.Presente Then LclModuloOUT.HasBeenRead = True
                        mModuliOutput.Add(LclModuloOUT, "O" & VB6.Format(LclModuloOUT.Numero, "00"), Nothing, Nothing)
                    End If
                    fmainform.ADebug("Letto MOD OUT " & LclModuloOUT.Numero)
                    LclModuloOUT = Nothing
                Case TASTIERA
                    LclTastiera = New CTastiera(Me)
                    posizione = posizione + LclTastiera.Carica(FileNumber, posizione)
                    ' Unlike the input and output modules, keyboards are flagged as read before
                    ' the limit check.
                    If LclTastiera.Presente Then LclTastiera.HasBeenRead = True
                    If mTastiere.Count < NMAX_TASTIERE Then
                        mTastiere.Add(LclTastiera, "T" & VB6.Format(LclTastiera.Numero, "00"), Nothing, Nothing)
                    End If
                    fmainform.ADebug("Letta TASTIERA " & LclTastiera.Numero)
                    LclTastiera = Nothing
                Case INSERITORE
                    LclInseritore = New CInseritore(Me)
                    posizione = posizione + LclInseritore.Carica(FileNumber, posizione)
                    If LclInseritore.Presente Then LclInseritore.HasBeenRead = True
                    If mInseritori.Count < NMAX_INSERITORI Then
                        mInseritori.Add(LclInseritore, "C" & VB6.Format(LclInseritore.Numero, "00"), Nothing, Nothing)
                    End If
                    fmainform.ADebug("Letta INSERITORE " & LclInseritore.Numero)
                    LclInseritore = Nothing
                Case MICROFONO
                    LclModuloAudio = New CMicrofono(Me)
                    posizione = posizione + LclModuloAudio.Carica(FileNumber, posizione)
                    If LclModuloAudio.Presente Then LclModuloAudio.HasBeenRead = True
                    If mModuliAudio.Count < NMAX_AUDIO Then
                        mModuliAudio.Add(LclModuloAudio, "H" & VB6.Format(LclModuloAudio.Numero, "00"), Nothing, Nothing)
                    End If
                    fmainform.ADebug("Letta AUDIO " & LclModuloAudio.Numero)
                    LclModuloAudio = Nothing
                Case UserCE64.UTENTE
                    LclUtente = New CUtente(Me)
                    posizione = posizione + LclUtente.Carica(FileNumber, posizione)
                    ' Users have no count limit, and their key depends on the number: 0 to
                    ' NMAX_UTENTI gives "XU" plus two digits, NMAX_UTENTI_PROTOCOLLO + 1 gives
                    ' "XM1", and NMAX_UTENTI_PROTOCOLLO + 2 gives "XTI".
                    Select Case GetFamigliaCentrale(ModelloCentrale)
                        Case PanelFamily.DEFENDER
                            Select Case LclUtente.Numero
                                Case 0 To NMAX_UTENTI
                                    LclStr = "XU" & VB6.Format(LclUtente.Numero, "00")
                                Case NMAX_UTENTI_PROTOCOLLO + 1
                                    LclStr = "XM" & VB6.Format(LclUtente.Numero - NMAX_UTENTI_PROTOCOLLO, "0")
                                Case NMAX_UTENTI_PROTOCOLLO + 2
                                    LclStr = "XTI"
                            End Select
                        Case Else
                    End Select
                    mUtenti.Add(LclUtente, LclStr, Nothing, Nothing)
                    fmainform.ADebug("Letta UTENTE " & LclUtente.Numero)
                    LclUtente = Nothing
                Case PROGR_ORARIO
                    ' The time programmer is a single object that reads its record into itself,
                    ' not a list entry.
                    posizione = posizione + mProgrammatoreOrario.Carica(FileNumber, posizione)
                    fmainform.ADebug("Letta PROGR_ORARIO")
                Case FESTA
                    LclFesta = New CFeste(Me)
                    posizione = posizione + LclFesta.Carica(FileNumber, posizione)
                    If mFeste.Count < NMAX_FESTE Then
                        mFeste.Add(LclFesta, "F" & VB6.Format(LclFesta.Numero, "00"), Nothing, Nothing)
                    End If
                    fmainform.ADebug("Letta FESTA " & LclFesta.Numero)
                    LclFesta = Nothing
                Case AZIONE
                    LclAzione = New CAzione(Me)
                    posizione = posizione + LclAzione.Carica(FileNumber, posizione)
                    ' An action is keyed by its area in one digit and its number in two, so action
                    ' 7 of area 3 becomes "Z307". The limit is the product of the area maximum and
                    ' the per-area action maximum.
                    If mAzioni.Count < CShort(NMAX_AREE * NMAX_AZIONI) Then
                        mAzioni.Add(LclAzione, "Z" & VB6.Format(LclAzione.Area, "0") & VB6.Format(LclAzione.Numero, "00"), Nothing, Nothing)
                    End If
                    fmainform.ADebug("Letta AZIONE " & LclAzione.Numero)
                    LclAzione = Nothing
                Case RILEVATORE
                    LclCanale = New CCanale(Me)
                    posizione = posizione + LclCanale.Carica(FileNumber, posizione)
                    Select Case GetFamigliaCentrale(ModelloCentrale)
                        Case PanelFamily.DEFENDER
                            ' A channel belongs to the external module whose number it carries. If
                            ' that module has not been registered yet, the channel is read but
                            ' dropped, which is why module records must come before channels. The
                            ' cast expects the registered module to be a CCTBUS.
                            Dim moduloMpe As CModuloEsterno = GetMPE(LclCanale.ModuloEsterno)
                            If moduloMpe IsNot Nothing Then
                                CType(moduloMpe, CCTBUS).AddCanale(LclCanale, "N" & LclCanale.Numero.ToString("00"))
                                moduloMpe = Nothing
                            End If
                        Case Else
                    End Select
                    fmainform.ADebug("Letto CANALE " & LclCanale.Numero)
                    LclCanale = Nothing
                Case COMBINATORE
                    LclDialler = New CDialler(Me)
                    posizione = posizione + LclDialler.Carica(FileNumber, posizione)
                    ' Dialler number 255 designates the panel's own dialler, which is copied into
                    ' mDialler. Any other number is an external module number, and the dialler is
                    ' stored on that module only when the module reports IsCombinatore.
                    If LclDialler.Numero = 255 Then
                        mDialler.init(LclDialler)
                    Else
                        Dim MPE As CModuloEsterno = GetMPE(LclDialler.Numero)
                        If MPE IsNot Nothing Then
                            If MPE.IsCombinatore Then
                                CType(MPE, CCTBUS).Dialler = LclDialler
                            End If
                        End If
                    End If
                    LclDialler = Nothing
                Case UserCE64.NUMERO
                    LclConnessione = New CConnessione(Me)
                    posizione = posizione + LclConnessione.Carica(FileNumber, posizione)
                    Select Case GetFamigliaCentrale(ModelloCentrale)
                        Case PanelFamily.DEFENDER
                            ' Phone number records follow the same lookup as channels, but are
                            ' kept only on modules that report IsCombinatore, keyed "R" plus two
                            ' digits.
                            Dim moduloMpe As CModuloEsterno = GetMPE(LclConnessione.ModuloEsterno)
                            If moduloMpe IsNot Nothing Then
                                If moduloMpe.IsCombinatore Then
                                    CType(moduloMpe, CCTBUS).AddConnessione(LclConnessione, "R" & LclConnessione.Numero.ToString("00"))
                                End If
                                moduloMpe = Nothing
                            End If
                        Case Else
                    End Select
                    fmainform.ADebug("Letto NUMERO " & LclConnessione.Numero)
                    LclConnessione = Nothing
                Case TAG
                    lclTag = New CTags(Me)
                    posizione = posizione + lclTag.Carica(FileNumber, posizione)
                    If mTags.Count < NMAX_CHIAVI_EL Then
                        mTags.Add(lclTag, "E" & VB6.Format(lclTag.Numero, "00"), Nothing, Nothing)
                    End If
                    fmainform.ADebug("Letta CHIAVE " & lclTag.Numero)
                    lclTag = Nothing
                Case SERIALS
                    lclserials = New CSerials(Me)
                    posizione = posizione + lclserials.Carica(FileNumber, posizione)
                    If mSerials.Count < NMAX_SERIALS Then
                        mSerials.Add(lclserials, "Q" & VB6.Format(lclserials.Numero, "00"), Nothing, Nothing)
                    End If
                    fmainform.ADebug("Letto SERIALS " & lclserials.Numero)
                    lclserials = Nothing
                Case MPE
                    LclModuloEsterno = New CModuloEsterno(Me)
                    posizione = posizione + LclModuloEsterno.Carica(FileNumber, posizione)
                    If LclModuloEsterno.Presente Then LclModuloEsterno.HasBeenRead = True
                    ' External modules are registered with no count limit, under "W" plus two
                    ' digits.
                    mModPro.Add(LclModuloEsterno, "W" & LclModuloEsterno.Numero.ToString("00"), Nothing, Nothing)
                    'BUG 1053: update mpe objects on access type
                    Dim oldaccess As Integer = LclModuloEsterno.Tipo
                    ' The type read from the file is saved, the module is reset to
                    ' TIPO_DA_RIPOSIZIONARE, and ChangeMPEType is called for that number with both
                    ' the saved type and the reset type.
                    LclModuloEsterno.Tipo = TIPO_DA_RIPOSIZIONARE
                    ChangeMPEType(LclModuloEsterno.Numero, oldaccess, TIPO_DA_RIPOSIZIONARE)
                    ' Fetched again by number so the log line refers to whatever object is
                    ' registered after ChangeMPEType.
                    LclModuloEsterno = GetMPE(LclModuloEsterno.Numero)
                    'END BUG1053
                    fmainform.ADebug("Letto MPE " & LclModuloEsterno.Numero)
                    LclModuloEsterno = Nothing
                Case VUOTO
                    LclModuloEsterno = Nothing
                Case ModuloLAN
                    LclModuloEsterno = New CModuloLAN(Me)
                    ' The first read goes into a fresh object only to learn the module number, and
                    ' its byte count is ignored. The same bytes are then read again into the
                    ' CModuloLAN already registered under that number. Only that second read moves
                    ' the cursor, so a matching MPE record must come earlier in the file.
                    LclModuloEsterno.Carica(FileNumber, posizione)
                    posizione = posizione + (CType(GetMPE(LclModuloEsterno.Numero), CModuloLAN)).Carica(FileNumber, posizione)
                    fmainform.ADebug("Letto MOD_LAN " & LclModuloEsterno.Numero)
                    LclModuloEsterno = Nothing
                Case MODULO_WL_CODE
                    LclModuloEsterno = New CModuloWL(Me)
                    ' Same two-step read as for the LAN module, this time into the registered
                    ' CModuloWL.
                    LclModuloEsterno.Carica(FileNumber, posizione)
                    posizione = posizione + (CType(GetMPE(LclModuloEsterno.Numero), CModuloWL)).Carica(FileNumber, posizione)
                    fmainform.ADebug("Letto MOD_WL " & LclModuloEsterno.Numero)
                    LclModuloEsterno = Nothing
                Case WL_BUS_SENSOR_CODE, WL_BUD_COMBINATORE_CODE, WL_BUS_BANDIERA_CODE, WL_BUS_SIRENA_CODE
                    ' The device is built on a throwaway CModuloWL just to read it. It is then
                    ' attached to the registered module named in its record, but only if that
                    ' module's type is COMUNICATORE; otherwise the bytes are consumed and the
                    ' device is discarded.
                    Dim mod_wl As New CModuloWL(Me)
                    Dim lclwlitem As New CWLDevice(mod_wl)
                    posizione += lclwlitem.Carica(FileNumber, posizione)
                    LclModuloEsterno = GetMPE(lclwlitem.Modulo)
                    If LclModuloEsterno IsNot Nothing Then
                        If LclModuloEsterno.Tipo = COMUNICATORE Then
                            CType(LclModuloEsterno, CModuloWL).AddLoadedDevice(lclwlitem)
                        End If
                    End If
                    lclwlitem = Nothing
                Case MODULO_WL_VIRTUALE_CODE
                    ' Virtual wireless modules follow the same pattern, located through
                    ' MPE_Number.
                    Dim v As New CModuloVirtuale(New CModuloWL(Me))
                    posizione += v.Carica(FileNumber, posizione)
                    LclModuloEsterno = GetMPE(v.MPE_Number)
                    If LclModuloEsterno IsNot Nothing Then
                        If LclModuloEsterno.Tipo = COMUNICATORE Then
                            CType(LclModuloEsterno, CModuloWL).AddLoadedVirtualModule(v)
                        End If
                    End If
                    v = Nothing
                Case EVENTO
                    'Qui dobbiamo capire se siamo su evoplant o meno
                    'Leggiamo nei 2 bytes successivi per determinare se si tratta di un'uscita o di un canale
                    '
                    '           0xEV TIPO evb TAG/USCITA skip skip CANALE sub-task1 sub-task2 data_l sub-task3 data_h 0xEV
                    'Evento Dig 0  65 U 1  8    BO   0      0     1       2           3         4       1   0    67
                    'Evento Dig 4  65 U 2  8 14   62   0      0     2       2           3         4       1   0    67
                    'Evento Dig 0  65 N 1  8    BO   0      0     1       2           3         4       1  12    71
                    'Evento Dig 4  65 N 2  8 14   62   0      0     2       2           3         4       1  12    71
                    'Dunque, se il SubTaskItem è 'U', allora la terza cifra è il numero di uscita.
                    '                            'N', allora devo leggere i 2 bytes
                    '                                     successivi per determinare il numero di MPE
                    '                                     ('d' = EVO)
                    'Evento Tasto  67  S  3
                    'Evento Canale 68  N  3  5        d        data_0  data_I  data_4           data_d
                    Dim EvEccezionePresente As Byte, EvEccezioneSoggetto As Short
                    Dim Soggetto As String, Argomento As String, SoggettoVuole As Integer, ArgomentoVuole As Integer
                    ' Event records are not read by a handler straight away. The target kind is
                    ' peeked at byte 3 of the record and the target number as a 16-bit value at
                    ' bytes 4 and 5, and the record is then handed to the target's own
                    ' CaricaEvento.
                    FileGet(FileNumber, SubTask, posizione + 3)
                    FileGet(FileNumber, TagNumber, posizione + 4)

                    fmainform.ADebug("ev " & SubTask & " " & TagNumber)

                    Select Case Chr(SubTask)
                        Case UserCE64.USCITA
                            'Legge l'uscita relativa all'evento
                            Dim LclUscita As CUscita = (CType(mUscite.Item("U" & TagNumber.ToString("00")), CUscita))
                            If LclUscita IsNot Nothing Then
                                posizione += LclUscita.CaricaEvento(FileNumber, posizione)
                                fmainform.ADebug("Letto Evento per uscita " & LclUscita.Numero)
                            Else
                                posizione += 8
                                fmainform.ADebug("Letto Evento per uscita inesistente")
                            End If
                        Case CANALE
                            'Legge il canale associato all'evento
                            FileGet(FileNumber, SubTask, posizione + 6)
                            FileGet(FileNumber, EvEccezioneSoggetto, posizione + 7)
                            If Chr(SubTask) = "d" Then
                                Dim MPE As CModuloEsterno = GetMPE(EvEccezioneSoggetto)
                                If MPE IsNot Nothing AndAlso MPE.IsCombinatore Then
                                    Dim lclCanaleEv As CCanale = CType(CType(MPE, CCTBUS).Canali.Item("N" & TagNumber.ToString("00")), CCanale)
                                    If lclCanaleEv IsNot Nothing Then
                                        posizione += lclCanaleEv.CaricaEvento(FileNumber, posizione)
                                        fmainform.ADebug("Letto Evento per canale " & lclCanaleEv.Numero)
                                    Else
                                        posizione += 11
                                        fmainform.ADebug("Letto Evento per canale inesistente")
                                    End If
                                Else
                                    posizione += 11
                                End If
                            Else
                                posizione += 11
                                fmainform.ADebug("Letto Evento per canale di un modulo non CT-BUS")
                            End If
                        Case Else
                            fmainform.ADebug("Letto Evento sconosciuto " & SubTask)
                            ' An unknown event kind advances by one byte only, and the loop
                            ' resumes tag scanning from there.
                            posizione = posizione + 1
                    End Select
                Case SMS
                    Dim EvEccezioneSoggetto As Short
                    ' SMS records have a shorter header: the kind at byte 1 and the channel number
                    ' at bytes 2 and 3. For channel kind "N", the module kind follows at byte 4
                    ' and its number at bytes 5 and 6.
                    FileGet(FileNumber, SubTask, posizione + 1)
                    FileGet(FileNumber, ixModulo, posizione + 2)
                    fmainform.ADebug("sms " & SubTask & " " & ixModulo)
                    If Chr(SubTask) = "N" Then
                        FileGet(FileNumber, SubTask, posizione + 4)
                        FileGet(FileNumber, EvEccezioneSoggetto, posizione + 5)
                        If Chr(SubTask) = "d" Then
                            Dim MPE As CModuloEsterno = GetMPE(EvEccezioneSoggetto)
                            If MPE IsNot Nothing AndAlso MPE.IsCombinatore Then
                                Dim lclCanaleEv As CCanale = CType(CType(MPE, CCTBUS).Canali.Item("N" & ixModulo.ToString("00")), CCanale)
                                If lclCanaleEv IsNot Nothing Then
                                    ' The text is loaded into the channel found on that module;
                                    ' each path that finds no suitable channel skips the fixed
                                    ' 167-byte record instead.
                                    posizione += lclCanaleEv.caricaTestoSMS(FileNumber, posizione)
                                    fmainform.ADebug("Letto SMS per canale " & lclCanaleEv.Numero)
                                Else
                                    posizione += 167
                                    fmainform.ADebug("Letto SMS per canale inesistente")
                                End If
                            Else
                                posizione += 167
                                fmainform.ADebug("Letto SMS per canale di un modulo non combinatore")
                            End If
                        Else
                            posizione += 167
                            fmainform.ADebug("Letto SMS per canale di un modulo non CT-BUS")
                        End If
                    Else
                        posizione += 167
                    End If
                Case Else
                    posizione = posizione + 1
            End Select
            fmainform.ADebug("Pos= " & posizione)
            ' Progress is the percentage of the file passed, so at byte 500 of a 2000-byte file
            ' the monitor shows 25.
            progressMonitor.Value = CInt(posizione / FileLen(mNomeFile) * 100)


        Loop While posizione <= FinePanel

        ' Older files describe fewer modules and outputs, so the lists are padded and renumbered
        ' to the full Evo layout before the load ends.
        If bEvo = False Then
            'Se siamo su evo, uniformiamo alla centrale l'array dei moduli esterni & output
            'Creazione di moduli esterni fittizzi
            Dim LastError As Integer = mModPro.Count
            ' Placeholders are numbered from the count of modules already read up to NMAX_MPE - 1.
            ' With 3 modules read and a limit of 8, they get numbers 3 to 7, which lines up only
            ' when the read modules were numbered from 0 without gaps.
            For i = LastError To NMAX_MPE - 1
                LclModuloEsterno = New CModuloEsterno(Me)
                With LclModuloEsterno
                    .Numero = i
                    .Nome = .GetDafaultModuleName() & " " & i
                    .Descrizione = ""
                    .Presente = False
                    .Escluso = False
                    .Tipo = TIPO_DA_RIPOSIZIONARE
                    .HasBeenRead = False

                End With
                ' Unlike modules read from the file, placeholders are keyed with their own IDChar
                ' rather than a fixed "W".
                mModPro.Add(LclModuloEsterno, LclModuloEsterno.IDChar & LclModuloEsterno.Numero.ToString("00"), Nothing, Nothing)
                LclModuloEsterno = Nothing
            Next

            Dim lclOnBoard As CModuloInOut = Nothing
            Dim lclMoI As CModuloInOut = Nothing

            ' The on-board output module is recognized by its name and taken out of the list. The
            ' For bound is evaluated once at the start, before any removal.
            For i = 0 To mModuliOutput.Count - 1
                lclMoI = CType(mModuliOutput.Item("O" & VB6.Format(i, "00")), CModuloInOut)

                If lclMoI IsNot Nothing Then
                    If lclMoI.Nome.Contains("ON BOARD") Then
                        lclOnBoard = lclMoI
                        mModuliOutput.Remove("O" & VB6.Format(i, "00"))
                    End If
                End If
            Next

            ' Every slot from 0 to NMAX_MODULI_OUTPUT - 1 still empty after the on-board module
            ' was removed gets a placeholder.
            For i = 0 To NMAX_MODULI_OUTPUT - 1
                ' Placeholder output modules are absent, have eight outputs, and are named from
                ' the localized "str8119" string plus their number.
                If Not mModuliOutput.Contains("O" & VB6.Format(i, "00")) Then
                LclModuloOUT = New CModuloInOut(CModuloInOut.OUTPUT_MODULE_ON_MPE, Me)
                With LclModuloOUT
                    .Numero = CByte(i)
                    .Nome = GetLocaleString(IDLingua, "str8119") & " " & VB6.Format(i, "0")
                    .Presente = False
                    .NUscite = 8
                    .HasBeenRead = False
                    .Descrizione = ""
                End With
                mModuliOutput.Add(LclModuloOUT, "O" & VB6.Format(LclModuloOUT.Numero, "00"), Nothing, Nothing)
                LclModuloOUT = Nothing
                End If
            Next

            ' The on-board module is moved to number NMAX_MODULI_OUTPUT, just past the regular
            ' slots, and the outputs at positions 1 to N_USCITE_ONBOARD of mUscite are pointed at
            ' it.
            If lclOnBoard IsNot Nothing Then
                lclOnBoard.Numero = NMAX_MODULI_OUTPUT
                For i = 1 To N_USCITE_ONBOARD
                    mUscite(i).ModuloUscite = NMAX_MODULI_OUTPUT
                Next
                mModuliOutput.Add(lclOnBoard, "O" & VB6.Format(NMAX_MODULI_OUTPUT, "00"), Nothing, Nothing)
            End If

            'spegne gli ultimi led della tastiera e ne aggiunge di nuovi

            Dim USCITA_1_TASTIERA As Integer = NMAX_TASTIERE * NMAX_LED_TASTIERE
            ' Outputs are laid out as on-board outputs followed by the keyboard LED outputs.
            ' ONBOARD counts the former, and dif is how many are missing to reach NMAX_USCITE. For
            ' example, with 10 on-board outputs, NMAX_USCITE of 16 and 20 LED outputs, outputs 30
            ' down to 11 move to 36 down to 17, and new outputs 11 to 16 are created.
            Dim ONBOARD As Integer = mUscite.Count - USCITA_1_TASTIERA
            Dim dif As Integer = NMAX_USCITE - ONBOARD
            If dif <> 0 Then
                ' The loop runs from the highest number down, so with a positive dif each output
                ' moves to a key that has already been vacated.
                For i = ONBOARD + USCITA_1_TASTIERA To ONBOARD + 1 Step -1
                    Dim usc As CUscita = CType(mUscite.Item("U" & VB6.Format(i, "00")), CUscita)
                    If usc IsNot Nothing Then
                        mUscite.Remove("U" & VB6.Format(i, "00"))
                        usc.Numero = CShort(i + dif)
                        mUscite.Add(usc, "U" & VB6.Format(usc.Numero, "00"), Nothing, Nothing)
                    End If
                Next
                For i = ONBOARD + 1 To ONBOARD + dif
                    ' New outputs are undefined and unassigned. Morsetto 255 makes the IIf pick
                    ' OpenCollector, since only terminals 0 and 1 give a relay.
                    LclUscita = New CUscita(Me)
                    With LclUscita
                        .Numero = i
                        .Nome = .GetDefaultName(ModelloCentrale)
                        .ModuloUscite = 0
                        .Morsetto = 255
                        For tmp As Integer = 0 To 15
                            If tmp < 8 Then .EvLinee(tmp) = 0
                            .Assegnazioni(tmp) = 0
                        Next
                        .Tipo = IIf(.Morsetto = 0 Or .Morsetto = 1, Costanti.TipoUscita.Relè, Costanti.TipoUscita.OpenCollector)
                        .Sicurezza = 0
                        .Stato = 1
                        .Descrizione = ""
                        .Definita = False
                        .Assegnata = False
                        .Area = 1
                        .Durata = 180
                    End With
                    mUscite.Add(LclUscita, "U" & VB6.Format(LclUscita.Numero, "00"), Nothing, Nothing)
                    LclUscita = Nothing
                Next
            End If

            'Elimina i controlli per le uscite aggiuntive che il protocollo non supporta
            For Each utenteCorrente As CUtente In Utenti
                ' Entries below 9 keep the values read from the file; every user gets 255 from 9
                ' through NMAX_USCITE_MANUALI.
                For ix = 9 To NMAX_USCITE_MANUALI
                    utenteCorrente.UsciteControllabili(ix) = 255
                Next
            Next
        End If

        ' Reached only when the whole load ran, so any early exit leaves bIsEvoPlant as it was.
        bIsEvoPlant = bEvo
        Finally
        ' Runs on every exit from the Try, including the early Exit Sub statements and exceptions
        ' from any Carica, so the file number is closed and the cursor restored.
        If FileNumber > 0 Then FileClose(FileNumber)


        Cursor.Current = Cursors.Default
        End Try
    End Sub

End Class
