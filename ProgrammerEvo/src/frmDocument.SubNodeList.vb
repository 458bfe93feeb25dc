' Fills the lsvwDocument list with the objects that can still be added under the tree node
' currently selected, so the list works as a pool of free items for that node. InitListaSottoNodi
' returns early unless both CentraleCorrente and NodoCorrente are set. Otherwise it refreshes the
' combo boxes, clears the list and ItemCorr, and checks the matching view toolbar button. It then
' picks a branch from the first character of NodoCorrente.Name and, in most branches, its second,
' fifth or sixth character. Most branches walk one collection of CentraleCorrente, keep only
' entries whose flags mark them free, and add them with a key made of a letter plus a two-digit
' number, a "key : name" caption and an image index. The wireless branches pass the list view to
' the module object, which fills it itself, and every run that passes the guards ends by calling
' InitPicDocument.
Imports Pelromex.Utils

Partial Class frmDocument
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
    Private Sub InitListaSottoNodi()

        If CentraleCorrente Is Nothing Then Exit Sub
        ' The combo boxes are refreshed as soon as a CentraleCorrente exists, even when
        ' NodoCorrente is missing. Both early exits happen before the list is cleared, so in those
        ' cases the list keeps whatever it showed before.
        InitComboBoxes()
        ' NODO SEMPRE CORRETTO!!! IN QUANTO L'EVENTO ONJECTTOCREATE
        ' SI VERIFICA ENTRANDO NEL NODO CORRENTE
        If IsNothing(NodoCorrente) Then Exit Sub
        With frmMain
            ' Writes a debug trace carrying the name of the node being expanded.
            .ADebug("InitListaSottonodi " & NodoCorrente.Name)
        End With
        Dim Nodo As TreeNode
        Dim chiave As String  'chiave del nodo
        Dim Testo As String
        Dim ImageIndex As Short
        Dim Item As ListViewItem

        Dim Mask As Long
        Dim Bit As Byte


        Dim LimiteSuperiorePartizioni As Short
        Dim i As Short

        Dim LimiteInfOggetti As Short
        Dim LimiteSupOggetti As Short


        ' LimiteInfOggetti stays at 1, so the user loop in the "X" branch always starts from user
        ' number 1.
        LimiteInfOggetti = 1


        'solo se esiste qualch'elemento del nodo o è già un ambiente od una partizione visualizza
        'il contenuto
        Nodo = NodoCorrente.FirstNode
        ' Every branch starts from an empty list. The "I" and "O" branches depend on this, because
        ' they use Items.Count as the number of rows added so far.
        lsvwDocument.Items.Clear()

        ' Clearing ItemCorr keeps it from pointing at an item that was removed together with the
        ' old rows.
        ItemCorr = Nothing 'non ci sono nodi selezionati all'inizio.
        'alla prossima selezione verra allocato qualcosa.
        CType(modCE64.fmainform.tlbVisualizza.Items(lsvwDocument.View), ToolStripButton).Checked = True




        ' Only the first character of the node name chooses the branch. A first character that
        ' matches no case leaves the list empty.
        Select Case Strings.Left(NodoCorrente.Name, 1)
            Case "Y" 'CICLO SU AREE
                ' Areas are offered only while the central tree tab is selected and only to an
                ' operator whose Livello is CE64TLCC. Even then, only the undefined area whose
                ' number equals PrimaAreaLibera.Numero is added, so at most one area appears.
                If IsTabCentraleTreeSelected() Then
                    ImageIndex = 1


                    'primo ciclo per le aree assegnabili 
                    For Each LclArea In modCE64.CentraleCorrente.Aree
                        If Not LclArea.Definita Then
                            ' For example, area 3 named " Hall " gives the key "A03" and the
                            ' caption "A03 : Hall", because Trim drops the spaces.
                            chiave = "A" & Format(LclArea.Numero, "00")
                            Testo = chiave & " : " & Trim(LclArea.Nome)

                            If OperatoreCorrente.Livello = UserCE64T.COperatore.CE64TLivelli.CE64TLCC Then
                                If LclArea.Numero = modCE64.CentraleCorrente.PrimaAreaLibera.Numero Then
                                    Item = lsvwDocument.Items.Add(chiave, Testo, ImageIndex)
                                End If
                            End If
                        End If
                    Next
               End If
            Case "P"
                Dim LclPartizioni As CPartizione

                ' A second character "A" lists every partition whose Assegnata is false. Any other
                ' second character uses the whole node name as the key into Partizioni, then lists
                ' that partition's lines and its dependent areas.
                If Mid(NodoCorrente.Name, 2, 1) = "A" Then
                    ImageIndex = 2

                    'primo ciclo per le partizioni assegnabili 
                    For Each LclPartizioni In modCE64.CentraleCorrente.Partizioni
                        If Not LclPartizioni.Assegnata Then
                            chiave = "P" & Format(LclPartizioni.Numero, "00")

                            Testo = chiave & " : " & Trim(LclPartizioni.Nome)
                            lsvwDocument.Items.Add(chiave, Testo, ImageIndex)
                        End If
                    Next
                Else
                   'ciclo su linee
                    LclPartizione = modCE64.CentraleCorrente.Partizioni.Item(NodoCorrente.Name)

                    ' A line is listed only if all of these hold: it is defined and assigned, it
                    ' has the same Area as the partition, its Partizione mask lacks this
                    ' partition's bit, and its number is not NMAX_LINEE + 1.
                    For Each LclLinea In modCE64.CentraleCorrente.Linee
                        If LclLinea.Definita Then
                            If LclLinea.Assegnata Then
                                If LclLinea.Area = LclPartizione.Area Then
                                    ' Each partition owns one bit. Partition 3 gives Mask = 2^2 =
                                    ' 4, so a line with Partizione = 5 (binary 101) already has
                                    ' the bit and is skipped, while Partizione = 2 lacks it and is
                                    ' listed.
                                    Mask = 2 ^ (LclPartizione.Numero - 1)
                                    If ((LclLinea.Partizione And Mask) <> Mask) And LclLinea.Numero <> (Costanti.NMAX_LINEE + 1) Then
                                        chiave = "L" & Format(LclLinea.Numero, "00")
                                        Testo = chiave & " : " & Trim(LclLinea.Nome) & " - " & LclLinea.IDChar & _
                                                Format(LclLinea.Numero, "00")
                                        ' The image index is TipoRFL shifted by 4, so TipoRFL 0
                                        ' uses image 4 and TipoRFL 1 uses image 5.
                                        lsvwDocument.Items.Add(chiave, Testo, LclLinea.TipoRFL + 4)
                                    End If
                                End If
                            End If
                        End If
                    Next


                    'ciclo sulle aree dipendenti
                    LclArea = modCE64.CentraleCorrente.Aree.Item("A" & Format(LclPartizione.Area, "00"))
                    'N.B. LclArea è l'area della partizione!
                    If Not LclArea Is Nothing Then

                        ' The dependent-area pass runs only when the partition's own area was
                        ' found in Aree. It scans every defined area whose Dipendenza is nonzero.
                        Dim LclAreaDip As CArea
                        For Each LclAreaDip In modCE64.CentraleCorrente.Aree
                            If LclAreaDip.Definita Then
                                If LclAreaDip.Dipendenza <> 0 Then
                                    ' Bit selects the partition's area inside Dipendenza: area 2
                                    ' gives 2^1 = 2, and an area equal to NMAX_AREE is set to 128
                                    ' directly. Bit is a Byte, so the computed power has to stay
                                    ' within 0 to 255.
                                    If LclPartizione.Area = Costanti.NMAX_AREE Then
                                        Bit = 128
                                    Else
                                        Bit = 2 ^ (LclPartizione.Area - 1)
                                    End If
                                    If (LclAreaDip.Dipendenza And Bit) = Bit Then
                                        Mask = 2 ^ (LclPartizione.Numero - 1)
                                        ' A dependent area is listed only if its PartAreaCom does
                                        ' not yet hold this partition's bit. Mask is built the
                                        ' same way as for the lines.
                                        If ((LclAreaDip.PartAreaCom And Mask) <> Mask) Then    'assente nella mia PartAreaCom
                                            'inserisco il primo TAG
                                            chiave = "A" & Format(LclAreaDip.Numero, "00")
                                            Testo = chiave & " : " & Trim(LclAreaDip.Nome)
                                            'inserisco il secondo TAG
                                            chiave = "A" & Format(LclArea.Numero, "00") & Format(LclAreaDip.Numero, "00")
                                            lsvwDocument.Items.Add(chiave, Testo, 26)
                                        End If
                                    End If
                                End If
                            End If
                        Next
                    End If


                End If
            Case "L"


                ' The "L" branch lists something only when the second character is "A". It shows
                ' defined lines that are not yet assigned, with the same key, caption and image
                ' scheme as the partition's line rows.
                If Mid(NodoCorrente.Name, 2, 1) = "A" Then
                    'primo ciclo per le linee assegnabili 
                    For Each LclLinea In modCE64.CentraleCorrente.Linee
                        If LclLinea.Definita Then
                            If Not LclLinea.Assegnata Then
                                chiave = "L" & Format(LclLinea.Numero, "00")
                                Testo = chiave & " : " & Trim(LclLinea.Nome) & " - " & LclLinea.IDChar & _
                                        Format(LclLinea.Numero, "00")
                                lsvwDocument.Items.Add(chiave, Testo, LclLinea.TipoRFL + 4)
                            End If
                        End If
                    Next
                End If

            Case "I"

                ' Input modules are listed only when the second character is "Y". The first pass
                ' counts present, wired modules by NLinee 2, 4 or 8 and skips the module numbered
                ' NMAX_MODULI_INPUT. A module with any other NLinee value is not counted in any
                ' group.
                If Mid(NodoCorrente.Name, 2, 1) = "Y" Then
                    ImageIndex = 3
                    'CICLO PER CONTARE I MODULI DI ESPANSIONE DI INGRESSO 
                    'PRESENTI CHE SONO DA 2-4-8LINEE
                    Dim NMOD2LIN As Integer = 0
                    Dim NMOD4LIN As Integer = 0
                    Dim NMOD8LIN As Integer = 0
                    For Each LclModulo In modCE64.CentraleCorrente.ModuliInput
                        If LclModulo.Presente And LclModulo.Wireless = 0 Then
                            If LclModulo.Numero <> Costanti.NMAX_MODULI_INPUT Then
                                If LclModulo.NLinee = 2 Then
                                    NMOD2LIN = NMOD2LIN + 1
                                Else
                                    If LclModulo.NLinee = 4 Then
                                        NMOD4LIN = NMOD4LIN + 1
                                    Else
                                        If LclModulo.NLinee = 8 Then
                                            NMOD8LIN = NMOD8LIN + 1
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    Next

                    'CICLO INSERITOREINPUT
                    For Each LclModulo In modCE64.CentraleCorrente.ModuliInput
                        If Not LclModulo.Presente Then
                            chiave = "I" & Format(LclModulo.Numero, "00")

                            Testo = chiave & " : " & Trim(LclModulo.Nome)
                            'INSERIMENTO MODULO NELLA LISTA
                            'SE N° PRIMI MODULI+N° MODULI AGGIUNTIVI (4 E 2) 
                            'E'MINORE AL MAX NUM DI MODULI PER TIPO (2EN E 4EN)
                            If lsvwDocument.Items.Count + NMOD2LIN < Costanti.NMAX_MODULI_2LINEE And _
                                   lsvwDocument.Items.Count + NMOD4LIN < Costanti.NMAX_MODULI_4LINEE And _
                                   lsvwDocument.Items.Count + NMOD8LIN < Costanti.NMAX_MODULI_8LINEE Then
                                    lsvwDocument.Items.Add(chiave, Testo, ImageIndex)
                            End If
                        End If
                    Next
                End If
            Case "O"

                If Mid(NodoCorrente.Name, 2, 1) = "Y" Then
                    ImageIndex = 3
                    Dim NMOD4USCITE As Integer = 0
                    Dim NMOD8USCITE As Integer = 0


                    ' Output modules follow the same count-then-cap scheme, counting present,
                    ' wired modules with NUscite 4 or 8, skipping the one numbered
                    ' NMAX_MODULI_OUTPUT, and checking two limits.
                    For Each LclModulo In modCE64.CentraleCorrente.ModuliOutput
                        If LclModulo.Presente And LclModulo.Wireless = 0 Then
                            If LclModulo.Numero <> Costanti.NMAX_MODULI_OUTPUT Then
                                If LclModulo.NUscite = 4 Then
                                    NMOD4USCITE = NMOD4USCITE + 1
                                Else
                                    If LclModulo.NUscite = 8 Then
                                        NMOD8USCITE = NMOD8USCITE + 1
                                    End If
                                End If
                            End If
                        End If
                    Next
                    For Each LclModulo In modCE64.CentraleCorrente.ModuliOutput
                        If Not LclModulo.Presente Then
                            chiave = "O" & Format(LclModulo.Numero, "00")
                            Testo = chiave & " : " & Trim(LclModulo.Nome)
                            If lsvwDocument.Items.Count + NMOD4USCITE < Costanti.NMAX_MODULI_4USCITE And _
                                   lsvwDocument.Items.Count + NMOD8USCITE < Costanti.NMAX_MODULI_8USCITE Then
                                lsvwDocument.Items.Add(chiave, Testo, ImageIndex)
                            End If
                        End If
                    Next
                ElseIf Mid(NodoCorrente.Name, 2, 1) = "A" Then
                    ' With a second character "A", this lists defined, unassigned outputs numbered
                    ' up to NMAX_USCITE. The code is identical to the "U" branch with "Y", so a
                    ' change to one should be made in both.
                    For Each LclUscita In modCE64.CentraleCorrente.Uscite
                        'inserimento electronica senza sicurezza integrata
                        '2002 NO RELE AUSILIARIA
                        'RELE' AUSILIARIA POSSIBILE SOLO SU CENTRALI PIATTAFORMA M3
                        If LclUscita.Definita And LclUscita.Numero <= Costanti.NMAX_USCITE Then
                            If Not LclUscita.Assegnata Then
                                If LclUscita.Tipo = 2 Then
                                    'tipo ausiliaria 'sirena' 'lampeggiante'
                                    'con shift aggiuntivo ImageIndex
                                    ImageIndex = 2 * LclUscita.Tipo + 9 'solo senza sicurezza H
                                Else
                                    ' Other types add Sicurezza: Tipo 1 with Sicurezza 1 gives 2 +
                                    ' 1 + 9 = 12, and with Sicurezza 0 gives 11.
                                    ImageIndex = 2 * LclUscita.Tipo + LclUscita.Sicurezza + 9
                                End If

                                chiave = "U" & Format(LclUscita.Numero, "00")
                                Testo = chiave & " : " & Trim(LclUscita.Nome) & " - " & LclUscita.IDChar & Format(LclUscita.Numero, "00")
                                lsvwDocument.Items.Add(chiave, Testo, ImageIndex)

                            End If
                        End If
                    Next
                End If
            Case "U"
                ' This matches the "O" branch with "A", so both produce the same rows and images.
                If Mid(NodoCorrente.Name, 2, 1) = "Y" Then
                    For Each LclUscita In modCE64.CentraleCorrente.Uscite
                        'inserimento electronica senza sicurezza integrata
                        '2002 NO RELE AUSILIARIA
                        'RELE' AUSILIARIA POSSIBILE SOLO SU CENTRALI PIATTAFORMA M3
                        If LclUscita.Definita And LclUscita.Numero <= Costanti.NMAX_USCITE Then
                            If Not LclUscita.Assegnata Then
                                If LclUscita.Tipo = 2 Then
                                    'tipo ausiliaria 'sirena' 'lampeggiante'
                                    'con shift aggiuntivo ImageIndex
                                    ImageIndex = 2 * LclUscita.Tipo + 9 'solo senza sicurezza H
                                Else
                                    ImageIndex = 2 * LclUscita.Tipo + LclUscita.Sicurezza + 9
                                End If

                                chiave = "U" & Format(LclUscita.Numero, "00")
                                Testo = chiave & " : " & Trim(LclUscita.Nome) & " - " & LclUscita.IDChar & Format(LclUscita.Numero, "00")
                                lsvwDocument.Items.Add(chiave, Testo, ImageIndex)

                            End If
                        End If
                    Next

                End If
               Case "T"

                If Mid(NodoCorrente.Name, 2, 1) = "Y" Then
                    ' Keyboards are listed only when PrimaTastieraLibera exists. Each keyboard
                    ' whose Presente is false appears twice: first with image 44 and a key
                    ' starting with "T", then with image 45 and a key starting with "h".
                    If Not modCE64.CentraleCorrente.PrimaTastieraLibera Is Nothing Then
                        ImageIndex = 44
                        
                        Dim ImageIndexLCD As Short
                        ImageIndexLCD = 45

                        ' Sets the list's tab order position whenever the keyboard rows are built.
                        lsvwDocument.TabIndex = 7
                        LimiteSuperiorePartizioni = 9


                        'primo ciclo per le tastiere 2030 (parte 1XX)
                        For Each LclTastiera In modCE64.CentraleCorrente.Tastiere                                                        
                            'INSERIMENTO SOLO SE ASSENTE dalla descrizione
                            If Not LclTastiera.Presente Then
                                chiave = "T" & Format(LclTastiera.Numero, "00")
                                Testo = chiave & " : " & Trim(LclTastiera.Nome)
                                lsvwDocument.Items.Add(chiave, Testo, ImageIndex)
                                ' The counter starts at 9 and drops by one for each keyboard in
                                ' the first block. The loop below uses it to pad that block.
                                LimiteSuperiorePartizioni = LimiteSuperiorePartizioni - 1
                            End If
                        Next
                        'ciclo aggiunto per dare la visualizzazione desiderata
                        'la list della tastiere con LCD parte con una colonna lunga 10 righe.
                        'inserendo oggetti nulli aumenta la capacità di visualizzare
                        'contemporaneamente sia tastiere normali che a microfrigo
                        For i = 0 To LimiteSuperiorePartizioni
                            ' With 3 free keyboards the counter ends at 6, so 0 To 6 adds 7 blank
                            ' rows. The first block then fills exactly 10 rows, and the "h" rows
                            ' start on the 11th. With 10 or more free keyboards the counter is
                            ' negative and no padding is added. Padding rows have an empty key,
                            ' empty text and image -1.
                            lsvwDocument.Items.Add("", "", -1)
                        Next

                        'secondo ciclo per le tastiere 2030 (parte 2xx)
                        For Each LclTastiera In modCE64.CentraleCorrente.Tastiere                                                       
                            If Not LclTastiera.Presente Then
                                chiave = "T" & Format(LclTastiera.Numero, "00")
                                Testo = chiave & " : " & Trim(LclTastiera.Nome)
                                ' The caption is built from the "T" key before chiave is
                                ' overwritten. As a result, the second block shows the same
                                ' caption as the first, while its key starts with "h".
                                chiave = "h" & Format(LclTastiera.Numero, "00")
                                lsvwDocument.Items.Add(chiave, Testo, ImageIndexLCD)
                            End If
                        Next
                    End If

                End If
            Case "C"
                If Mid(NodoCorrente.Name, 2, 1) = "Y" Then
                    ' As with areas, only the free inseritore numbered
                    ' PrimoInseritoreLibero.Numero is added. Its key uses its own IDChar instead
                    ' of a fixed letter.
                    If Not modCE64.CentraleCorrente.PrimoInseritoreLibero Is Nothing Then
                        ImageIndex = 15
                        For Each LclInseritore In modCE64.CentraleCorrente.Inseritori
                            If Not LclInseritore.Presente Then
                                chiave = LclInseritore.IDChar & Format(LclInseritore.Numero, "00")
                                Testo = chiave & " : " & Trim(LclInseritore.Nome)
                                If LclInseritore.Numero = modCE64.CentraleCorrente.PrimoInseritoreLibero.Numero Then
                                    Item = lsvwDocument.Items.Add(chiave, Testo, ImageIndex)
                                End If
                            End If
                        Next
                    End If

                End If
            Case "X" 'Utenti
                If Mid(NodoCorrente.Name, 2, 1) = "A" Then
                    LimiteSupOggetti = Costanti.NMAX_UTENTI
                    For i = LimiteInfOggetti To LimiteSupOggetti
                        ' Users are fetched by the keys "XU01" up to "XU" plus NMAX_UTENTI. Keys
                        ' that Utenti does not return are skipped, and only users whose Attivo is
                        ' false are listed, all with image 21.
                        LclUtente = CType(modCE64.CentraleCorrente.Utenti("XU" & Format(i, "00")), CUtente)
                        If LclUtente Is Nothing Then
                            'utente non definito
                        Else
                            If Not LclUtente.Attivo Then
                                ImageIndex = 21
                                chiave = "XU" & Format(LclUtente.Numero, "00")
                                Testo = chiave & " : " & Trim(LclUtente.Nome)
                                lsvwDocument.Items.Add(chiave, Testo, ImageIndex)
                            End If
                        End If
                    Next i
                End If

            Case "H"
                If Mid(NodoCorrente.Name, 2, 1) = "Y" Then
                    'SOLO SE MODULO DETECTOR LINK E' LIBERO
                    If Not modCE64.CentraleCorrente.PrimoModuloAudioLibero Is Nothing Then
                        ' Audio modules follow the same single-row rule: only the free module
                        ' numbered PrimoModuloAudioLibero.Numero is added, with image 19.
                        ImageIndex = 19
                        For Each LclModuloAudio In modCE64.CentraleCorrente.ModuliAudio

                            If Not LclModuloAudio.Presente Then
                                chiave = LclModuloAudio.IDChar & Format(LclModuloAudio.Numero, "00")
                                Testo = chiave & " : " & Trim(LclModuloAudio.Nome)
                                If LclModuloAudio.Numero = modCE64.CentraleCorrente.PrimoModuloAudioLibero.Numero Then
                                    Item = lsvwDocument.Items.Add(chiave, Testo, ImageIndex)
                                End If
                            End If
                        Next
                    End If
                End If

            Case "G"
                If Mid(NodoCorrente.Name, 2, 1) = "A" Then

                    ImageIndex = 23

                    ' The action's area is read from the last character of the node name, so only
                    ' single-digit areas can match, and a non-digit makes CShort throw. The key
                    ' formats the area with one digit: area 3, action 7 gives "Z307".
                    For Each LclAzione In modCE64.CentraleCorrente.Azioni
                        'azioni di una particolare area 
                        If Not LclAzione.Definita And LclAzione.Area = CShort(Microsoft.VisualBasic.Right(NodoCorrente.Name, 1)) Then  'attenzione in base alla centrale
                            chiave = "Z" & Format(LclAzione.Area, "0") & Format(LclAzione.Numero, "00")
                            Testo = chiave & " : " & Trim(LclAzione.Nome)
                            lsvwDocument.Items.Add(chiave, Testo, ImageIndex)
                        End If
                    Next
                End If
            Case "N"
                ' Channel rows are produced only for PanelFamily.DEFENDER. The PanelFamily.CE64
                ' case is empty and leaves the list empty.
                Select Case modCE64.fmainform.FamigliaCentrale
                    Case PanelFamily.CE64
                    Case PanelFamily.DEFENDER
                        Dim LclMPE As CModuloEsterno
                        If Mid(NodoCorrente.Name, 2, 1) = "A" Then
                            ImageIndex = 25
                            ' The last character of the node name identifies the module for
                            ' GetMPE. When it returns Nothing no rows are added, and the
                            ' DirectCast requires the object to be a CCTBUS.
                            LclMPE = modCE64.CentraleCorrente.GetMPE(Microsoft.VisualBasic.Right(NodoCorrente.Name, 1))
                            If Not LclMPE Is Nothing Then
                                For Each LclCanale In DirectCast(LclMPE, CCTBUS).Canali
                                    ' The inner Select compares that same digit with TipoMOD.IP
                                    ' and TipoMOD.CTBUS. Both cases keep channels that are not
                                    ' present, belong to this module and are numbered no higher
                                    ' than NMAX_CANALI. Any other digit adds nothing.
                                    Select Case CShort(Microsoft.VisualBasic.Right(NodoCorrente.Name, 1))
                                        Case TipoMOD.IP
                                            If LclCanale.Presente = False And LclCanale.ModuloEsterno = Microsoft.VisualBasic.Right(NodoCorrente.Name, 1) _
                                                      And LclCanale.Numero <= DirectCast(LclMPE, CCTBUS).NMAX_CANALI Then
                                                chiave = "N" & LclCanale.Numero.ToString("00")
                                                Testo = chiave & " : " & Trim(LclCanale.Nome)
                                                lsvwDocument.Items.Add(chiave, Testo, ImageIndex)
                                            End If
                                        Case TipoMOD.CTBUS
                                            If LclCanale.Presente = False And LclCanale.ModuloEsterno = Microsoft.VisualBasic.Right(NodoCorrente.Name, 1) _
                                                      And LclCanale.Numero <= DirectCast(LclMPE, CCTBUS).NMAX_CANALI Then
                                                chiave = "N" & LclCanale.Numero.ToString("00")
                                                Testo = chiave & " : " & Trim(LclCanale.Nome)
                                                lsvwDocument.Items.Add(chiave, Testo, ImageIndex)
                                            End If
                                    End Select
                                Next
                            End If
                        End If
                End Select
            Case "R"
                Select Case modCE64.fmainform.FamigliaCentrale
                    Case PanelFamily.CE64
                    Case PanelFamily.DEFENDER

                        If Mid(NodoCorrente.Name, 2, 1) = "A" Or Mid(NodoCorrente.Name, 2, 1) = "Y" Then
                            ImageIndex = 24
                            ' A second character of "A" or "Y" both qualify. Connessioni is
                            ' indexed by Val of the last character, where a non-digit gives 0.
                            ' Only connections with Area 0 and a ModuloEsterno equal to that
                            ' character are listed, with image 24.
                            For Each LclConnessione In modCE64.CentraleCorrente.Connessioni(CInt(Val(Microsoft.VisualBasic.Right(NodoCorrente.Name, 1))))
                                If LclConnessione.Area = 0 And LclConnessione.ModuloEsterno = Microsoft.VisualBasic.Right(NodoCorrente.Name, 1) Then
                                    chiave = "R" & LclConnessione.Numero.ToString("00")
                                    Testo = chiave & " : " & Trim(LclConnessione.Nome)
                                    lsvwDocument.Items.Add(chiave, Testo, ImageIndex)
                                End If
                            Next
                        End If

                End Select

            Case "W" 'espansioni wireless-LpwLink CE64T-LX-W
                ' This runs only for a four-character name with "Y" in second place. It tries
                ' module indexes 0 to NMAX_MPE - 1, skips those where GetMPE returns Nothing, and
                ' lists each module whose Presente is false, with image 36.
                If Mid(NodoCorrente.Name, 2, 1) = "Y" And Len(NodoCorrente.Name) = 4 Then
                    ImageIndex = 36
                    'ciclo per trovare eventuali mpe inseriti

                    For i = 0 To Costanti.NMAX_MPE - 1
                        LclModuloEsterno = modCE64.CentraleCorrente.GetMPE(i)
                        If Not LclModuloEsterno Is Nothing Then
                            If Not LclModuloEsterno.Presente Then
                                chiave = "W" & LclModuloEsterno.Numero.ToString("00")
                                Testo = chiave & " : " & Trim(LclModuloEsterno.Nome)
                                lsvwDocument.Items.Add(chiave, Testo, ImageIndex)
                            End If
                        End If
                    Next
                End If

            ' The lowercase branches need a six-character name with "w" in fifth place. The sixth
            ' character, read with Val, gives the module index, and a non-digit gives 0. Only a
            ' present module of type TipoMOD.Z16 is used: it is cast to CModuloWL, and
            ' PreparaPozzoSensori fills lsvwDocument.
            Case "s"
                'ricevitore weelless 868Mhz
                If Len(NodoCorrente.Name) = 6 Then
                    If Mid(NodoCorrente.Name, 5, 1) = "w" Then
                        Dim LclMPE As CModuloEsterno = modCE64.CentraleCorrente.GetMPE(Microsoft.VisualBasic.Val(Microsoft.VisualBasic.Mid(NodoCorrente.Name, 6, 1)))
                        If Not IsNothing(LclMPE) Then
                            If LclMPE.Presente And LclMPE.Tipo = TipoMOD.Z16 Then
                                DirectCast(LclMPE, CModuloWL).PreparaPozzoSensori(lsvwDocument)
                            End If
                        End If
                    End If
                End If
            ' Applies the same name and module checks, then calls PreparaPozzoUscite to fill the
            ' list.
            Case "u"
                If Len(NodoCorrente.Name) = 6 Then
                    If Mid(NodoCorrente.Name, 5, 1) = "w" Then
                        Dim LclMPE As CModuloEsterno = modCE64.CentraleCorrente.GetMPE(Microsoft.VisualBasic.Val(Microsoft.VisualBasic.Mid(NodoCorrente.Name, 6, 1)))
                        If Not IsNothing(LclMPE) Then
                            If LclMPE.Presente And LclMPE.Tipo = TipoMOD.Z16 Then
                                DirectCast(LclMPE, CModuloWL).PreparaPozzoUscite(lsvwDocument)
                            End If
                        End If
                    End If
                End If

            ' Applies the same name and module checks, then calls PreparaPozzoTelecomandi to fill
            ' the list.
            Case "t"
                If Len(NodoCorrente.Name) = 6 Then
                    If Mid(NodoCorrente.Name, 5, 1) = "w" Then
                        Dim LclMPE As CModuloEsterno = modCE64.CentraleCorrente.GetMPE(Microsoft.VisualBasic.Val(Microsoft.VisualBasic.Mid(NodoCorrente.Name, 6, 1)))
                        If Not IsNothing(LclMPE) Then
                            If LclMPE.Presente And LclMPE.Tipo = TipoMOD.Z16 Then

                                DirectCast(LclMPE, CModuloWL).PreparaPozzoTelecomandi(lsvwDocument)
                            End If
                        End If
                    End If
                End If


            ' Applies the same name and module checks, then calls PreparaPozzoTastiere to fill the
            ' list.
            Case "k"
                If Len(NodoCorrente.Name) = 6 Then
                    If Mid(NodoCorrente.Name, 5, 1) = "w" Then
                        Dim LclMPE As CModuloEsterno = modCE64.CentraleCorrente.GetMPE(Microsoft.VisualBasic.Val(Microsoft.VisualBasic.Mid(NodoCorrente.Name, 6, 1)))
                        If Not IsNothing(LclMPE) Then
                            If LclMPE.Presente And LclMPE.Tipo = TipoMOD.Z16 Then
                                DirectCast(LclMPE, CModuloWL).PreparaPozzoTastiere(lsvwDocument)
                            End If
                        End If
                    End If
                End If


        End Select   'SEL CASO NODO

       
       
        'Gestione della picture del documento
        InitPicDocument()

    End Sub

#End Region
End Class
