' Assigns configuration elements from the list view to the node selected in the panel or hardware
' tree. The selection handler remembers the clicked item in ItemCorr. A double-click then
' dispatches on the first letter of that item's name and checks the prefix of the target node's
' name. If the node matches, the handler updates the matching object of CentraleCorrente and shows
' it as a new tree node. Nothing happens unless NodoCorrente and CentraleCorrente are both set,
' and unless a branch exits early, the target node's children are re-sorted and the sub-node list
' is rebuilt.
Imports UserCE64T
Imports ProtocolloTelegestione
Imports Microsoft.VisualBasic.Compatibility

Partial Friend Class frmDocument
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Working references to the partition, audio module and action being assigned; in this code
    ''' they are set only by the double-click handler and keep the last object used.
    ''' </summary>
    Dim LclPartizione As CPartizione
    Dim LclModuloAudio As CMicrofono
    Dim LclAzione As CAzione
    ''' <summary>
    ''' The list item most recently selected, or Nothing when the selection is empty; its name
    ''' carries the element kind in the first character and, for most kinds, the address in the last
    ''' two.
    ''' </summary>
    Private ItemCorr As ListViewItem

    Private Sub lsvwDocument_DoubleClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lsvwDocument.DoubleClick
        Dim Adr As Short
        Dim LclDipendenza As Byte
        Dim AreaComune As Long
        Dim LclAdrPartizione As Short
        Dim LclModAU As CModuloVirtuale

        If Not (NodoCorrente Is Nothing) And CentraleCorrente IsNot Nothing Then
            ' Address from the item name's last two characters, e.g. "L05" gives 5; several cases
            ' below index with Adr + 1 instead.
            Adr = Val(Microsoft.VisualBasic.Right(ItemCorr.Name, 2))
            Select Case Microsoft.VisualBasic.Left(ItemCorr.Name, 1)
                Case "A"
                    LclArea = CentraleCorrente.Aree(Adr)
                    ' A "Y" node defines the area itself; any other node treats the area as shared
                    ' by a dependency.
                    If Microsoft.VisualBasic.Left(NodoCorrente.Name, 1) = "Y" Then
                        LclArea.Definita = True
                        ' The user keyed "XM" plus the area number (area 3 gives "XM3") is
                        ' activated along with the area.
                        LclUtente = CentraleCorrente.Utenti("XM" & VB6.Format((LclArea.Numero), "0"))
                        If LclUtente IsNot Nothing Then
                            LclUtente.Attivo = LclArea.Definita
                        End If
                        LclArea.AggiungiNodo(trvwCentrale, NodoCorrente, OperatoreCorrente.Livello, OperatoreCorrente.Opzioni)
                    Else
                        LclDipendenza = CByte(Microsoft.VisualBasic.Right(NodoCorrente.Name, 2))
                        ' Bit mask of the dependency number in the node name, e.g. a name ending
                        ' "03" gives 2^2 = 4.
                        AreaComune = 2 ^ (LclDipendenza - 1)
                        ' An undefined area, or one with no dependency, changes nothing here but
                        ' still reaches the refresh at the end.
                        If LclArea.Definita And LclArea.Dipendenza > 0 Then
                            LclAdrPartizione = CShort(Microsoft.VisualBasic.Right(NodoCorrente.Parent.Name, 2))
                            ' Accepted only when the parent node's partition is one of the area's
                            ' dependencies, e.g. a parent ending "02" tests mask 2, which passes
                            ' for Dipendenza 3 but not 1.
                            If (LclArea.Dipendenza And (2 ^ (LclAdrPartizione - 1))) = (2 ^ (LclAdrPartizione - 1)) Then
                                LclArea.PartAreaCom = LclArea.PartAreaCom Or AreaComune
                                ' The child key packs dependency, partition and area address as
                                ' two digits each, e.g. "A030205", shown with image 26.
                                NodoCorrente.Nodes.Add("A" & VB6.Format((LclDipendenza), "00") & VB6.Format((LclAdrPartizione), "00") & VB6.Format((Adr), "00"), ItemCorr.Text, 26)
                            Else
                                Exit Sub
                            End If
                        End If
                    End If
                Case "P"
                    LclPartizione = CentraleCorrente.Partizioni(Adr)
                    ' A partition can only go under an area node "PA.."; its area is the node
                    ' name's last two digits.
                    If Microsoft.VisualBasic.Left(NodoCorrente.Name, 2) = "PA" Then
                        LclPartizione.Area = CShort(Microsoft.VisualBasic.Right(NodoCorrente.Name, 2))
                        LclPartizione.Assegnata = True
                        LclPartizione.AggiungiNodo(trvwCentrale, NodoCorrente, CPartizione.Relationship.Child)
                    Else
                        ' Anywhere else it is marked unassigned and the handler exits before
                        ' sorting or refreshing.
                        LclPartizione.Assegnata = False
                        Exit Sub
                    End If

                Case "L"
                    LclLinea = CentraleCorrente.Linee(Adr)
                    With LclLinea
                        ' Under an area node the line belongs to the whole area, so its partition
                        ' mask is cleared.
                        If Microsoft.VisualBasic.Left(NodoCorrente.Name, 2) = "LA" Then
                            .Partizione = 0
                            .Area = CShort(Microsoft.VisualBasic.Right(NodoCorrente.Name, 2))
                        ElseIf Microsoft.VisualBasic.Left(NodoCorrente.Name, 1) = "P" Then
                            ' Under a partition node other than "PA", the line is accepted only if
                            ' that partition is in the line's current area; the partition number
                            ' sets one bit, e.g. partition 3 ORs in 1 << 2 = 4, so a line can
                            ' collect several partitions.
                            If Mid(NodoCorrente.Name, 2, 1) <> "A" Then
                                Dim Part As CPartizione
                                Part = CentraleCorrente.Partizioni(NodoCorrente.Name)
                                If Part.Area = .Area Then
                                    LclDipendenza = Part.Numero
                                    LclLinea.Partizione = .Partizione Or (1 << LclDipendenza - 1)
                                Else
                                    Exit Sub
                                End If
                            Else
                                .Assegnata = False
                                Exit Sub
                            End If
                        Else
                            .Assegnata = False
                            Exit Sub
                        End If

                        ' Reached only from the two accepted node kinds; every other path has
                        ' already exited.
                        .Assegnata = True
                        .AggiungiNodo(trvwCentrale, NodoCorrente)

                    End With
                Case "I"
                    ' Hardware modules go only under their own "?Y" root node, and these
                    ' collections take Adr + 1, so item "I03" selects ModuliInput(4).
                    If Microsoft.VisualBasic.Left(NodoCorrente.Name, 2) <> "IY" Then
                        Exit Sub
                    End If
                    LclModulo = CentraleCorrente.ModuliInput(Adr + 1)
                    Aggiungi_MOD_IN(LclModulo, NodoCorrente, trvwHardWare, 8)

                Case "O"
                    LclModulo = CentraleCorrente.ModuliOutput(Adr + 1)
                    If Microsoft.VisualBasic.Left(NodoCorrente.Name, 2) <> "OY" Then
                        Exit Sub
                    End If
                    Aggiungi_MOD_OUT(LclModulo, NodoCorrente, trvwHardWare, 8)

                Case "T"
                    LclTastiera = CentraleCorrente.Tastiere(Adr + 1)
                    If Microsoft.VisualBasic.Left(NodoCorrente.Name, 2) <> "TY" Then
                        Exit Sub
                    End If
                    ' Keyboard model 0 with two lines; the "h" case uses the same collection and
                    ' root node but model 1 with no lines.
                    LclTastiera.Presente = True
                    LclTastiera.Escluso = False
                    LclTastiera.NLinee = 2
                    LclTastiera.ModelloTastiera = 0
                    LclTastiera.AggiungiNodo(trvwHardWare, NodoCorrente)

                Case "h"
                    LclTastiera = CentraleCorrente.Tastiere(Adr + 1)
                    If Microsoft.VisualBasic.Left(NodoCorrente.Name, 2) <> "TY" Then
                        Exit Sub
                    End If
                    LclTastiera.Presente = True
                    LclTastiera.Escluso = False
                    LclTastiera.NLinee = 0
                    LclTastiera.ModelloTastiera = 1
                    LclTastiera.AggiungiNodo(trvwHardWare, NodoCorrente)

                Case "C"
                    LclInseritore = CentraleCorrente.Inseritori(Adr + 1)
                    If Microsoft.VisualBasic.Left(NodoCorrente.Name, 2) <> "CY" Then
                        Exit Sub
                    End If
                    LclInseritore.Presente = True
                    LclInseritore.AggiungiNodo(trvwHardWare, NodoCorrente)

                Case "H"
                    LclModuloAudio = CentraleCorrente.ModuliAudio(Adr + 1)
                    If Microsoft.VisualBasic.Left(NodoCorrente.Name, 2) <> "HY" Then
                        Exit Sub
                    End If
                    LclModuloAudio.Presente = True
                    LclModuloAudio.AggiungiNodo(trvwHardWare, NodoCorrente)

                Case "U"    'Uscite
                    ' An output under an area node "OA.." takes that area; under the outputs root
                    ' "UY" it gets area 255; anywhere else it is detached and the handler exits.
                    LclUscita = CentraleCorrente.Uscite(Adr)
                    Select Case Microsoft.VisualBasic.Left(NodoCorrente.Name, 2)
                        Case "OA"

                            LclUscita.Area = CShort(Microsoft.VisualBasic.Right(NodoCorrente.Name, 2))
                        Case "UY"
                            LclUscita.Area = 255
                        Case Else
                            LclUscita.Area = 0
                            LclUscita.Assegnata = False
                            Exit Sub
                    End Select
                    LclUscita.Assegnata = True
                    LclUscita.AggiungiNodo(trvwCentrale, NodoCorrente)

                Case "X"
                    If Microsoft.VisualBasic.Left(NodoCorrente.Name, 2) = "XA" Then
                        LclUtente = CentraleCorrente.Utenti(Adr)
                        If LclUtente IsNot Nothing Then
                            LclUtente.Area = CShort(Microsoft.VisualBasic.Right(NodoCorrente.Name, 2))
                            ' The code string is the area, the two-digit user number and four
                            ' zeros, e.g. area 2 and user 5 give "2050000".
                            LclUtente.Codice = StringToBytesArray(LclUtente.Area & VB6.Format((LclUtente.Numero), "00") & "0000")
                        End If
                    ElseIf Microsoft.VisualBasic.Left(NodoCorrente.Name, 2) = "XY" Then
                        ' Only the item "XTA" is given area 255 and the fixed code in this branch.
                        If ItemCorr.Name = "XTA" Then

                            LclUtente.Area = 255
                            LclUtente.Codice = StringToBytesArray("9999999")
                            LclUtente.Attivo = True
                        End If
                    Else
                        LclUtente.Attivo = False
                        Exit Sub
                    End If
                    LclUtente.Attivo = True
                    LclUtente.AggiungiNodo(trvwCentrale, NodoCorrente)

                Case "Z"
                    ' Actions are looked up by the full item name and attach only to an area node
                    ' "GA.." whose number equals the action's own area; otherwise nothing changes.
                    LclAzione = CentraleCorrente.Azioni(ItemCorr.Name)
                    If Microsoft.VisualBasic.Left(NodoCorrente.Name, 2) = "GA" Then
                        If LclAzione.Area = CShort(Microsoft.VisualBasic.Right(NodoCorrente.Name, 2)) Then
                            LclAzione.Definita = True
                            LclAzione.Tipo = 2
                            LclAzione.AggiungiNodo(trvwCentrale, NodoCorrente)
                        End If
                    End If
                Case "N"
                    ' Expansion channels exist only for the DEFENDER family; the expansion index
                    ' is the fifth character of the node name and the area its third and fourth.
                    Select Case fmainform.FamigliaCentrale
                        Case Pelromex.Utils.PanelFamily.DEFENDER
                            Dim LclEspansione As Collection
                            LclEspansione = CentraleCorrente.Espansioni(CInt(Mid(NodoCorrente.Name, 5, 1)))
                            If Not LclEspansione Is Nothing Then
                                LclCanale = LclEspansione.Item(ItemCorr.Name)
                                If Not LclCanale Is Nothing Then
                                    If Microsoft.VisualBasic.Left(NodoCorrente.Name, 2) = "NA" Then
                                        LclCanale.Area = CShort(Mid(NodoCorrente.Name, 3, 2))
                                    Else
                                        LclCanale.Presente = 0
                                        Exit Sub
                                    End If

                                    LclCanale.Presente = 1
                                    LclCanale.AggiungiNodo(trvwCentrale, NodoCorrente)
                                End If
                            End If

                    End Select
                Case "R"
                    Select Case fmainform.FamigliaCentrale
                        Case Pelromex.Utils.PanelFamily.DEFENDER

                            Dim LclCrossBarBus As CModuloEsterno
                            ' The external module number is the item name's last character; only a
                            ' module reporting IsCombinatore is handled as CCTBUS, with its
                            ' connection looked up by item name.
                            LclCrossBarBus = CentraleCorrente.GetMPE(Val(Microsoft.VisualBasic.Right(ItemCorr.Name, 1)))

                            If Not LclCrossBarBus Is Nothing Then

                                If LclCrossBarBus.IsCombinatore Then
                                    LclConnessione = CType(LclCrossBarBus, CCTBUS).Connessioni(ItemCorr.Name)
                                    If Not LclConnessione Is Nothing Then
                                        If Microsoft.VisualBasic.Left(NodoCorrente.Name, 2) = "RA" Then
                                            LclConnessione.Area = CByte(Mid(NodoCorrente.Name, 3, 2))
                                        Else
                                            LclConnessione.Area = 0
                                            Exit Sub
                                        End If

                                        LclConnessione.AggiungiNodo(trvwCentrale, NodoCorrente)
                                    End If
                                End If
                            End If

                    End Select

                Case "W"
                    ' This case indexes with Adr directly, not Adr + 1.
                    LclModuloEsterno = CentraleCorrente.GetMPE(Adr)
                    If Microsoft.VisualBasic.Left(NodoCorrente.Name, 2) <> "WY" Then
                        Exit Sub
                    End If
                    LclModuloEsterno.Presente = True
                    LclModuloEsterno.Escluso = False
                    LclModuloEsterno.AggiungiNodo(trvwHardWare, NodoCorrente)
                Case "k", "s", "u", "t"
                    ' Wireless items must go on the area node of their own letter, e.g. an item
                    ' starting "s" needs a node starting "sA".
                    If Microsoft.VisualBasic.Left(NodoCorrente.Name, 2) <> CStr(Microsoft.VisualBasic.Left(ItemCorr.Name, 1)) & "A" Then
                        Exit Sub
                    End If
                    ' The module is chosen by the item name's fifth character, the device by its
                    ' first three.
                    Dim LclModuloWL As CModuloEsterno = CentraleCorrente.GetMPE(Mid(ItemCorr.Name, 5, 1))
                    If IsNothing(LclModuloWL) Then Exit Sub
                    If LclModuloWL.Tipo = 2 Then
                        Dim LclDevice As CWLDevice
                        LclDevice = CType(LclModuloWL, CModuloWL).GetDevice(Microsoft.VisualBasic.Left(ItemCorr.Name, 3))
                        CType(LclModuloWL, CModuloWL).AddDevice(LclDevice)
                        ' Only a defined device gets its defaults, a tree node and a refresh of
                        ' the line or output node it is bound to.
                        If LclDevice.Definito Then
                            LclDevice.SetDefault()
                            LclDevice.AggiungiNodo(trvwCentrale, NodoCorrente)
                            Select Case LclDevice.Famiglia
                                Case CWLDevice.FAType.FALinea
                                    AggiornaNodoLinea(LclDevice.LineaAssociata)
                                Case CWLDevice.FAType.FAOutput
                                    AggiornaNodoUscita(LclDevice.UscitaAssociata)
                            End Select
                        End If
                    End If


            End Select

            ' Areas, partitions and users are left in their insertion order; all other kinds are
            ' sorted into the target node.
            If Microsoft.VisualBasic.Left(ItemCorr.Name, 1) <> "A" And Microsoft.VisualBasic.Left(ItemCorr.Name, 1) <> "P" And Microsoft.VisualBasic.Left(ItemCorr.Name, 1) <> "X" Then
                SortTreeNodeCollection(NodoCorrente)
            End If
            ' Runs after every case that did not exit early, including cases that changed nothing.
            InitListaSottoNodi()
        End If

    End Sub

    ''' <summary>
    ''' Keeps ItemCorr in step with the first selected item, for use by the double-click handler.
    ''' </summary>
    Private Sub lsvwDocument_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lsvwDocument.SelectedIndexChanged
        If lsvwDocument.SelectedItems.Count > 0 Then
            ItemCorr = lsvwDocument.SelectedItems.Item(0)

        Else
            ItemCorr = Nothing
        End If
    End Sub
End Class
