' Adds a new configuration element under the currently selected tree node. The first character of
' the node's Name decides what kind of element is created, and for most kinds the second character
' decides the level: "A" for an area node, "Y" for a system node. Each branch takes the first free
' or unassigned object from the central unit held in modCE64.CentraleCorrente, marks it as used,
' links it to an area or partition where needed, and has that object insert its own node into the
' given tree view. Afterwards the node's children are sorted, the node is selected again and the
' sub-node list is rebuilt. Two helpers report which tab shows the visible tree and return that
' tree's selected node.
Imports System.String

Imports CE64Repository.CentraleRepository
Imports RepositoryBrowser
Imports CE64Repository.CentraleEntries

Imports UserCE64T.COperatore
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6

Partial Friend Class frmDocument
    Inherits System.Windows.Forms.Form

#Region " Membri privati "


#End Region

#Region "Membri pubblici"

    'routine generica per inserire un elemento ( aree , partizioni linee etc. ) 
    Public Sub AggiungiElemento(ByRef trvwCorr As TreeView, ByRef NElementi As Short)
        ' Used only by the input-module fallback scan below.
        Dim ModuloLibero As CModuloInOut
        Dim lk As CModuloVirtuale = Nothing

        ' Leaving here skips the sorting and reselection at the end of the Sub.
        If modCE64.CentraleCorrente Is Nothing Then Exit Sub

        ' Matching is case-sensitive, so the lower-case "s", "k", "t", "u" branch is separate from
        ' the "T" and "U" branches.
        Select Case Microsoft.VisualBasic.Left$(Me.NodoCorrente.Name, 1)
            Case "Y" 'sistema 

                ' Areas are created only from the central tree; from any other tree nothing is
                ' added, but the node is still reselected below.
                If trvwCorr Is trvwCentrale Then
                    LclArea = modCE64.CentraleCorrente.PrimaAreaLibera 'prelevo la prima area libera 
                    LclArea.Definita = True
                    ' The matching user key is "XM" followed by the area number, so area 3 looks
                    ' up "XM3"; if it exists, it becomes active together with the area.
                    LclUtente = modCE64.CentraleCorrente.Utenti("XM" & VB6.Format(LclArea.Numero, "0"))
                    If Not LclUtente Is Nothing Then LclUtente.Attivo = LclArea.Definita
                    LclArea.AggiungiNodo(trvwCorr, Me.NodoCorrente, OperatoreCorrente.Livello, OperatoreCorrente.Opzioni)
                End If

            Case "P" 'partizione 
                ' For area nodes, the area key is taken from the last three characters of the node
                ' name.
                If Mid$(Me.NodoCorrente.Name, 2, 1) = "A" Then
                    'partizione virtuale 
                    LclArea = modCE64.CentraleCorrente.Aree(Microsoft.VisualBasic.Right$(Me.NodoCorrente.Name, 3))
                    LclPartizione = modCE64.CentraleCorrente.PrimaPartizioneLibera 'prelevo la prima partizione libera 
                    ' The new virtual partition belongs to the area of the selected node.
                    LclPartizione.Area = LclArea.Numero
                    LclPartizione.Assegnata = True
                    LclPartizione.AggiungiNodo(trvwCorr, Me.NodoCorrente, CPartizione.Relationship.Child) 'aggiungo il nodo corrente 
                Else
                    'partizione fisica 
                    LclPartizione = modCE64.CentraleCorrente.Partizioni(Me.NodoCorrente.Name)
                    ' If no line is available for this partition, nothing is added.
                    LclLinea = modCE64.CentraleCorrente.PrimaLineaDisponibile(LclPartizione) 'prelevo la prima linea associata alla partizione 
                    If Not LclLinea Is Nothing Then
                        Dim lnNumV As Long
                        ' Partition membership is a bit mask in which partition n sets bit n-1, so
                        ' partition 3 gives 2^2 = 4. The Or keeps any bits already set for other
                        ' partitions.
                        lnNumV = CLng(2 ^ (LclPartizione.Numero - 1))
                        LclLinea.Partizione = LclLinea.Partizione Or lnNumV 'aggiungo la partizione di appartenenza 
                        ' The line's area is overwritten with the partition's area, even if it was
                        ' already set.
                        LclLinea.Area = LclPartizione.Area 'associo alla stessa area la stessa partizione 
                        LclLinea.AggiungiNodo(trvwCorr, Me.NodoCorrente)
                    End If

                End If
            Case "L" 'linea 
                If Mid$(NodoCorrente.Name, 2, 1) = "A" Then
                    'linea virtuale 
                    LclArea = modCE64.CentraleCorrente.Aree(Microsoft.VisualBasic.Right$(Me.NodoCorrente.Name, 3))
                    LclLinea = modCE64.CentraleCorrente.PrimaLineaNonAssegnata 'prelevo la prima linea non locale 
                    ' A virtual line is attached directly to the area, so its partition mask is
                    ' cleared to zero.
                    LclLinea.Partizione = 0
                    LclLinea.Area = LclArea.Numero
                    LclLinea.Assegnata = True 'setto l'assegnata
                    LclLinea.AggiungiNodo(trvwCorr, NodoCorrente)
                End If

            Case "I" 'modulo ingressi 
                If Mid$(Me.NodoCorrente.Name, 2, 1) = "Y" Then
                    'modulo collegato al sistema
                    If trvwCorr Is trvwHardWare Then
                        LclModulo = modCE64.CentraleCorrente.PrimoModuloINLibero 'prelevo il modulo libero 
                        ' If the first free module has number 0 and NElementi is 0, the first
                        ' module in ModuliInput that is not present and has a nonzero number is
                        ' used instead. If there is no such module, LclModulo stays Nothing and
                        ' nothing is added.
                        If LclModulo.Numero = 0 And NElementi = 0 Then
                            LclModulo = Nothing
                            For Each ModuloLibero In modCE64.CentraleCorrente.ModuliInput
                                If Not ModuloLibero.Presente And ModuloLibero.Numero <> 0 Then
                                    LclModulo = ModuloLibero
                                    Exit For
                                End If
                            Next
                        End If
                        ' The last argument is 2^(NElementi+1): NElementi 0 gives 2, 1 gives 4 and
                        ' 2 gives 8.
                        If Not LclModulo Is Nothing Then Aggiungi_MOD_IN(LclModulo, NodoCorrente, trvwCorr, CInt(2 ^ (NElementi + 1)))
                    End If
                End If
            Case "O" 'modulo uscite 
                If Mid$(Me.NodoCorrente.Name, 2, 1) = "Y" Then

                    If trvwCorr Is trvwHardWare Then

                        LclModulo = modCE64.CentraleCorrente.PrimoModuloOutLibero 'prelevo il modulo libero 
                        ' NElementi 0 passes 4; any other value passes 8. Unlike the input branch,
                        ' this one has no Nothing check.
                        Aggiungi_MOD_OUT(LclModulo, NodoCorrente, trvwCorr, CInt(IIf(NElementi = 0, 4, 8))) 'gestione unificata MO 

                    End If

                ElseIf Mid$(Me.NodoCorrente.Name, 2, 1) = "A" Then

                    'micro 2011
                    If trvwCorr Is trvwCentrale Then
                        'gestione area delle uscite locali di controllo 
                        LclUscita = modCE64.CentraleCorrente.PrimaUscitaNonAssegnata
                        ' This branch takes the area from the last two characters of the name, not
                        ' three as in the other area branches.
                        LclUscita.Area = Microsoft.VisualBasic.Right$(Me.NodoCorrente.Name, 2)
                        LclUscita.Assegnata = True
                        LclUscita.AggiungiNodo(trvwCorr, Me.NodoCorrente)
                    End If
                End If

            Case "U" 'uscita 
                If Mid$(Me.NodoCorrente.Name, 2, 1) = "Y" Then
                    'uscita di sistema 
                    If trvwCorr Is trvwCentrale Then
                        'La creazione dell'uscita può avvenire solo sul pannello
                        LclArea = modCE64.CentraleCorrente.Aree(Microsoft.VisualBasic.Right$(Me.NodoCorrente.Name, 2)) 'prendo l'area 
                        ' This branch also reads the area from the last two characters of the node
                        ' name.
                        LclUscita = modCE64.CentraleCorrente.PrimaUscitaNonAssegnata 'prelevo la prima uscita non assegnata
                        LclUscita.Area = LclArea.Numero
                        LclUscita.Assegnata = True
                        LclUscita.AggiungiNodo(trvwCorr, Me.NodoCorrente)
                    End If
                End If

            Case "T" 'tastiera 
                If Mid$(Me.NodoCorrente.Name, 2, 1) = "Y" Then
                    'tastiera di sistema 
                    If trvwCorr Is trvwHardWare Then
                        LclTastiera = modCE64.CentraleCorrente.PrimaTastieraLibera
                        LclTastiera.Presente = True
                        ' NElementi is reused here as the keyboard model, narrowed to a byte.
                        LclTastiera.ModelloTastiera = CByte(NElementi)
                        LclTastiera.AggiungiNodo(trvwCorr, Me.NodoCorrente)
                        ' These defaults are set only after AggiungiNodo has already added the
                        ' node.
                        LclTastiera.Escluso = False
                        LclTastiera.ModuloIngressi = 0
                        LclTastiera.NLinee = 2

                    End If
                End If

            Case "C" 'inseritore 
                If Mid$(Me.NodoCorrente.Name, 2, 1) = "Y" Then
                    'inseritore di sistema 
                    LclInseritore = modCE64.CentraleCorrente.PrimoInseritoreLibero
                    LclInseritore.Presente = True
                    LclInseritore.AggiungiNodo(trvwCorr, Me.NodoCorrente)
                End If

            Case "H" 'modulo audio di sistema 

                If Mid$(Me.NodoCorrente.Name, 2, 1) = "Y" Then
                    LclModuloAudio = modCE64.CentraleCorrente.PrimoModuloAudioLibero 'prelevo il modulo audio libero
                    LclModuloAudio.Presente = True
                    LclModuloAudio.AggiungiNodo(trvwCorr, Me.NodoCorrente)

                End If

            Case "X" 'utente
                'sono nell'area
                If Mid$(Me.NodoCorrente.Name, 2, 1) = "A" Then
                    LclArea = modCE64.CentraleCorrente.Aree(Microsoft.VisualBasic.Right$(Me.NodoCorrente.Name, 3))
                    'devo trovare l'ultimo numero libero 
                    LclUtente = modCE64.CentraleCorrente.PrimoUtenteNonDefinito 'prelevo il primo utente non presente 
                    LclUtente.Area = LclArea.Numero 'associo l'area 
                    ' The code joins the area number, the user number padded to two digits and
                    ' "0000"; for example, area 2 and user 5 give "2050000".
                    LclUtente.Codice = StringToBytesArray(LclArea.Numero & VB6.Format(LclUtente.Numero, "00") & "0000")
                    LclUtente.Attivo = True 'setto l'utente 
                    LclUtente.AggiungiNodo(trvwCorr, Me.NodoCorrente)
                    'sono a livello di sistema 
                ElseIf Mid$(Me.NodoCorrente.Name, 2, 1) = "Y" Then
                    'gestico l'Utenze XTA
                    LclUtente = modCE64.CentraleCorrente.Utenti("XTA")
                    ' The system-level user is a single fixed entry with area 255 and a fixed
                    ' code.
                    LclUtente.Area = 255
                    LclUtente.Codice = StringToBytesArray("9999999")
                    LclUtente.Attivo = True
                    LclUtente.AggiungiNodo(trvwCorr, Me.NodoCorrente)
                End If

            Case "G" 'programmazione O.R. 
                If Mid$(Me.NodoCorrente.Name, 2, 1) = "A" Then
                    LclArea = modCE64.CentraleCorrente.Aree(Microsoft.VisualBasic.Right$(Me.NodoCorrente.Name, 3))
                    ' The search for a free action is limited to this area, and the new action is
                    ' typed as a timer.
                    LclAzione = modCE64.CentraleCorrente.PrimaAzioneNonDefinita(LclArea.Numero)
                    LclAzione.Definita = True
                    LclAzione.Tipo = CE64TOQLinkLineTypes.OQTimer
                    LclAzione.AggiungiNodo(trvwCorr, Me.NodoCorrente)
                End If

            Case "N"
                Dim lModuloBus As CModuloEsterno
                ' Only the CT512 family is handled; for other families this prefix adds nothing.
                Select Case modCE64.fmainform.FamigliaCentrale
                    Case CE64TFamilies.CE64TFamilyCT512

                        If Mid$(Me.NodoCorrente.Name, 2, 1) = "A" Then

                            ' Here the area key is characters 2 to 4, which include the "A", and
                            ' the last character selects the bus module.
                            LclArea = modCE64.CentraleCorrente.Aree(Mid$(Me.NodoCorrente.Name, 2, 3))
                            lModuloBus = modCE64.CentraleCorrente.GetMPE(Microsoft.VisualBasic.Right$(Me.NodoCorrente.Name, 1))

                            If Not lModuloBus Is Nothing Then

                                ' The returned channel is used without a Nothing check.
                                LclCanale = (CType(lModuloBus, CCTBUS)).PrimoCanaleNonAttivo 'ottengo il canale della cella

                                LclCanale.Area = LclArea.Numero 'ottengo l'area
                                ' Presente is given the numeric value 1 here, not True.
                                LclCanale.Presente = 1
                                LclCanale.AggiungiNodo(trvwCorr, Me.NodoCorrente)

                            End If


                        End If


                End Select


            Case "R" 'connessione trasparente
                Select Case modCE64.fmainform.FamigliaCentrale
                    Case CE64TFamilies.CE64TFamilyCT512
                        If Mid$(Me.NodoCorrente.Name, 2, 1) = "A" Then
                            'qui vado direttamente
                            LclArea = modCE64.CentraleCorrente.Aree(Mid$(Me.NodoCorrente.Name, 2, 3))
                            'ottengo l'area direttamente 
                            LclConnessione = modCE64.CentraleCorrente.PrimaConnessioneDisponibileNew(CByte(Microsoft.VisualBasic.Right$(Me.NodoCorrente.Name, 1)))
                            ' The connection slot comes from the last character of the name as a
                            ' byte, and is tied to the node's area.
                            LclConnessione.Area = LclArea.Numero
                            LclConnessione.AggiungiNodo(trvwCorr, Me.NodoCorrente)

                        End If

                End Select


            Case "W" 'modulo esterno 
                If Mid$(Me.NodoCorrente.Name, 2, 1) = "Y" Then
                    'modulo esterno di sistema 
                    LclModuloEsterno = modCE64.CentraleCorrente.PrimoModuloEsternoLibero 'prelevo il primo modulo esterno libero 
                    LclModuloEsterno.Presente = True
                    LclModuloEsterno.AggiungiNodo(trvwCorr, Me.NodoCorrente)
                End If

            ' The lower-case letter is also passed to PrimoDeviceLibero to pick the wireless
            ' device kind.
            Case "s", "k", "t", "u" 'dispositivo di un modulo wireless

                If Mid$(Me.NodoCorrente.Name, 2, 1) = "A" Then


                    Dim lModulo As CModuloEsterno = modCE64.CentraleCorrente.GetMPE(CInt(Microsoft.VisualBasic.Right$(NodoCorrente.Name, 1)))

                    ' Return leaves the whole Sub, so the sorting and reselection below are
                    ' skipped.
                    If IsNothing(lModulo) Then Return

                    ' Only a module of the WL type can take wireless devices; for any other type
                    ' nothing happens.
                    If lModulo.Tipo = CE64TMPETs.CE64TMPEWL Then

                        Dim lModuloWL As CModuloWL = DirectCast(lModulo, CModuloWL)
                        Dim lCWLDevice As CWLDevice = lModuloWL.PrimoDeviceLibero(Microsoft.VisualBasic.Left$(Me.NodoCorrente.Name, 1), modCE64.CentraleCorrente)
                        ' The device is added to the module before the Definito check, so it is
                        ' attached even when it is not defined.
                        lModuloWL.AddDevice(lCWLDevice)

                        If lCWLDevice.Definito Then
                            lCWLDevice.SetDefault()
                            lCWLDevice.AggiungiNodo(trvwCorr, Me.NodoCorrente)

                            ' A device linked to a line or an output causes the node of that
                            ' linked element to be refreshed as well.
                            Select Case lCWLDevice.Famiglia
                                Case TDeviceFamilyEnum.TDFLinea
                                    AggiornaNodoLinea(lCWLDevice.LineaAssociata)
                                Case TDeviceFamilyEnum.TDFUscita
                                    AggiornaNodoUscita(lCWLDevice.UscitaAssociata)
                            End Select

                        End If

                    End If

                End If

            ' Unknown prefixes add nothing but still reach the sorting and reselection below.
            Case Else


        End Select

        ' Children are not re-sorted under system ("Y") and partition ("P") nodes.
        If Microsoft.VisualBasic.Left$(Me.NodoCorrente.Name, 1) <> "Y" And _
                Microsoft.VisualBasic.Left$(Me.NodoCorrente.Name, 1) <> "P" Then
            SortTreeNodeCollection(Me.NodoCorrente)

        End If

        ' The node is reselected in its own TreeView so that InitListaSottoNodi rebuilds the list
        ' from it.
        Me.NodoCorrente.TreeView.SelectedNode = Me.NodoCorrente
        InitListaSottoNodi()

    End Sub
#End Region

    'ritorna True se Tab Centrale è selezionato, False altrimenti
    Public Function IsTabCentraleTreeSelected() As Boolean
        ' The comparison is by object identity against the tab page instance.
        If ReferenceEquals(TabControlTrees.SelectedTab, TabPageCentale) Then
            Return True
        End If
        Return False
    End Function

    'ritorna True se Tab hardware è selezionato, False altrimenti
    Public Function IsTabHardwareTreeSelected() As Boolean
        If ReferenceEquals(TabControlTrees.SelectedTab, TabPageHardware) Then
            Return True
        End If
        Return False
    End Function

    'ritorna il nodo attualmente selezionato nell'albero proveniente da TabCentrale o TabHardware
    Private Function GetCurrentTreeNode() As TreeNode
        ' The central tab is checked first; if neither tab is selected the result is Nothing,
        ' which callers must handle.
        If IsTabCentraleTreeSelected() Then
            Return trvwCentrale.SelectedNode
        ElseIf IsTabHardwareTreeSelected() Then
            Return trvwHardWare.SelectedNode
        Else
            Return Nothing
        End If
    End Function
End Class
