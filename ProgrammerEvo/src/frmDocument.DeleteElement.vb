' Deletes the element the user has selected in one of the form's two tree views, and undoes every
' link the panel model keeps to that element. The first letter of the current node's name picks
' the kind of element. Its trailing digits or characters give the key or number used to find the
' element in CentraleCorrente's collections. Each branch removes the node through the element's
' own EliminaNodo, resets flags such as Presente, Definita, Assegnata and Area, and clears
' references held by other elements, often bits in partition, area or connection masks. The parent
' node is kept in Cnodo so that it can be selected again at the end, and InitListaSottoNodi runs
' last to rebuild the list of child nodes.
Option Strict Off
Option Explicit On



Imports Pelromex.Utils
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6

Partial Friend Class frmDocument
	Inherits System.Windows.Forms.Form
	'
	'Elimina la scelta effettuata dall'utente
	'
	Public Sub EliminaElemento()
		' Nome holds the collection key of the element being removed. i, k and PartArea carry a
		' partition or byte number or its bit value, and NArea a single bit value or bit position.
		Dim Nome As String
		Dim i As Short
		Dim k1 As Integer
		Dim k As Long
		Dim Elimina As Boolean
		Dim ModuloVirtuale As CModuloVirtuale = Nothing
		Dim PartArea As Long
		Dim NArea As Byte
		'
		' Trova il nodo corrente
		'
		NodoCorrente = GetCurrentTreeNode()

		' Nothing is deleted when no node is selected. Cnodo is taken before any removal, because
		' the selected node leaves the tree.
		If NodoCorrente Is Nothing Then
			Exit Sub
		End If
		Cnodo = NodoCorrente.Parent
		'
		' Azione in base al tipo di nodo corrente
		'
		If CentraleCorrente Is Nothing Then Exit Sub

		' Case matters here: lowercase k, s, t and u are wireless devices, while uppercase T and U
		' are keyboards and outputs.
		Select Case Strings.Left(NodoCorrente.Name, 1)
      Case "A"
        'AREA
        If Strings.Left(NodoCorrente.Parent.Name, 1) = "Y" Then
          ' An "A" node under a "Y" parent is the area itself. The same kind of node under a "P"
          ' parent is only a link between a partition and a common area.
          Nome = NodoCorrente.Name
          'Controllo se è la prima area
          If Strings.Right(Nome, 2) = "01" Then
            ' Area 01 is never removed, because it takes over the lines and partitions of the
            ' removed area.
            Exit Sub
          End If
          LclArea = CentraleCorrente.Aree.Item(Nome)
          'Tolgo l'area.
          'Tutte le linee vanno sull'area 1 e
          'tutte le uscite su 0
          For Each LclLinea In CentraleCorrente.Linee
            ' Lines fall back to area 1 but become unassigned, so they have to be placed in the
            ' programming tree again.
            If LclLinea.Area = LclArea.Numero Then
              LclLinea.Area = 1
              LclLinea.Assegnata = False
            End If
          Next
          For Each LclUscita In CentraleCorrente.Uscite
            ' Outputs numbered above NMAX_USCITE are left untouched.
            If LclUscita.Area = LclArea.Numero And LclUscita.Numero <= Costanti.NMAX_USCITE Then
              LclUscita.Area = 0
              LclUscita.Assegnata = False
            End If
          Next LclUscita
          Select Case GetFamigliaCentrale(CentraleCorrente.ModelloCentrale)
            ' Only DEFENDER panels have combinator modules whose radio channels and connections
            ' carry an area. Other families have nothing to clear here.
            Case PanelFamily.DEFENDER
              For Each LclModuloEsterno In CentraleCorrente.ModuliEsterni
                If LclModuloEsterno.isCombinatore Then
                  For Each LclCanale In DirectCast(LclModuloEsterno, CCTBUS).Canali
                    If LclCanale.Area = LclArea.Numero Then
                      LclCanale.Area = 0
                      LclCanale.Presente = False
                    End If
                  Next
                  For Each LclConnessione In DirectCast(LclModuloEsterno, CCTBUS).Connessioni
                    If LclConnessione.Area = LclArea.Numero Then
                      LclConnessione.Area = 0
                    End If
                  Next
                End If
              Next
            Case PanelFamily.CE64
              '
            Case Else
          End Select
          'Tolgo l'area anche agli utenti
          For Each LclUtente In CentraleCorrente.Utenti
            ' Users numbered above NMAX_UTENTI keep their area.
            If LclUtente.Numero <= Costanti.NMAX_UTENTI Then
              If LclUtente.Area = LclArea.Numero Then
                LclUtente.Area = 0
                LclUtente.Attivo = False
              End If
            End If
          Next
          ' Azioni
          For Each LclAzione In CentraleCorrente.Azioni
            If LclAzione.Area = LclArea.Numero Then
              LclAzione.Definita = False
            End If
          Next
          'Azzero assegnazione partizione nell'area
          For Each Partizione As CPartizione In CentraleCorrente.Partizioni
            ' Partitions of the removed area move to area 1 unassigned. Any line carrying their
            ' bit loses its whole mask. For example, for partition 3 the bit value is 4, so a line
            ' with mask 6 drops to 0.
            If Partizione.Area = LclArea.Numero Then
              Partizione.Area = 1
              Partizione.Assegnata = False
              'Elimina le linee assegnatele
              For Each LclLinea In CentraleCorrente.Linee
                If (LclLinea.Partizione And Math.Pow(2, Partizione.Numero - 1)) <> 0 Then LclLinea.Partizione = 0 : LclLinea.Assegnata = False
              Next
            End If
          Next
          ' TASTIERE
          For Each LclTastiera In CentraleCorrente.Tastiere
            ' Keyboards hold their areas as a bitmask, with bit n-1 for area n. For area 3 the
            ' value 4 is tested and cleared, so mask 7 becomes 3.
            If LclTastiera.AreeTastiera And Math.Pow(2, LclArea.Numero - 1) Then LclTastiera.AreeTastiera = LclTastiera.AreeTastiera And Not Math.Pow(2, LclArea.Numero - 1)
          Next LclTastiera
          ' INSERITORI
          For Each LclInseritore In CentraleCorrente.Inseritori
            ' Inseritori keep the same kind of area bitmask as keyboards.
            If LclInseritore.Area And Math.Pow(2, LclArea.Numero - 1) Then LclInseritore.Area = LclInseritore.Area And Not Math.Pow(2, LclArea.Numero - 1)
          Next LclInseritore
          ' MODULI AUDIO
          For Each LclModuloAudio In CentraleCorrente.ModuliAudio
            If LclModuloAudio.Area = LclArea.Numero Then
              LclModuloAudio.Area = 0
            End If
          Next LclModuloAudio
          ' The area keeps its number but gets back the default localized name followed by that
          ' number.
          LclArea.Nome = GetLocaleString(IDLingua, "str" & 1051) & " " & LclArea.Numero

          LclArea.Dipendenza = 0

          ' NArea is the removed area's bit, for example 4 for area 3. Clearing it from every
          ' area's Dipendenza drops all dependencies on the removed area.
          NArea = CByte(Math.Pow(2, LclArea.Numero - 1))
          For Each LclArea1 As CArea In CentraleCorrente.Aree
            LclArea1.Dipendenza = LclArea1.Dipendenza And Not (NArea)
          Next

          'Elimina gli elementi delle aree dipendenti

          CentraleCorrente.AggiungiAreeComuni(trvwCentrale, LclArea)

          ' The common-area fields are zeroed only after AggiungiAreeComuni has been called with
          ' the area.
          LclArea.PartAreaCom = 0
          LclArea.HaAreeComuni = False
          LclArea.EliminaNodo(trvwCentrale, NodoCorrente)
          LclArea.Definita = False
          'Disattiva area utente
          LclUtente = CentraleCorrente.Utenti.Item(String.Concat("XM", VB6.Format(LclArea.Numero, "0")))
          ' Definita was just set to False, so the user named XM plus the area number becomes
          ' inactive.
          If LclUtente IsNot Nothing Then LclUtente.Attivo = LclArea.Definita
        ElseIf Strings.Left(NodoCorrente.Parent.Name, 1) = "P" Then
          ' The last two characters of the parent's name give the partition number. For partition
          ' 2, PartArea is 2, and only that bit leaves PartAreaCom.
          i = Strings.Right(NodoCorrente.Parent.Name, 2)
          PartArea = Math.Pow(2, i - 1)
          'PARTIZIONE
          LclArea.PartAreaCom = LclArea.PartAreaCom And Not PartArea
          LclArea.EliminaNodo(trvwCentrale, NodoCorrente)
        End If
      Case "P"  'LCLPartizione
        'PARTIZIONE
        Nome = NodoCorrente.Name
        LclPartizione = CentraleCorrente.Partizioni.Item(Nome)
        For Each LclLinea In CentraleCorrente.Linee
          ' Each line that contains the partition's bit loses only that bit and stays marked as
          ' assigned. For example, for partition 2 a mask of 3 becomes 1.
          If (LclLinea.Partizione And Math.Pow(2, LclPartizione.Numero - 1)) = Math.Pow(2, LclPartizione.Numero - 1) Then LclLinea.Partizione = LclLinea.Partizione And Not Math.Pow(2, LclPartizione.Numero - 1) : LclLinea.Assegnata = True
        Next
        'Deve aggiornare anche le linee
        LclPartizione.EliminaNodo(trvwCentrale, NodoCorrente)
        LclPartizione.Assegnata = False
        'Toglie le eventuali autorizzazioni utenti
        DissociaUtentePartizioni(LclPartizione.Numero, LclPartizione.Area)
      Case "L" 'Line
        ' A line under an "L" parent is the line itself. Otherwise it is a line's link under a
        ' partition node: its key is rebuilt from the last two characters of the node text, and
        ' the partition number comes from the parent name.
        If Strings.Left(NodoCorrente.Parent.Name, 1) = "L" Then
          'LINE
          Nome = NodoCorrente.Name
          Elimina = False
        Else
          'Partizione associata
          Nome = "L" & Strings.Right(NodoCorrente.Text, 2)
          Elimina = True
          i = Strings.Right(NodoCorrente.Parent.Name, 2)
        End If
        LclLinea = CentraleCorrente.Linee.Item(Nome)
        ' The active tab decides what is undone. On the programming tab the line stays defined and
        ' only its assignment is cleared; on the hardware tab it also becomes undefined.
        If IsTabCentraleTreeSelected() Then
          ' TabCentrale
          LclLinea.EliminaNodo(trvwCentrale, NodoCorrente)
          If Elimina = False Then
            'Ricerca le partizioni assegnate alla linea eliminata e le elimina dal lorop Nodo Associati
            For k1 = 1 To Costanti.NMAX_PARTIZIONI Step 1
              If (LclLinea.Partizione And Math.Pow(2, k1 - 1)) = Math.Pow(2, k1 - 1) Then
                'Elimina il links relativo al nodo della partizione associata
                LclLinea.EliminaNodo(trvwCentrale, FindNode(trvwCentrale.Nodes, "L" & VB6.Format(k1, "00") & VB6.Format(LclLinea.Numero, "00"), True))
              End If
            Next
            LclLinea.Area = 0
            LclLinea.Partizione = 0
            LclLinea.Assegnata = False
          Else
            ' Only the partition of the parent node is dropped. Partition 3 gives k = 4, so mask 7
            ' becomes 3.
            k = Math.Pow(2, i - 1)
            LclLinea.Partizione = LclLinea.Partizione And Not k
          End If
        ElseIf IsTabHardwareTreeSelected() Then
          ' TABHardware
          LclLinea.EliminaNodo(trvwHardWare, NodoCorrente)
          LclLinea.Area = 0
          LclLinea.Definita = False
          LclLinea.Assegnata = False
        End If
        'Eliminazione di un modulo ingresso
      Case "I"
        Nome = NodoCorrente.Name
        ' The input module whose number equals NMAX_MODULI_INPUT cannot be deleted.
        If (CShort(Strings.Right(Nome, 2)) = Costanti.NMAX_MODULI_INPUT) Then Exit Sub
        LclModulo = CentraleCorrente.ModuliInput.Item(Nome)
        If LclModulo IsNot Nothing Then
          LclModulo.EliminaNodo(trvwHardWare, NodoCorrente)
          LclModulo.Presente = False
          'Ciclo per la ricerca delle linee associate
          For Each LclLinea In CentraleCorrente.Linee
            'Se il modulo è associato ad una linea va tolta l'associazione e il
            'numero originale del modulo va messa a 0
            'Però, se la linea è assegnata (per errore, potrebbe esserlo, no?!), bisogna anche eliminarla dall'albero della programmazione!
            If LclLinea.ModuloIngressi = LclModulo.Numero Then
              ' Lines wired to the module are removed from the programming tree only when they are
              ' assigned. They are then undefined, and their terminal (set to 255) and module (set
              ' to 0) are cleared.
              If LclLinea.Assegnata Then
                ' TabCentrale
                LclLinea.EliminaNodo(trvwCentrale, FindNode(trvwCentrale.Nodes, "L" & VB6.Format(LclLinea.Numero, "00"), True))
                LclLinea.Assegnata = False
              End If
              LclLinea.Definita = False
              LclLinea.Partizione = 0
              LclLinea.Ingresso = 255
              LclLinea.ModuloIngressi = 0
            End If
          Next LclLinea
        End If
        'Eliminazione di un modulo uscita
      Case "O"
        Nome = NodoCorrente.Name
        ' The output module numbered NMAX_MODULI_OUTPUT is kept, just as for input modules.
        If CShort(Strings.Right(Nome, 2)) = Costanti.NMAX_MODULI_OUTPUT Then Exit Sub
        LclModulo = CentraleCorrente.ModuliOutput.Item(Nome)
        If LclModulo IsNot Nothing Then
          For Each LclUscita In CentraleCorrente.Uscite
            If LclUscita.ModuloUscite = LclModulo.Numero Then
              ' Only assigned outputs within NMAX_USCITE have a programming-tree node to remove.
              If LclUscita.Assegnata And LclUscita.Numero <= Costanti.NMAX_USCITE Then
                LclUscita.EliminaNodo(trvwCentrale, FindNode(trvwCentrale.Nodes, "U" & VB6.Format(LclUscita.Numero, "00"), True))
                LclUscita.Assegnata = False
              End If
              LclUscita.Definita = False
              LclUscita.Morsetto = 255
              LclUscita.ModuloUscite = 0
            End If
          Next LclUscita
        End If
        ' The module's own node goes only after all its outputs have been released.
        LclModulo.EliminaNodo(trvwHardWare, NodoCorrente)
        LclModulo.Presente = False
        'Eliminazione tastiera
      Case "T" 'KeyBoard
        Nome = NodoCorrente.Name
        LclTastiera = CentraleCorrente.Tastiere.Item(Nome)
        ' On panels with a built-in keyboard, keyboard 00 cannot be deleted.
        If Has_Keyboard_Onboard(CentraleCorrente.ModelloCentrale) And Strings.Right(Nome, 2) = "00" Then
          Exit Sub 'per le centrali che hanno la tastiera integrata non possono eliminare più di solo se stesse
        End If
        ' A keyboard that is not excluded can have a 2-line input module with the same number.
        ' That module and its lines are removed from both trees together with the keyboard.
        If LclTastiera.Escluso = False Then
          'Eliminazione degli eventuali moduli associati (2 moduli ingresso)
          For Each LclModulo In CentraleCorrente.ModuliInput
            If LclTastiera.Numero = LclModulo.Numero And LclModulo.NLinee = 2 Then
              For Each LclLinea In CentraleCorrente.Linee
                If LclLinea.ModuloIngressi = LclModulo.Numero Then
                  LclLinea.Definita = False
                  ' TabCentrale
                  LclLinea.EliminaNodo(trvwCentrale, FindNode(trvwCentrale.Nodes, "L" & VB6.Format(LclLinea.Numero, "00"), True))
                End If
              Next LclLinea
              ' TabHardware
              LclModulo.EliminaNodo(trvwHardWare, FindNode(trvwHardWare.Nodes, "I" & VB6.Format(LclModulo.Numero, "00"), True))
              LclModulo.Presente = False
            End If
          Next LclModulo
        End If
        ' The keyboard is fully reset, including Escluso, so that a new keyboard starts clean.
        LclTastiera.ModuloIngressi = 0
        LclTastiera.EliminaNodo(trvwHardWare, NodoCorrente)
        LclTastiera.Presente = False
        LclTastiera.Escluso = False
        'Eliminazione inseritore
      Case "C"
        Nome = NodoCorrente.Name
        LclInseritore = CentraleCorrente.Inseritori.Item(Nome)
        LclInseritore.EliminaNodo(trvwHardWare, NodoCorrente)
        LclInseritore.Presente = False
        'Modulo audio
      Case "H"
        Nome = NodoCorrente.Name
        LclModuloAudio = CentraleCorrente.ModuliAudio.Item(Nome)
        LclModuloAudio.EliminaNodo(trvwHardWare, NodoCorrente)
        LclModuloAudio.Presente = False
        'Uscita RW
      Case "U"
        ' The key comes from the last two characters of the node text, not from the node name.
        Nome = "U" & Strings.Right(NodoCorrente.Text, 2)
        LclUscita = CentraleCorrente.Uscite.Item(Nome)
        If LclUscita IsNot Nothing Then
          With LclUscita
            ' User authorisations are removed first, while Numero and Area still hold the output's
            ' current values.
            If LclUscita.Manuale Then DissociaUtenteUscite(LclUscita.Numero, LclUscita.Area)

            ' Deleting on the programming tab only unassigns the output. Deleting on the hardware
            ' tab also makes it undefined.
            If IsTabCentraleTreeSelected() Then
              LclUscita.EliminaNodo(trvwCentrale, NodoCorrente)
              LclUscita.Area = 0
              LclUscita.Manuale = False
              LclUscita.Assegnata = False
            ElseIf IsTabHardwareTreeSelected() Then
              LclUscita.EliminaNodo(trvwHardWare, NodoCorrente)
              LclUscita.Area = 0
              LclUscita.Manuale = False
              LclUscita.Definita = False
            End If
          End With
        End If
        'Eliminazione di un utente
      Case "X" 'Utente
        Nome = NodoCorrente.Name
        LclUtente = CentraleCorrente.Utenti.Item(Nome)
        Cnodo = NodoCorrente.Parent
        LclUtente.EliminaNodo(trvwCentrale, NodoCorrente)

        With LclUtente
          .Area = 0
          .Attivo = False
        End With

        ' Only DEFENDER panels keep per-user partition and manual-output tables. Every slot from 1
        ' to its maximum is set to 255.
        Select Case fmainform.FamigliaCentrale
          Case PanelFamily.CE64
            '
          Case PanelFamily.DEFENDER
            'Azzero dati utente
            For i = 1 To Costanti.NMAX_PARTIZIONI Step 1
              LclUtente.OldPartizioni(i) = 255
              LclUtente.PartizioniDisinseribili(i) = 255
              LclUtente.OrdinePartizioni(i) = 255
            Next i
            For i = 1 To Costanti.NMAX_USCITE_MANUALI Step 1
              LclUtente.UsciteControllabili(i) = 255
            Next i
          Case Else
        End Select
        ' The parent node is looked up again by name in the tree after the user's node is removed.
        trvwCentrale.SelectedNode = FindNode(trvwCentrale.Nodes, Cnodo.Name, True)
      Case "Z"
        'DISPOSITIVO SINGOLO.
        Nome = NodoCorrente.Name
        LclAzione = CentraleCorrente.Azioni.Item(Nome)
        LclAzione.EliminaNodo(trvwCentrale, NodoCorrente)

        ' AggiornaAzione runs after the action's node has left the tree.
        AggiornaAzione(LclAzione)

      Case "N"
        'Canale Radio
        Nome = NodoCorrente.Name
        Select Case GetFamigliaCentrale(CentraleCorrente.ModelloCentrale)
          Case PanelFamily.CE64
            '
          Case PanelFamily.DEFENDER
            ' For DEFENDER panels, the last character of the name picks the module and the first
            ' three characters are the channel key.
            LclCanale = CentraleCorrente(CInt(Strings.Right(Nome, 1)))(Strings.Left(Nome, 3))
          Case Else
        End Select


        LclCanale.EliminaNodo(trvwCentrale, NodoCorrente)
        LclCanale.Presente = 0
        LclCanale.Area = 0
      Case "R"
        'Connessione
        Select Case fmainform.FamigliaCentrale
          Case PanelFamily.DEFENDER
            Nome = NodoCorrente.Name
            LclConnessione = CentraleCorrente.Connessioni(CInt(Strings.Right(Nome, 1)))(Strings.Left(Nome, 3))

            LclConnessione.EliminaNodo(trvwCentrale, NodoCorrente)
            LclConnessione.Area = 0

            ' The dialler stores connections eight per entry, one bit each. For example,
            ' connection 11 gives entry 2 and bit 2, so the value 4 is cleared from
            ' CTU.Connessioni(2).
            PartArea = CShort((LclConnessione.Numero - 1) \ 8 + 1)
            NArea = CShort((LclConnessione.Numero - 1) Mod 8)
            Dim ModuloConnessione As CModuloEsterno = CentraleCorrente.GetMPE(LclConnessione.ModuloEsterno)

            If ModuloConnessione IsNot Nothing Then
                Dim CTU As CDialler = DirectCast(ModuloConnessione, CCTBUS).Dialler
                CTU.Connessioni(PartArea) = CTU.Connessioni(PartArea) And Not (2 ^ NArea)
          End If
          Case PanelFamily.CE64
            '
          Case Else
        End Select

      Case "W"
        'Modulo Esterno
        Nome = NodoCorrente.Name
        LclModuloEsterno = CentraleCorrente.ModuliEsterni.Item(Nome)
        LclModuloEsterno.EliminaNodo(trvwHardWare, NodoCorrente)
        With CentraleCorrente
          ' After ChangeMPEType is called with 255, 255, the module is read again by name, so that
          ' Presente is set on whatever item the collection now holds.
          .ChangeMPEType(LclModuloEsterno.Numero, 255, 255)
          'Controllo aggiunto perchè ChangeMPEType potrebbe essere disabilitata
          LclModuloEsterno = .ModuliEsterni.Item(Nome)
          LclModuloEsterno.Presente = False
        End With
        ' The shared field is cleared so that it no longer refers to the removed module.
        LclModuloEsterno = Nothing
      Case "k", "s", "t", "u"
        'Rimozione nodo Dispositivo Wireless
        Dim ModuloEsterno As CModuloEsterno = CentraleCorrente.GetMPE(CInt(Strings.Right(NodoCorrente.Name, 1)))
        If IsNothing(ModuloEsterno) Then Exit Sub

        ' Only modules with Tipo 2 are treated as wireless modules. The first three characters of
        ' the node name are the device key.
        If ModuloEsterno.Tipo = 2 Then
          Dim LclModuloWL As CModuloWL = DirectCast(ModuloEsterno, CModuloWL)
          Dim LclDeviceWL As CWLDevice = LclModuloWL.GetDevice(Strings.Left(NodoCorrente.Name, 3))
          LclDeviceWL.EliminaNodo(trvwCentrale, NodoCorrente)

          ' An input device takes its linked line's node with it and an output device its linked
          ' output's node, before the device is dropped from the module.
          Select Case LclDeviceWL.Famiglia
            Case TWLDeviceFamily.TWLDFInput : EliminaNodoLinea(LclDeviceWL.LineaAssociata)
            Case TWLDeviceFamily.TWLDFOutput : EliminaNodoUscita(LclDeviceWL.UscitaAssociata)
          End Select

          LclModuloWL.RemoveDevice(LclDeviceWL)
        End If
      Case Else
    End Select

		'
    If IsTabCentraleTreeSelected() Then
      trvwCentrale.SelectedNode = Cnodo
    Else
      trvwHardWare.SelectedNode = Cnodo
    End If
    InitListaSottoNodi()
  End Sub
End Class
