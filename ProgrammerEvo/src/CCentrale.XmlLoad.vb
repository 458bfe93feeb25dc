' Loads a control panel's configuration from an XML file into this CCentrale object: the panel
' data, the model and the keyed collections of lines, outputs, keypads, areas, users, actions,
' channels and external modules. CaricaXml checks that the file exists and has a PLANT root with a
' CENTRALE child, and passes that node to the panel object. It then walks CENTRALE's children in
' document order and picks a loader for each section by its tag name. Most sections filter their
' children with the item class's IsValidNode, load each one with LoadFromXml, and add it under a
' key made of a letter and the two-digit item number. MODELLO sets the model, the model-dependent
' limits and the progress maximum, so it has to come before the item sections. One counter moves
' the progress monitor forward for each loaded item or single-node section.
#Region "Imports"

Imports System.Xml
Imports Pelromex.Utils

#End Region

Partial Friend Class CCentrale

#Region "Variabili membro"

#End Region

#Region "Funzioni"

    ''' <summary>
    ''' Carica i dati della centrale dal file XML
    ''' </summary>
    ''' <param name="progressMonitor">Barra di avanzamento</param>
    ''' <param name="fullxmlfilename">Nome del file XML</param>
    ''' <returns>Esito della funzione</returns>
    ''' <remarks></remarks>
    Public Function CaricaXml(ByRef progressMonitor As ProgressMonitor,
                              ByRef fullxmlfilename As String) As Boolean

        ' ret does two jobs: first it flags whether a PLANT element exists, then it is reset and
        ' set to True only after every child of CENTRALE has been processed. Any early Return or
        ' caught exception therefore leaves the result False.
        Dim ret As Boolean = False
        ' Creo il nodo principale
        Dim xRoot As New XmlDocument

        ' A missing file gives False without raising anything. Neither ByRef argument is
        ' reassigned here; progressMonitor only has its Maximum and Value set.
        If Not System.IO.File.Exists(fullxmlfilename) Then Return False

        ' Carico il file
        xRoot.Load(fullxmlfilename)

        ' rootNode is declared but not read by the code that follows.
        Dim rootNode As XmlElement = Nothing
        ' A document with no child nodes skips the whole body, so the method returns the initial
        ' False.
        If xRoot.HasChildNodes Then
            ' The loop only checks that some top-level node is named PLANT. SelectSingleNode below
            ' needs PLANT to be the document element with a CENTRALE child directly under it.
            For Each xnode As XmlNode In xRoot.ChildNodes
                If xnode.Name = "PLANT" Then
                    ret = True
                    Exit For
                End If
            Next
            ' With no PLANT node the load stops before anything is changed.
            If Not ret Then Return False
            ' ret goes back to False here, so the PLANT check alone can never make the method
            ' succeed.
            ret = False
            ' Cerco il nodo <CENTRALE >
            Dim xCentrale As XmlNode = xRoot.SelectSingleNode("/PLANT/CENTRALE")
            ' A PLANT element without a CENTRALE child is treated as an unreadable file.
            If xCentrale Is Nothing Then Return False

            ' Carico i dati del pannello
            If Not mPanel.LoadFromXml(xCentrale) Then
                ' The panel data is read from the CENTRALE node before the model and the item
                ' sections, and outside the Try. If this step fails, the method returns False
                ' without touching the collections.
                Return False
            End If

            ' --------------------------------------------------------------------------------
            ' Ottengo il valore del modello della centrale
            ' --------------------------------------------------------------------------------
            Dim strElemento As String = String.Empty
            ' This default stays in force when the file has no MODELLO element. AggiornaModello,
            ' the DEFENDER limit change and the progress maximum run only when MODELLO is met, so
            ' MODELLO is expected before the item sections.
            ModelloCentrale = 3
            ' The Try covers the whole section loop. Any exception turns into a False result, for
            ' example from Convert.ToInt32 on a non-numeric MODELLO, from Base64 decoding of CRC,
            ' from an item loader or from a collection Add. Items added before the failure stay in
            ' their collections.
            Try
                ' i is the single progress counter shared by all sections. It grows by one for
                ' MODELLO, PROGORARIO and DIALLERS, and by one for each item loaded in the other
                ' sections. Children skipped by IsValidNode add nothing.
                Dim i As Integer = 0
                ' ProgressMax is not read anywhere in the loop.
                Dim ProgressMax As Integer = 100000
                '  Iniziamo a leggere tutti gli elementi dell'xml
                For Each node As XmlNode In xCentrale.ChildNodes
                    ' Costruisco il tag di identificazione

                    strElemento = node.Name & ": " & node.InnerText
                    ' Switcho il valore del tag
                    Select Case node.Name

                        ' --------------------------------------------------------------------------------
                        ' Modello della centrale
                        ' --------------------------------------------------------------------------------
                        Case "MODELLO"
                            ' ModelloCentrale keeps this value for the rest of the load. The
                            ' UTENTIS section reads it later to choose the special-user rule, so a
                            ' MODELLO placed after UTENTIS would leave that section working with
                            ' the earlier or default model.
                            ModelloCentrale = Convert.ToInt32(node.InnerText)

                            ' --------------------------------------------------------------------------------
                            ' Aggiorna tutto quanto relativo alla tipologia  della centrale (NEW e OLD)
                            ' --------------------------------------------------------------------------------
                            AggiornaModello(ModelloCentrale)

                            '' Increase size for America
                            If GetFamigliaCentrale(CType(ModelloCentrale, PanelModel)) = PanelFamily.DEFENDER Then
                                ' DEFENDER outputs also cover every keypad LED, so the output limit
                                ' grows by keypads × LEDs per keypad (for example 4 keypads × 8
                                ' LEDs adds 32). This runs before the progress maximum is
                                ' computed, so that maximum includes the larger output count.
                                NMAX_USCITE += CShort(NMAX_TASTIERE * NMAX_LED_TASTIERE)
                            End If

                            ' --------------------------------------------------------------------------------
                            ' Massimo numero di elementi nella progress bar
                            ' --------------------------------------------------------------------------------
                            ' Inizializzo la progress bar
                            progressMonitor.Maximum = NMAX_AREE + NMAX_PARTIZIONI +
                                    NMAX_LINEE +
                                    NMAX_USCITE +
                                    NMAX_MODULI_INPUT +
                                    NMAX_MODULI_OUTPUT +
                                    NMAX_TASTIERE +
                                    NMAX_INSERITORI +
                                    NMAX_AUDIO +
                                    NMAX_UTENTI +
                                    NMAX_FESTE +
                                    NMAX_AZIONI * NMAX_AREE +
                                    NMAX_CANALI +
                                    NMAX_CONN + 15 + NMAX_CHIAVI_EL + NMAX_SERIALS

                            '' Increase size for America
                            If GetFamigliaCentrale(CType(ModelloCentrale, PanelModel)) = PanelFamily.DEFENDER Then
                                ' DEFENDER adds a second NMAX_USCITE term, which is already the
                                ' enlarged value, plus per-MPE channel and connection steps. The
                                ' base maximum above counts actions once per area (NMAX_AZIONI *
                                ' NMAX_AREE) because action keys include the area.
                                progressMonitor.Maximum += NMAX_USCITE + NMAX_CANALI * NMAX_MPE +
                                    (NMAX_CANALI + NMAX_CONN) * (NMAX_MPE - 1) +
                                    NMAX_MPE * 2
                            End If

                            ' Incremento il contatore e lo visualizzo
                            i += 1
                            ' The progress maximum is the sum of all per-type limits plus 15, with
                            ' the DEFENDER extras added when that family applies. For example,
                            ' with NMAX_MPE = 4 the extra term is NMAX_USCITE + 4·NMAX_CANALI +
                            ' 3·(NMAX_CANALI + NMAX_CONN) + 8. The model itself then counts as the
                            ' first progress step.
                            progressMonitor.Value = i
                            ' Nothing follows the Select inside the loop, so Continue For here
                            ' ends the iteration just as reaching End Select would.
                            Continue For

                        ' --------------------------------------------------------------------------------
                        ' CRC dialler
                        ' --------------------------------------------------------------------------------
                        Case "CRC"
                            ' The CRC text is decoded from Base64 into the dialler's byte array.
                            ' Text that is not valid Base64 throws, and the Catch turns that into
                            ' a False result.
                            mDialler.CodiceCRC_Centrale = Convert.FromBase64String(node.InnerText)

                            ' Swap Nibbles
                            DumpCRC(mDialler.CodiceCRC_Centrale)

                            ' The CRC section adds no progress step, unlike the other single-node
                            ' sections.
                            Continue For

                        ' --------------------------------------------------------------------------------
                        ' LINEE
                        ' --------------------------------------------------------------------------------
                        Case "LINEE"
                            ' Each child of LINEE is checked with CLinea.IsValidNode first.
                            ' Children that fail the check are skipped silently and add no
                            ' progress step, while a valid child that fails to load aborts the
                            ' whole load.
                            For Each xLinea As XmlNode In node.ChildNodes
                                If CLinea.IsValidNode(xLinea) Then
                                    ' Every line object gets this CCentrale as its owner, as do
                                    ' all the item classes below.
                                    Dim Linea As New CLinea(Me)
                                    If Linea.LoadFromXml(xLinea) Then
                                        mLinee.Add(Linea, "L" & Format(Linea.Numero, "00"))
                                    Else
                                        ' Returning from inside the Try skips the final ret =
                                        ' True, so the caller gets False. The lines already added
                                        ' stay in mLinee.
                                        Return False
                                    End If
                                    ' Clearing the local only drops this method's reference; the
                                    ' object lives on in mLinee.
                                    Linea = Nothing
                                    i += 1
                                    progressMonitor.Value = i
                                End If
                            Next

                        ' --------------------------------------------------------------------------------
                        ' USCITE
                        ' --------------------------------------------------------------------------------
                        Case "USCITE"
                            ' Outputs follow the same validate, load, add and count pattern as
                            ' lines, keyed "U" plus two digits, for example "U07".
                            For Each xUscita As XmlNode In node.ChildNodes
                                If CUscita.IsValidNode(xUscita) Then
                                    ' LclUscita is declared outside this method, unlike Linea. It
                                    ' is set back to Nothing after each item so it does not keep
                                    ' pointing at the last loaded output.
                                    LclUscita = New CUscita(Me)
                                    If LclUscita.LoadFromXml(xUscita) Then
                                        mUscite.Add(LclUscita, "U" & Format(LclUscita.Numero, "00"))
                                    Else
                                        Return False
                                    End If
                                    LclUscita = Nothing
                                    i += 1
                                    progressMonitor.Value = i
                                End If
                            Next

                        ' --------------------------------------------------------------------------------
                        ' TASTIERE
                        ' --------------------------------------------------------------------------------
                        Case "TASTIERE"
                            ' Keypads are filtered with CTastiera.IsValidNode and keyed "T" plus
                            ' two digits.
                            For Each xtastiera As XmlNode In node.ChildNodes
                                If CTastiera.IsValidNode(xtastiera) Then
                                    LclTastiera = New CTastiera(Me)
                                    If LclTastiera.LoadFromXml(xtastiera) Then
                                        ' A keypad that the file marks as present is flagged
                                        ' HasBeenRead. Absent keypads are still added to
                                        ' mTastiere, but without that flag.
                                        If LclTastiera.Presente Then
                                            LclTastiera.HasBeenRead = True
                                        End If

                                        ' The keypad is added whether or not it is present, so
                                        ' mTastiere holds every valid keypad entry from the file.
                                        mTastiere.Add(LclTastiera, "T" & Format(LclTastiera.Numero, "00"))
                                    Else
                                        Return False
                                    End If
                                    LclTastiera = Nothing
                                    i += 1
                                    progressMonitor.Value = i
                                End If
                            Next

                        ' --------------------------------------------------------------------------------
                        ' AREE
                        ' --------------------------------------------------------------------------------
                        Case "AREE"
                            ' Areas are keyed "A" plus two digits, for example area 2 becomes
                            ' "A02".
                            For Each xAree As XmlNode In node.ChildNodes
                                If CArea.IsValidNode(xAree) Then
                                    ' LclArea is reused across iterations and cleared after each
                                    ' add, like the other Lcl locals.
                                    LclArea = New CArea(Me)
                                    If LclArea.LoadFromXml(xAree) Then
                                        mAree.Add(LclArea, "A" & Format(LclArea.Numero, "00"))
                                    Else
                                        Return False
                                    End If
                                    LclArea = Nothing
                                    i += 1
                                    progressMonitor.Value = i
                                End If
                            Next

                        ' --------------------------------------------------------------------------------
                        ' PARTIZIONI
                        ' --------------------------------------------------------------------------------
                        Case "PARTIZIONI"
                            ' Partitions use a local declared in the loop and are keyed "P" plus
                            ' two digits.
                            For Each xPartizione As XmlNode In node.ChildNodes
                                If CPartizione.IsValidNode(xPartizione) Then
                                    Dim Partizione As New CPartizione(Me)
                                    If Partizione.LoadFromXml(xPartizione) Then
                                        mPartizioni.Add(Partizione, "P" & Format(Partizione.Numero, "00"))
                                    Else
                                        Return False
                                    End If
                                    Partizione = Nothing
                                    i += 1
                                    progressMonitor.Value = i
                                End If
                            Next

                        ' --------------------------------------------------------------------------------
                        ' MODULI DI INPUT
                        ' --------------------------------------------------------------------------------
                        Case "MODULIIN"
                            ' Unlike most sections, input modules have no IsValidNode filter.
                            ' Every child of MODULIIN is passed to LoadFromXml, so any child the
                            ' loader rejects makes the whole load fail.
                            For Each xModuloInput As XmlNode In node.ChildNodes
                                ' Input and output modules share CModuloInOut. The two sections
                                ' differ only in the constructor's first argument, the target
                                ' collection and the key letter ("I" or "O").
                                LclModuloIN = New CModuloInOut(2, Me)
                                If LclModuloIN.LoadFromXml(xModuloInput) Then
                                    ' As with keypads, only modules the file marks as present get
                                    ' HasBeenRead set, but every loaded module is added.
                                    If LclModuloIN.Presente Then
                                        LclModuloIN.HasBeenRead = True
                                    End If
                                    mModuliInput.Add(LclModuloIN, "I" & Format(LclModuloIN.Numero, "00"))
                                Else
                                    Return False
                                End If
                                LclModuloIN = Nothing
                                i += 1
                                progressMonitor.Value = i
                            Next

                        ' --------------------------------------------------------------------------------
                        ' MODULI DI OUTPUT
                        ' --------------------------------------------------------------------------------
                        Case "MODULIOUT"
                            ' Output modules, like input modules, skip the IsValidNode filter and
                            ' send every child of MODULIOUT to LoadFromXml.
                            For Each xModuloOutput As XmlNode In node.ChildNodes
                                LclModuloOUT = New CModuloInOut(3, Me)
                                If LclModuloOUT.LoadFromXml(xModuloOutput) Then
                                    If LclModuloOUT.Presente Then
                                        LclModuloOUT.HasBeenRead = True
                                    End If
                                    ' Output module keys start with "O", for example module 1
                                    ' becomes "O01". This keeps them apart from input module keys.
                                    mModuliOutput.Add(LclModuloOUT, "O" & Format(LclModuloOUT.Numero, "00"))
                                Else
                                    Return False
                                End If
                                LclModuloOUT = Nothing
                                i += 1
                                progressMonitor.Value = i
                            Next

                        ' --------------------------------------------------------------------------------
                        ' INSERITORI
                        ' --------------------------------------------------------------------------------
                        Case "INSERITORI"
                            ' Inserters are filtered with CInseritore.IsValidNode before loading.
                            For Each xInseritore As XmlNode In node.ChildNodes
                                If CInseritore.IsValidNode(xInseritore) Then
                                    LclInseritore = New CInseritore(Me)
                                    If LclInseritore.LoadFromXml(xInseritore) Then
                                        If LclInseritore.Presente Then
                                            LclInseritore.HasBeenRead = True
                                        End If
                                        ' The key prefix comes from the object's IDChar instead of
                                        ' a fixed letter, so the letter in front of the two-digit
                                        ' number depends on what LoadFromXml read.
                                        mInseritori.Add(LclInseritore, LclInseritore.IDChar & Format(LclInseritore.Numero, "00"))
                                    Else
                                        Return False
                                    End If
                                    LclInseritore = Nothing
                                    i += 1
                                    progressMonitor.Value = i
                                End If
                            Next

                        ' --------------------------------------------------------------------------------
                        ' MODULI AUDIO
                        ' --------------------------------------------------------------------------------
                        Case "MODULIAUDIO"
                            ' Audio modules are CMicrofono objects and are filtered with
                            ' CMicrofono.IsValidNode.
                            For Each xModuloAudio As XmlNode In node.ChildNodes
                                If CMicrofono.IsValidNode(xModuloAudio) Then

                                    ' One CMicrofono is created and loaded for each valid child.
                                    LclModuloAudio = New CMicrofono(Me)
                                    If LclModuloAudio.LoadFromXml(xModuloAudio) Then
                                        ' As with inserters, the key prefix comes from IDChar and
                                        ' is followed by the number padded to two digits.
                                        mModuliAudio.Add(LclModuloAudio, LclModuloAudio.IDChar & Format(LclModuloAudio.Numero, "00"))
                                    Else
                                        Return False
                                    End If
                                    LclModuloAudio = Nothing
                                    i += 1
                                    progressMonitor.Value = i
                                End If
                            Next

                        ' --------------------------------------------------------------------------------
                        ' UTENTI
                        ' --------------------------------------------------------------------------------
                        Case "UTENTI"
                            ' Ordinary users are filtered with CUtente.IsValidNode.
                            For Each xUtente As XmlNode In node.ChildNodes
                                If CUtente.IsValidNode(xUtente) Then
                                    LclUtente = New CUtente(Me)
                                    If LclUtente.LoadFromXml(xUtente) Then
                                        ' Ordinary user keys use "XU" plus two digits, for example
                                        ' user 7 becomes "XU07". They share mUtenti with the
                                        ' special users below, which use the keys "XM1" and "XTI".
                                        mUtenti.Add(LclUtente, "XU" & Format(LclUtente.Numero, "00"))
                                    Else
                                        Return False
                                    End If
                                    LclUtente = Nothing
                                    i += 1
                                    progressMonitor.Value = i
                                End If
                            Next

                        ' --------------------------------------------------------------------------------
                        ' UTENZE SPECIALI
                        ' --------------------------------------------------------------------------------
                        Case "UTENTIS"
                            ' n numbers the special users loaded so far, starting at 1. It
                            ' advances only when a load succeeds, so it decides both the key and
                            ' when to stop.
                            Dim n As Integer = 1
                            For Each xUtente As XmlNode In node.ChildNodes
                                ' Bug aperto 1233
                                Select Case GetFamigliaCentrale(CType(ModelloCentrale, PanelModel))
                                    ' The family comes from ModelloCentrale as it stands when this
                                    ' section is reached: the file's MODELLO value if that came
                                    ' earlier, otherwise the default 3.
                                    Case PanelFamily.DEFENDER

                                        ' Inutile andare oltre la XM02
                                        If Not n > 2 Then

                                            ' Special users have no IsValidNode filter. The first
                                            ' two children are loaded as they are, and any
                                            ' children after them are ignored without a progress
                                            ' step.
                                            LclUtente = New CUtente(Me)
                                            If LclUtente.LoadFromXml(xUtente) Then
                                                ' The first special user gets the key "XM" plus n
                                                ' formatted with one digit, which is "XM1". The
                                                ' second gets the fixed key "XTI".
                                                Select Case n
                                                    Case 1
                                                        LclStr = "XM" & Format(n, "0")
                                                    Case 2
                                                        LclStr = "XTI"
                                                End Select
                                                ' LclStr is declared outside this method. Only the
                                                ' two cases above can reach this Add, because n > 2
                                                ' skips the block.
                                                mUtenti.Add(LclUtente, LclStr)
                                                n += 1
                                            Else
                                                Return False
                                            End If
                                            ' The progress step is counted only for loaded special
                                            ' users, so at most two steps come from this section.
                                            i += 1
                                            progressMonitor.Value = i
                                            ' The reference is cleared after the progress update,
                                            ' which is the reverse of the order used in the other
                                            ' sections. The effect is the same.
                                            LclUtente = Nothing
                                        End If

                                    ' Only DEFENDER panels load special users. Other families read
                                    ' nothing from this section and add no progress step.
                                    Case Else
                                End Select
                            Next

                        ' --------------------------------------------------------------------------------
                        ' PROGRAMMATORE ORARIO
                        ' --------------------------------------------------------------------------------
                        Case "PROGORARIO"
                            ' The whole PROGORARIO node is passed to the scheduler object, which
                            ' counts as one progress step however many children it has.
                            If mProgrammatoreOrario.LoadFromXml(node) Then
                                i += 1
                                progressMonitor.Value = i
                            Else
                                Return False
                            End If
                            ' This Continue For only ends the current iteration early. Nothing
                            ' follows the Select.
                            Continue For

                        ' --------------------------------------------------------------------------------
                        ' FESTE
                        ' --------------------------------------------------------------------------------
                        Case "FESTE"
                            ' Holidays are filtered with CFeste.IsValidNode and keyed "F" plus two
                            ' digits.
                            For Each xFesta As XmlNode In node.ChildNodes
                                If CFeste.IsValidNode(xFesta) Then
                                    ' LclFesta is created fresh for each valid child and cleared
                                    ' after it is added.
                                    LclFesta = New CFeste(Me)
                                    If LclFesta.LoadFromXml(xFesta) Then
                                        mFeste.Add(LclFesta, "F" & Format(LclFesta.Numero, "00"))
                                    Else
                                        Return False
                                    End If
                                    LclFesta = Nothing
                                    i += 1
                                    progressMonitor.Value = i
                                End If
                            Next

                        ' --------------------------------------------------------------------------------
                        ' AZIONI
                        ' --------------------------------------------------------------------------------
                        Case "AZIONI"
                            ' Actions are filtered with CAzione.IsValidNode before loading.
                            For Each XmlAzione As XmlNode In node.ChildNodes
                                If CAzione.IsValidNode(XmlAzione) Then
                                    LclAzione = New CAzione(Me)
                                    If LclAzione.LoadFromXml(XmlAzione) Then
                                        ' The key includes the action's area: "Z", the area as one
                                        ' digit, then the number as two digits. Area 2, action 7
                                        ' gives "Z207". This matches the NMAX_AZIONI * NMAX_AREE
                                        ' term in the progress maximum.
                                        mAzioni.Add(LclAzione, "Z" & Format(LclAzione.Area, "0") & Format(LclAzione.Numero, "00"))
                                    Else
                                        Return False
                                    End If
                                    LclAzione = Nothing
                                    i += 1
                                    progressMonitor.Value = i
                                End If
                            Next

                        ' --------------------------------------------------------------------------------
                        ' CANALI
                        ' --------------------------------------------------------------------------------
                        Case "CANALI"
                            ' Channels are filtered with CCanale.IsValidNode and keyed "N" plus
                            ' two digits.
                            For Each xCanale As XmlNode In node.ChildNodes
                                If CCanale.IsValidNode(xCanale) Then
                                    ' A channel that fails to load aborts the load like every
                                    ' other item.
                                    LclCanale = New CCanale(Me)
                                    If LclCanale.LoadFromXml(xCanale) Then
                                        mCanali.Add(LclCanale, "N" & Format(LclCanale.Numero, "00"))
                                    Else
                                        Return False
                                    End If
                                    LclCanale = Nothing
                                    i += 1
                                    progressMonitor.Value = i
                                End If
                            Next

                        ' --------------------------------------------------------------------------------
                        ' DIALLERS
                        ' --------------------------------------------------------------------------------
                        Case "DIALLERS"
                            ' Only the first child of DIALLERS is loaded; any further children are
                            ' ignored.
                            Dim xDialler As XmlNode = node.FirstChild
                            ' An empty DIALLERS section is not an error. It simply adds no
                            ' progress step.
                            If xDialler IsNot Nothing Then
                                If mDialler.LoadFromXml(xDialler) Then
                                    i += 1
                                    progressMonitor.Value = i
                                Else
                                    Return False
                                End If
                            End If
                            Continue For

                        ' --------------------------------------------------------------------------------
                        ' DIALLERS MPE
                        ' --------------------------------------------------------------------------------
                        Case "DIALLERS_MPE"
                            ' This tag was used by EvoX helios. 
                            ' The ID was detected by the first byte of connection CONN 
                            ' so the tag shuold be ablanck tag!
                            Continue For

                        ' --------------------------------------------------------------------------------
                        ' CONNESSIONI
                        ' --------------------------------------------------------------------------------
                        Case "CONNESSIONI"
                            ' This tag was used by EvoX helios. 
                            ' The ID was detected by the first byte of connection CONN 
                            ' so the tag shuold be ablanck tag!
                            Continue For

                        ' Tags are filtered with CTags.IsValidNode and keyed "E" plus two digits.
                        Case "TAGS"
                            For Each xATag As XmlNode In node.ChildNodes
                                If CTags.IsValidNode(xATag) Then
                                    lclTag = New CTags(Me)
                                    If lclTag.LoadFromXml(xATag) Then
                                        ' For example, tag 12 becomes "E12" in mTags.
                                        mTags.Add(lclTag, "E" & Format(lclTag.Numero, "00"))
                                    Else
                                        Return False
                                    End If
                                    lclTag = Nothing
                                    i += 1
                                    progressMonitor.Value = i
                                End If
                            Next

                        ' SERIALS entries are filtered with CSerials.IsValidNode and keyed "Q"
                        ' plus two digits.
                        Case "SERIALS"
                            For Each xATag As XmlNode In node.ChildNodes
                                If CSerials.IsValidNode(xATag) Then
                                    lclserials = New CSerials(Me)
                                    If lclserials.LoadFromXml(xATag) Then
                                        ' The loop variable is named xATag, as in the TAGS case,
                                        ' but here it holds serial entries.
                                        mSerials.Add(lclserials, "Q" & Format(lclserials.Numero, "00"))
                                    Else
                                        Return False
                                    End If
                                    lclserials = Nothing
                                    i += 1
                                    progressMonitor.Value = i
                                End If
                            Next

                        ' External modules are accepted either when CModuloEsterno.IsValidNode
                        ' passes or when the child's name matches the Like pattern "MODULO_*". Or
                        ' does not short-circuit, so both tests are evaluated.
                        Case "MODULIESTERNI"
                            For Each xATag As XmlNode In node.ChildNodes
                                If CModuloEsterno.IsValidNode(xATag) Or xATag.Name Like "MODULO_*" Then
                                    LclModuloEsterno = New CModuloEsterno(Me)
                                    If LclModuloEsterno.LoadFromXml(xATag) Then
                                        ' Every accepted module is first added to mModPro under
                                        ' "W" plus its number padded to two digits. This happens
                                        ' before any type change below.
                                        mModPro.Add(LclModuloEsterno, "W" & LclModuloEsterno.Numero.ToString("00"))
                                        ' Moduli CT-BUS, LAN e wireless: come in Carica, il tipo letto ricrea il modulo.
                                        If Not CModuloEsterno.IsValidNode(xATag) Then
                                            ' The type read from the file is saved first, because
                                            ' the next line overwrites Tipo and ChangeMPEType
                                            ' needs both the old type and the new one.
                                            Dim oldaccess As Integer = LclModuloEsterno.Tipo
                                            LclModuloEsterno.Tipo = TIPO_DA_RIPOSIZIONARE
                                            ' ChangeMPEType receives the module number, the saved
                                            ' type and TIPO_DA_RIPOSIZIONARE.
                                            ChangeMPEType(LclModuloEsterno.Numero, oldaccess, TIPO_DA_RIPOSIZIONARE)
                                            ' The object that GetMPE returns for the same number
                                            ' is loaded again from the same node. Whatever object
                                            ' the type change left in place therefore ends up with
                                            ' the file's data.
                                            GetMPE(LclModuloEsterno.Numero).LoadFromXml(xATag)
                                        End If
                                    Else
                                        ' A module rejected by its first LoadFromXml aborts the
                                        ' whole load.
                                        Return False
                                    End If
                                    LclModuloEsterno = Nothing
                                    i += 1
                                    ' Each external module counts as one progress step, whichever
                                    ' path it took.
                                    progressMonitor.Value = i
                                End If
                            Next
                    End Select

                Next

                ' Return true
                ret = True
            Catch ex As Exception
                ' The exception is absorbed here: ret keeps its False value and the message goes
                ' into strElemento.
                strElemento = ex.Message
            End Try
        End If
        ' True means CENTRALE was found, the panel loaded and every section was processed without
        ' a rejected item or exception. Unknown tags and the two ignored dialler tags do not
        ' affect the result.
        Return ret

    End Function

#End Region

End Class
