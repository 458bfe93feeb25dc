' Handles two jobs for the programming tree on the document form. SpostaElemento applies a
' drag-and-drop move by updating the panel object behind the dragged node and then rebuilding its
' tree nodes. InitPicDocument chooses which document panel and tab to show for the current tree
' node. Both read the element type from the first character of a node key and take two-digit
' numbers from the rest of the key with Right and Mid. InitPicDocument hides every panel first,
' then shows one, and uses the two control-array lookups to reach that panel's update and edit
' buttons before filling its fields.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility

Partial Friend Class frmDocument
    Inherits System.Windows.Forms.Form

#Region "Dichiarazioni WithEvents"
#End Region

#Region "Variabili Private"
#End Region

#Region "Funzioni - Metodi - Routines - Property"

    ''' <summary>
    ''' Returns True only when a branch finishes its tree update with Err.Number at zero. It returns
    ''' False without changes when no panel is loaded, when the source object is not found, or when
    ''' the target is not valid for that element type. Most branches remove the source node, then
    ''' set the new owner on the object, then add the node under the target, so the object and the
    ''' tree stay in step.
    ''' </summary>
    Private Function SpostaElemento(ByRef SourceTree As TreeView, ByRef SourceKey As String, ByRef TargetKey As String) As Boolean

        'SourceTree è il treeview che contine le chiavi
        'SourceKey è la chiave che indica quale nodo si sta spostando
        'TargetKey è la chiave del nodo su cui è stato effettuato il Drop 
        '(per ora la routine viene utilizzata solo per il treeview dei menu di Programmazione)

        If CentraleCorrente Is Nothing Then Return False

        Dim Area As CArea
        Dim Partizione As CPartizione
        Dim Linea As CLinea
        Dim Uscita As CUscita
        Dim Utente As CUtente
        Dim i As Short
        Dim CurrentKey As String
        Dim Maschera As Long
        Dim Relazione As CPartizione.Relationship

        Dim TipoNodo As String

        SpostaElemento = False

        'Stabilisce il tipo di elemento attualmente selezionato nel treeview
        '(sarebbe opportuno spostarlo nella funzione chiamante
        '*******************************************************
        TipoNodo = VB.Left(SourceKey, 1)
        'A      = Area
        'P      = Partizione
        'L      = Linea Analogica
        'U      = Uscita (Relè)
        'X      = Utente!
        'N      = Unità Logiche Intelligenti
        'R      = Remoto
        '*******************************************************

        Select Case TipoNodo

            Case "A"                        'Area

                ' The collection key is rebuilt as A plus the last two characters of the source
                ' key, padded to two digits.
                Area = CentraleCorrente.Aree("A" & VB6.Format(VB.Right(SourceKey, 2), "00"))

                If Area Is Nothing Then Exit Function

                Select Case VB.Left(TargetKey, 1)

                    'Assegnazione partizioni
                    Case "P"

                        Partizione = CentraleCorrente.Partizioni(TargetKey)
                        ' The partition is linked only if it belongs to the dragged area, whose
                        ' number is read from characters 2 and 3 of the source key.
                        If CShort(VB.Mid(SourceKey, 2, 2)) = Partizione.Area Then
                            ' The last two digits of the target pick the bit: a target ending in
                            ' 05 gives 2^4 = 16, so bit 4 is set in PartAreaCom.
                            Maschera = 2 ^ (CShort(VB.Right(TargetKey, 2)) - 1)
                            Area.PartAreaCom = Area.PartAreaCom Or Maschera
                            ' The child key is built from Area.IDChar, the partition number in
                            ' characters 2 and 3 of the target, and the last four characters of
                            ' the source key.
                            CurrentKey = Area.IDChar & VB6.Format(VB.Mid(TargetKey, 2, 2), "00") & VB6.Format(VB.Right(SourceKey, 4), "0000")
                            Dim SourceNodeFound() As TreeNode = SourceTree.Nodes.Find(SourceKey, True)
                            Dim AreaNodeFound() As TreeNode = SourceTree.Nodes.Find(TargetKey, True)
                            If SourceNodeFound IsNot Nothing And AreaNodeFound IsNot Nothing Then
                                ' The area node stays where it is; a new node with the same text
                                ' and image is added under the partition node.
                                AreaNodeFound(0).Nodes.Add(CurrentKey, SourceNodeFound(0).Text, SourceNodeFound(0).ImageKey)
                                If Err.Number = 0 Then SpostaElemento = True
                            End If
                        End If

                    Case Else

                End Select

                Area = Nothing

            Case "P"                        'Partizione

                Partizione = CentraleCorrente.Partizioni(SourceKey)

                If Not Partizione Is Nothing Then

                    Select Case VB.Left(TargetKey, 2)

                        ' A key starting with PA is an area node, so the partition moves into that
                        ' area and is added as a child of the node.
                        Case "PA"

                            Partizione.Area = CShort(VB.Right(TargetKey, 2))
                            Relazione = CPartizione.Relationship.Child

                        Case Else

                            ' Dropping a partition on itself returns False. Any other target
                            ' places it relative to the target with Relationship.Previous.
                            If SourceKey = TargetKey Then Exit Function
                            Relazione = CPartizione.Relationship.Previous

                    End Select

                    ' The old node must be removed before the new one is added, using the
                    ' relationship chosen above.
                    Partizione.EliminaNodo(SourceTree, FindNode(SourceTree.Nodes, SourceKey, True))
                    Partizione.AggiungiNodo(SourceTree, FindNode(SourceTree.Nodes, TargetKey, True), Relazione)
                    If Err.Number = 0 Then SpostaElemento = True

                End If

                Partizione = Nothing

            Case "L"                        'Linee

                ' The lookup key is the first letter plus the last two characters of the source
                ' key, so a key ending in 07 looks up L07.
                Linea = CentraleCorrente.Linee(VB.Left(SourceKey, 1) & VB.Right(SourceKey, 2))

                If Not Linea Is Nothing Then

                    Select Case VB.Left(TargetKey, 2)

                        Case "LA"

                            ' A line moves only to a different area. Dropping it on its own area
                            ' exits with False and changes nothing.
                            If VB.Right(TargetKey, 2) <> Linea.Area Then

                                Linea.EliminaNodo(SourceTree, FindNode(SourceTree.Nodes, SourceKey, True))

                                ' Each set bit in Partizione marks a partition node showing the
                                ' line. For example, Partizione = 5 has bits 0 and 2 set, so the
                                ' nodes keyed IDChar plus 01 and 03, followed by the line number,
                                ' are removed.
                                If Linea.Partizione Then
                                    For i = 1 To Costanti.NMAX_PARTIZIONI
                                        If (Linea.Partizione And (2 ^ (i - 1))) = 2 ^ (i - 1) Then
                                            CurrentKey = Linea.IDChar & VB6.Format(i, "00") & VB6.Format(Linea.Numero, "00")
                                            Linea.EliminaNodo(SourceTree, FindNode(SourceTree.Nodes, CurrentKey, True))
                                        End If
                                    Next
                                End If

                                ' The partition mask and InAndCon are cleared before the new area
                                ' is set, so no links from the old area carry over.
                                Linea.Partizione = 0
                                Linea.InAndCon = 0
                                Linea.Area = VB.Right(TargetKey, 2)
                                Linea.AggiungiNodo(SourceTree, FindNode(SourceTree.Nodes, TargetKey, True))

                            Else

                                Exit Function

                            End If

                        Case Else

                            ' A line can be added only to a partition in its own area. Any other
                            ' target exits with False.
                            If VB.Left(TargetKey, 1) = "P" Then
                                Partizione = CentraleCorrente.Partizioni(TargetKey)
                                If Partizione.Area = Linea.Area Then
                                    ' Partition 32 sets bits 0 to 30 at once through &H7FFFFFFF.
                                    ' Any other partition n sets bit n-1, so partition 03 adds 4.
                                    If CShort(VB.Right(TargetKey, 2)) = 32 Then
                                        Linea.Partizione = Linea.Partizione Or &H7FFFFFFF
                                    Else
                                        Linea.Partizione = Linea.Partizione Or 2 ^ (CShort(VB.Right(TargetKey, 2)) - 1)
                                    End If
                                    Linea.AggiungiNodo(SourceTree, FindNode(SourceTree.Nodes, TargetKey, True))
                                Else
                                    Exit Function
                                End If
                            Else
                                Exit Function
                            End If

                    End Select

                    If Err.Number = 0 Then SpostaElemento = True

                End If

                Linea = Nothing

            Case "U"                        'Uscite

                Uscita = CentraleCorrente.Uscite(SourceKey)

                If Not Uscita Is Nothing Then

                    ' The output's node is removed before its area is checked, whatever the target
                    ' is.
                    Uscita.EliminaNodo(SourceTree, FindNode(SourceTree.Nodes, SourceKey, True))

                    Select Case VB.Left(TargetKey, 2)

                        Case "OA"
                            ' An OA target gives the output the area number held in the last two
                            ' characters of the target key.
                            Uscita.Area = CByte(CShort(VB.Right(TargetKey, 2)))

                        Case "UY"
                            ' A UY target stores &HFF in place of an area number. Any other target
                            ' leaves Area unchanged, but the node is still re-added under that
                            ' target.
                            Uscita.Area = &HFF

                    End Select

                    Uscita.AggiungiNodo(SourceTree, FindNode(SourceTree.Nodes, TargetKey, True))
                    If Err.Number = 0 Then SpostaElemento = True

                End If

                Uscita = Nothing

            Case "X"                        'Utenti

                Utente = CentraleCorrente.Utenti(SourceKey)

                If Not Utente Is Nothing Then

                    ' Only users with Tipo 2 or 3 can be moved. Any other user returns False.
                    If Utente.Tipo = 2 Or Utente.Tipo = 3 Then

                        Utente.EliminaNodo(SourceTree, FindNode(SourceTree.Nodes, SourceKey, True))
                        ' The activation and deactivation masks are zeroed, and
                        ' InitUtentePartizioni runs before the area changes and the node is
                        ' re-added.
                        Utente.MaskAttivazioni = 0
                        Utente.MaskDisattivazioni = 0
                        InitUtentePartizioni()

                        Select Case VB.Left(TargetKey, 2)

                            Case "XA"
                                Utente.Area = CByte(CShort(VB.Right(TargetKey, 2)))

                        End Select

                        Utente.AggiungiNodo(SourceTree, FindNode(SourceTree.Nodes, TargetKey, True))
                        If Err.Number = 0 Then SpostaElemento = True

                    End If

                End If

                Utente = Nothing

            Case "N"                        'Unità Logiche Intelligenti

                ' For the N and R types nothing is moved, whatever the panel family, so the result
                ' stays False.
                If fmainform.FamigliaCentrale <> Pelromex.Utils.PanelFamily.DEFENDER Then
                End If

            Case "R"                        'Remoti

                If fmainform.FamigliaCentrale <> Pelromex.Utils.PanelFamily.DEFENDER Then
                End If

            Case Else

        End Select

    End Function

    ''' <summary>
    ''' Scans the cmdAggiorna control array and returns the button whose array index equals index,
    ''' or Nothing if none matches. InitPicDocument uses it to reach the update button of the panel
    ''' it shows.
    ''' </summary>
    Private Function findCmdAggiorna(ByVal index As Integer) As Button
        Dim myenum As System.Collections.IEnumerator
        myenum = cmdAggiorna.GetEnumerator()

        While myenum.MoveNext()
            If cmdAggiorna.GetIndex(DirectCast(myenum.Current, Button)) = index Then
                Return myenum.Current
            End If
        End While
        Return Nothing
    End Function

    ''' <summary>
    ''' Same scan as findCmdAggiorna, over the cmdModifica control array.
    ''' </summary>
    Private Function findCmdModifica(ByVal index As Integer) As Button
        Dim myenum As System.Collections.IEnumerator
        myenum = cmdModifica.GetEnumerator()

        While myenum.MoveNext()
            If cmdModifica.GetIndex(DirectCast(myenum.Current, Button)) = index Then
                Return myenum.Current
            End If
        End While
        Return Nothing
    End Function

    ''' <summary>
    ''' Maps the first character of the current node name, and often the second, to a panel index i,
    ''' which is also the tab index. Many second-letter cases jump straight to panel 10 and exit
    ''' early, skipping the button setup and RiempiCampi. The other cases fall through to the common
    ''' code at the end.
    ''' </summary>
    Public Sub InitPicDocument()
        Dim Attivo As Boolean
        Dim i As Short

        ' Every panel is hidden first, so at most the chosen one is visible afterwards. While the
        ' main tree is still being built, all panels stay hidden.
        For Each pnl As System.Windows.Forms.Panel In Me.picDocument
            pnl.Visible = False
        Next

        If mMainTreeInitInProgress Then Exit Sub

        Attivo = True
        lsvwDocument.Visible = True

        ' With no current node, only the list view is shown.
        If Not NodoCorrente Is Nothing Then

            My.Forms.frmMain.ADebug("NodoCorrente.name=" & NodoCorrente.Name)

            Select Case VB.Left(NodoCorrente.Name, 1)

                Case "Y"                    ' Sezione Info Device
                    i = 0                   ' Sezione Info Device
                    ' The Info and Area panels are active only for the Installer level. For other
                    ' operators the panel stays hidden but its tab is still selected further down.
                    Attivo = (OperatoreCorrente.Livello = UserCE64T.COperatore.CE64TLivelli.Installer)

                Case "A"                    'Aree
                    i = 1                   'Aree
                    Attivo = (OperatoreCorrente.Livello = UserCE64T.COperatore.CE64TLivelli.Installer)

                Case "P"                    'Partizioni
                    ' A second letter A selects panel 11; any other letter selects panel 2.
                    If VB.Mid(NodoCorrente.Name, 2, 1) <> "A" Then
                        i = 2               'Partizioni
                    ElseIf VB.Mid(NodoCorrente.Name, 2, 1) = "A" Then
                        i = 11
                    Else
                        i = 10
                        picDocument.Item(i).Visible = True
                        TabControlDocuments.SelectedIndex = i
                        Exit Sub
                    End If

                Case "L"                    'Linee
                    ' An area node of the lines (second letter A) gets the panel 10 shortcut: the
                    ' panel is shown and its tab selected, with no field filling.
                    If VB.Mid(NodoCorrente.Name, 2, 1) = "A" Then
                        i = 10
                        picDocument.Item(i).Visible = True
                        TabControlDocuments.SelectedIndex = i
                        Exit Sub
                    Else
                        i = 3               'Linee 
                    End If

                Case "I"                    ' Moduli di espansione on/off
                    Select Case VB.Mid(NodoCorrente.Name, 2, 1)
                        Case "Y"
                            i = 10
                            picDocument.Item(i).Visible = True
                            TabControlDocuments.SelectedIndex = i
                            Exit Sub
                        Case Else
                            i = 4
                    End Select

                Case "U"                        'Uscite
                    Select Case VB.Mid(NodoCorrente.Name, 2, 1)
                        Case "A", "Y"
                            i = 10
                            picDocument.Item(i).Visible = True
                            TabControlDocuments.SelectedIndex = i
                            Exit Sub
                        Case Else
                            i = 5
                    End Select

                Case "T"                        'Telecomando 2 vie
                    Select Case VB.Mid(NodoCorrente.Name, 2, 1)

                            ' New version (Ver. 11.0.0.0): the device "Telecomando 2 vie"
                            ' is used also as infrared receiver
                        Case "Y"
                            ' Warning: the option "Riconoscimento telecomando" of low-level
                            ' programming is used for the infrared receiver.
                            '
                            ' Old version (round orange RF single key receiver):
                            ' if Riconoscimento Telecomando = Infrarosso, then shows the
                            ' panel "Telecomando a 2 vie" else shows empty
                            '
                            ' New version (square RF/Infrared multi-key receiver):
                            ' (Ver. 11.0.0.0)
                            '
                            ' The new version has both Riconoscimento Telecomando and Multivie
                            ' In the current implementation all version of the receiver
                            ' designed to be always installed and activated:
                            ' It is not yet possible to choose to activate it only as wireless
                            Dim fmf As Pelromex.Utils.PanelFamily = fmainform.FamigliaCentrale
                            ' For panel families other than DEFENDER, i keeps its start value 0.
                            Select Case fmf
                                ' Only the DEFENDER family gets panel 20 for the Y node.
                                Case Pelromex.Utils.PanelFamily.DEFENDER
                                    i = 20
                                Case Else
                            End Select
                        Case Else
                            i = 6
                    End Select

                Case "C"                        'Operatori
                    Select Case VB.Mid(NodoCorrente.Name, 2, 1)
                        Case "Y"
                            i = 10
                            picDocument.Item(i).Visible = True
                            TabControlDocuments.SelectedIndex = i
                            Exit Sub
                        Case Else
                            i = 7
                    End Select

                Case "H"                        'Moduli per 2 vie
                    Select Case VB.Mid(NodoCorrente.Name, 2, 1)
                        Case "Y"
                            i = 10
                            picDocument.Item(i).Visible = True
                            TabControlDocuments.SelectedIndex = i
                            Exit Sub
                        Case Else
                            i = 12
                    End Select

                Case "O"                        'Uscite dedicate
                    Select Case VB.Mid(NodoCorrente.Name, 2, 1)
                        Case "Y"
                            i = 10
                            picDocument.Item(i).Visible = True
                            TabControlDocuments.SelectedIndex = i
                            Exit Sub
                        Case "A"
                            i = 10
                            picDocument.Item(i).Visible = True
                            TabControlDocuments.SelectedIndex = i
                            Exit Sub
                        Case Else
                            i = 8
                    End Select

                Case "X"                        'Utenti

                    Select Case VB.Mid(NodoCorrente.Name, 2, 1)
                        Case "Y"                            'Device Info
                            i = 10
                            picDocument.Item(i).Visible = True
                            TabControlDocuments.SelectedIndex = i
                            Exit Sub
                        Case "A"
                            i = 10
                            picDocument.Item(i).Visible = True
                            TabControlDocuments.SelectedIndex = i
                            Exit Sub
                        Case Else
                            i = 9
                    End Select

                Case "G"                        'Gruppi
                    ' For groups the mapping differs from the other types: Y selects panel 13, A
                    ' selects panel 15, and any other second letter takes the panel 10 shortcut.
                    If VB.Mid(NodoCorrente.Name, 2, 1) = "Y" Then
                        i = 13
                    ElseIf VB.Mid(NodoCorrente.Name, 2, 1) = "A" Then
                        i = 15
                    Else
                        i = 10
                        picDocument.Item(i).Visible = True
                        TabControlDocuments.SelectedIndex = i
                        Exit Sub
                    End If

                Case "Z"                        'Gruppi Master
                    i = 14

                Case "R"                        'Remoti on/off
                    If VB.Mid(NodoCorrente.Name, 2, 1) <> "A" Then
                        i = 16
                    Else
                        i = 10
                        picDocument.Item(i).Visible = True
                        TabControlDocuments.SelectedIndex = i
                        Exit Sub
                    End If

                Case "N"                        'Remoti 2 vie
                    If VB.Mid(NodoCorrente.Name, 2, 1) <> "A" Then
                        i = 17
                    Else
                        i = 10
                        picDocument.Item(i).Visible = True
                        TabControlDocuments.SelectedIndex = i
                        Exit Sub
                    End If

                Case "D"                        'Telefoni fissi
                    i = 18

                Case "l"                        'Telefoni cellulari
                    i = 21

                Case "K"                        'Modulo Copy-Key
                    ' Panel 10 is reached here through the common path, so RiempiCampi runs,
                    ' unlike the early-exit shortcuts.
                    i = 10

                Case "W"                        'Tastiere test connessione 
                    Select Case VB.Mid(NodoCorrente.Name, 2, 1)
                        Case "Y"
                            i = 10
                            picDocument.Item(i).Visible = True
                            TabControlDocuments.SelectedIndex = i
                            Exit Sub
                        Case Else
                            i = 19
                    End Select

                Case "w"                        'Ripetitori/Amplificatori connessione 
                    i = 22

                Case "s"                        'Nebulizzatori 
                    ' For this type and the next two, a second letter A selects the lower index of
                    ' the pair (23, 24, 25) and any other letter selects the higher one (26, 27,
                    ' 28).
                    If VB.Mid(NodoCorrente.Name, 2, 1) <> "A" Then
                        i = 26
                    Else
                        i = 23
                    End If

                Case "u"                        'Uscite estese
                    If VB.Mid(NodoCorrente.Name, 2, 1) <> "A" Then
                        i = 27
                    Else
                        i = 24
                    End If

                Case "t"                        'Merker
                    If VB.Mid(NodoCorrente.Name, 2, 1) <> "A" Then
                        i = 28
                    Else
                        i = 25
                    End If

                ' No index is assigned here, so i keeps its starting value 0 and the Info panel
                ' index is used.
                Case "k"                        'Tastiere connessione 

                ' Any letter not listed above takes the panel 10 shortcut.
                Case Else
                    i = 10
                    picDocument.Item(i).Visible = True
                    TabControlDocuments.SelectedIndex = i
                    Exit Sub
            End Select

            ' Indexes past the last tab page, for example 28 when fewer tabs exist, skip showing
            ' and selecting. The button lookups and RiempiCampi still run with that index.
            If i < Me.TabControlDocuments.TabPages.Count Then
                Me.picDocument.Item(i).Visible = Attivo
                Me.TabControlDocuments.SelectedIndex = i
            End If

            Dim cmdAggiorna1 As Button = findCmdAggiorna(i)
            Dim cmdModifica1 As Button = findCmdModifica(i)

            If Not cmdAggiorna1 Is Nothing And Not CentraleCorrente Is Nothing Then
                ' The buttons are enabled only for panels 0 and 1, and only when the upload menu
                ' is enabled and the panel is connected. They are then hidden in every case.
                cmdAggiorna1.Enabled = fmainform.mnuUpload.Enabled And CentraleCorrente.Connessa And i < 2
                cmdAggiorna1.Visible = False
            End If

            If Not cmdModifica1 Is Nothing And Not CentraleCorrente Is Nothing Then
                cmdModifica1.Enabled = fmainform.mnuUpload.Enabled And CentraleCorrente.Connessa And i < 2
                cmdModifica1.Visible = False
            End If

            ' RiempiCampi receives the type letter and the panel index converted to Byte, so it
            ' fills the fields of the panel chosen above.
            RiempiCampi(VB.Left(NodoCorrente.Name, 1), CByte(i))

        End If

    End Sub

#End Region

End Class
