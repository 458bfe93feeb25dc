' Works out which add and delete actions apply to the node selected in a panel configuration tree,
' fills the two lists of lines and common areas that are or are not linked to the current
' partition, removes a deleted partition or output from the users' lists, and handles the LED
' selector buttons. Each routine checks the shared CentraleCorrente before it reads panel data.
' Tree nodes are identified only by their Name: the first character gives the kind of item, later
' characters mark group nodes, and the trailing digits give the item number. ImpostaAddDelete,
' InitLineeAssociate and cmdLed_Click also read form state (the selected node, LclPartizione,
' NodoCorrente), which must be set before they are called.
Imports Microsoft.VisualBasic.Compatibility
Imports Pelromex.Utils

Partial Friend Class frmDocument
    Inherits System.Windows.Forms.Form

#Region "Properties"
#End Region


    ''' <summary>
    ''' Sets lclAdd and lclDel by reference from the kind and number of the selected node. A branch
    ''' that does not assign one of the flags leaves the caller's value in place, so callers should
    ''' preset both flags. Num reports the group that was selected: 2 for the input-module group, 1
    ''' for the output-module group, and 0 otherwise.
    ''' </summary>
    Sub ImpostaAddDelete(ByRef tvwCorr As System.Windows.Forms.TreeView, ByRef lclAdd As Boolean, ByRef lclDel As Boolean, ByRef Num As Short)
        Dim TempNode As TreeNode
        Dim Num_Riga As Short

        Dim LclTastiera As CTastiera

        If CentraleCorrente Is Nothing Then Exit Sub

        ' Num is zeroed before the node is examined, so only the two module-group branches below
        ' can leave it nonzero.
        Num = 0
        TempNode = tvwCorr.SelectedNode
        ' The first character of the node name selects the item kind, and the test is
        ' case-sensitive, so the lowercase "k", "s", "u" and "t" cases further down are separate
        ' from "T" and "U".
        Select Case Microsoft.VisualBasic.Left(TempNode.Name, 1)
            Case "Y" 'CENTRALE
                ' Areas can be added only from the tree named trvwCentrale, only by an operator at
                ' level 0, and only while the panel still has a free area.
                If tvwCorr.Name = "trvwCentrale" Then

                    If OperatoreCorrente.Livello = 0 Then
                        If CentraleCorrente.PrimaAreaLibera Is Nothing Then
                            lclAdd = False
                        Else
                            lclAdd = True

                        End If
                    Else
                        lclAdd = False
                    End If
                Else
                    lclAdd = False
                End If

            Case "A" 'Aree
                If Microsoft.VisualBasic.Left(TempNode.Parent.Name, 1) = "Y" Then
                    ' The area number comes from the last two characters of the name, so "A03"
                    ' gives 3. Area 1 can never be deleted. Otherwise only the highest area in use
                    ' can be deleted: if the first free area is 5, only area 4 qualifies, and if
                    ' no area is free, only NMAX_AREE qualifies.
                    Num_Riga = CShort(Microsoft.VisualBasic.Right(TempNode.Name, 2))

                    If Num_Riga = 1 Then
                        lclDel = False
                    Else
                        If CentraleCorrente.PrimaAreaLibera Is Nothing Then
                            If Num_Riga = NMAX_AREE Then
                                lclDel = True
                            Else
                                lclDel = False
                            End If
                        Else
                            If CentraleCorrente.PrimaAreaLibera.Numero - 1 = Num_Riga Then
                                lclDel = True
                            Else
                                lclDel = False
                            End If
                        End If
                    End If

                ElseIf Microsoft.VisualBasic.Left(TempNode.Parent.Name, 1) = "L" Then
                    lclDel = False
                ElseIf Microsoft.VisualBasic.Left(TempNode.Parent.Name, 1) = "P" Then
                    lclDel = True
                Else
                    lclDel = False
                End If

            Case "P" 'Partizioni


                ' A second character of "A" marks the partition group node, which allows an add
                ' only while a free partition exists.
                If Mid(TempNode.Name, 2, 1) = "A" Then
                    If CentraleCorrente.PrimaPartizioneLibera Is Nothing Then
                        lclAdd = False
                    Else
                        lclAdd = True
                    End If

                Else
                    lclAdd = True

                    ' A single partition is looked up in Partizioni with the node name as its key.
                    ' Add stays enabled only while a line is still available for that partition,
                    ' and delete is always enabled.
                    If CentraleCorrente.PrimaLineaDisponibile(CType(CentraleCorrente.Partizioni.Item(TempNode.Name), CPartizione)) Is Nothing Then
                        lclAdd = False
                    Else
                        lclAdd = True
                    End If
                    lclDel = True
                End If

            Case "L" 'Linee
                ' A second character of "A" marks the line group node, where an add needs an
                ' unassigned line.
                If Mid(TempNode.Name, 2, 1) = "A" Then
                    If CentraleCorrente.PrimaLineaNonAssegnata Is Nothing Then
                        lclAdd = False
                    Else
                        lclAdd = True

                    End If
                Else
                    ' A line shown under a partition can always be deleted. Otherwise, delete is
                    ' refused when characters 2 and 3 equal NMAX_MODULI_INPUT or when the last two
                    ' characters equal NMAX_LINEE + 1.
                    If Mid(TempNode.Parent.Name, 1, 1) = "P" Then
                        lclDel = True
                    Else
                        If CShort(Mid(TempNode.Name, 2, 2)) = NMAX_MODULI_INPUT Then
                            lclDel = False
                        Else
                            If CDbl(Microsoft.VisualBasic.Right(TempNode.Name, 2)) = NMAX_LINEE + 1 Then
                                lclDel = False

                            Else
                                ' Only DEFENDER forces the flag off. Other families keep the
                                ' caller's lclDel.
                                Select Case fmainform.FamigliaCentrale
                                    Case PanelFamily.DEFENDER
                                        lclDel = False

                                End Select
                            End If
                        End If
                    End If

                End If

            Case "I" 'Inseritori
                ' A second character of "Y" marks the input-module group. When a free module
                ' exists, Num is set to 2 so the caller knows which group was selected.
                If Mid(TempNode.Name, 2, 1) = "Y" Then
                    If CentraleCorrente.PrimoModuloINLibero Is Nothing Then
                        lclAdd = False
                    Else
                        lclAdd = True
                        Num = 2
                    End If
                Else
                    If Mid(TempNode.Name, 2, 1) <> "Y" Then
                        ' A single input module can be deleted unless its last two digits equal
                        ' NMAX_MODULI_INPUT.
                        If CShort(Microsoft.VisualBasic.Right(TempNode.Name, 2)) = NMAX_MODULI_INPUT Then
                            lclDel = False
                        Else
                            lclDel = True
                        End If

                    End If
                End If

            Case "O" 'Uscite

                ' On the output branch, the "A" group always allows an add. The "Y" group allows
                ' one only while a free output module exists, and then reports Num = 1.
                If Mid(TempNode.Name, 2, 1) = "A" Then
                    lclAdd = True
                ElseIf Mid(TempNode.Name, 2, 1) = "Y" Then

                    If CentraleCorrente.PrimoModuloOutLibero Is Nothing Then
                        lclAdd = False
                    Else
                        lclAdd = True
                        Num = 1
                    End If
                Else
                    If Mid(TempNode.Name, 2, 1) <> "Y" Then
                        ' A single output module can be deleted unless its last two digits equal
                        ' NMAX_MODULI_OUTPUT.
                        If CShort(Microsoft.VisualBasic.Right(TempNode.Name, 2)) = NMAX_MODULI_OUTPUT Then
                            lclDel = False

                        Else
                            lclDel = True

                        End If

                    End If
                End If

            Case "U" 'Uscite remote
                If Mid(TempNode.Name, 2, 1) = "Y" Then
                    If CentraleCorrente.PrimaUscitaNonAssegnata Is Nothing Then
                        lclAdd = False

                    Else
                        lclAdd = True
                    End If

                Else
                    ' For a remote output, only the single character at position 2 is compared
                    ' with NMAX_MODULI_OUTPUT. Every other remote output is left deletable except
                    ' under DEFENDER, which forces the flag off.
                    If CDbl(Mid(TempNode.Name, 2, 1)) = NMAX_MODULI_OUTPUT Then
                        lclDel = False
                    Else
                        If Mid(TempNode.Name, 2, 1) <> "Y" Then

                            Select Case fmainform.FamigliaCentrale
                                Case PanelFamily.DEFENDER
                                    lclDel = False

                            End Select
                        End If
                    End If
                End If


            Case "X" 'Utenti

                ' A second character of "A" marks the user group, where an add needs a user that
                ' has not been defined yet.
                If Mid(TempNode.Name, 2, 1) = "A" Then
                    If CentraleCorrente.PrimoUtenteNonDefinito Is Nothing Then
                        lclAdd = False

                    Else
                        lclAdd = True
                    End If

                Else
                    If Mid(TempNode.Name, 2, 1) <> "Y" Then
                        ' Users marked "M" in the second position, or whose names end in "TI" or
                        ' "TA", can never be deleted.
                        If Mid(TempNode.Name, 2, 1) = "M" Or Microsoft.VisualBasic.Right(TempNode.Name, 2) = "TI" Or Microsoft.VisualBasic.Right(TempNode.Name, 2) = "TA" Then
                            lclDel = False

                        Else
                            lclDel = True
                        End If
                    End If
                End If

            Case "T" 'Tastiere
                If Mid(TempNode.Name, 2, 1) = "Y" Then

                    If CentraleCorrente.PrimaTastieraLibera Is Nothing Then
                        lclAdd = False

                    Else
                        lclAdd = True
                    End If

                Else
                    If Mid(TempNode.Name, 2, 1) <> "Y" Then
                        ' On models with a keyboard on board, the keyboard whose name ends in 0
                        ' cannot be deleted. On other models, any keyboard can be deleted as long
                        ' as at least one keyboard is marked Presente.
                        If Has_Keyboard_Onboard(fmainform.Modello) Then
                            If CDbl(Microsoft.VisualBasic.Right(TempNode.Name, 1)) = 0 Then
                                lclDel = False
                            Else
                                lclDel = True
                            End If
                        Else
                            Num_Riga = 0
                            For Each LclTastiera In CentraleCorrente.Tastiere
                                If LclTastiera.Presente Then Num_Riga = Num_Riga + 1

                            Next
                            If Num_Riga = 0 Then
                                lclDel = False
                            Else
                                lclDel = True
                            End If
                        End If

                    End If
                End If

            Case "C" 'Moduli Inseritore


                If Mid(TempNode.Name, 2, 1) = "Y" Then
                    If CentraleCorrente.PrimoInseritoreLibero Is Nothing Then
                        lclAdd = False
                    Else
                        lclAdd = True
                    End If
                Else
                    If Mid(TempNode.Name, 2, 1) <> "Y" Then
                        ' Only the highest insertion module in use can be deleted. For example, if
                        ' the first free module is numbered 4, only the node ending in "03"
                        ' qualifies, and when none is free the last one, NMAX_INSERITORI - 1,
                        ' qualifies.
                        Num_Riga = CShort(Microsoft.VisualBasic.Right(TempNode.Name, 2))
                        If CentraleCorrente.PrimoInseritoreLibero Is Nothing Then
                            If Num_Riga = NMAX_INSERITORI - 1 Then
                                lclDel = True
                            Else
                                lclDel = False
                            End If
                        Else
                            If CentraleCorrente.PrimoInseritoreLibero.Numero = Num_Riga + 1 Then
                                lclDel = True
                            Else
                                lclDel = False
                            End If
                        End If
                    End If
                End If
            Case "H" 'MODULI audio
                If Mid(TempNode.Name, 2, 1) = "Y" Then

                    If CentraleCorrente.PrimoModuloAudioLibero Is Nothing Then
                        lclAdd = False
                    Else
                        lclAdd = True
                    End If
                Else
                    If Mid(TempNode.Name, 2, 1) <> "Y" Then

                        ' Audio modules follow the same highest-in-use rule as insertion modules,
                        ' checked against the first free audio module and NMAX_AUDIO.
                        Num_Riga = CShort(Microsoft.VisualBasic.Right(TempNode.Name, 2))
                        If CentraleCorrente.PrimoModuloAudioLibero Is Nothing Then
                            If Num_Riga = NMAX_AUDIO - 1 Then
                                lclDel = True
                            Else
                                lclDel = False
                            End If
                        Else
                            If CentraleCorrente.PrimoModuloAudioLibero.Numero = Num_Riga + 1 Then
                                lclDel = True
                            Else
                                lclDel = False
                            End If
                        End If
                    End If
                End If

            Case "G" 'Azioni
                If Mid(TempNode.Name, 2, 1) = "A" Then
                    ' The last character of the action group name is the index passed to
                    ' PrimaAzioneNonDefinita. Item nodes under this group change neither flag.
                    If CentraleCorrente.PrimaAzioneNonDefinita(CShort(Microsoft.VisualBasic.Right(TempNode.Name, 1))) Is Nothing Then
                        lclAdd = False
                    Else
                        lclAdd = True
                    End If
                End If

            ' Video recorder nodes can always be deleted, and the add flag is left as it was.
            Case "Z" 'Videoregistratori
                lclDel = True

            Case "N" 'MODULI ESTERNI

                ' External modules are handled only for DEFENDER. The module comes from GetMPE
                ' using the last character of the name and is treated as a CCTBUS, so an add is
                ' offered only while it has an inactive channel. If no module is found, lclAdd is
                ' left unchanged.
                Select Case fmainform.FamigliaCentrale
                    Case PanelFamily.DEFENDER
                        If Mid(TempNode.Name, 2, 1) = "A" Then
                            Dim LMODULE As CModuloEsterno = CentraleCorrente.GetMPE(CShort(Microsoft.VisualBasic.Right(TempNode.Name, 1)))
                            If LMODULE IsNot Nothing Then
                                If CType(LMODULE, CCTBUS).PrimoCanaleNonAttivo Is Nothing Then
                                    lclAdd = False
                                Else
                                    lclAdd = True
                                End If
                            End If
                        Else
                            If Mid(TempNode.Name, 2, 1) <> "A" Then lclDel = False
                        End If
                End Select

            Case "R" 'Ripetitori
                Select Case fmainform.FamigliaCentrale
                    Case PanelFamily.DEFENDER
                        ' Under DEFENDER, repeater group nodes never allow an add and repeater
                        ' item nodes never allow a delete. Other families leave both flags as they
                        ' were.
                        If Mid(TempNode.Name, 2, 1) = "A" Or Mid(TempNode.Name, 2, 1) = "Y" Then
                            lclAdd = False
                        Else
                            lclDel = False
                        End If
                End Select


            Case "W" 'Moduli di Espansione Modulo ER
                ' Both the "A" and "Y" group forms of the expansion-module node depend on the
                ' first free external module. Any other node of this kind can be deleted.
                If Mid(TempNode.Name, 2, 1) = "A" Or Mid(TempNode.Name, 2, 1) = "Y" Then
                    If CentraleCorrente.PrimoModuloEsternoLibero Is Nothing Then
                        lclAdd = False
                    Else
                        lclAdd = True
                    End If
                Else
                    lclDel = True
                End If

            Case "k", "s", "u", "t"
                If Mid(TempNode.Name, 2, 1) = "A" Then
                    ' For these lowercase wireless device kinds, the last character picks the
                    ' module through GetMPE, and the routine exits if no module is found. Only an
                    ' IRIDIUM_KEYBOARD_MODULE is checked, and the first character is passed to
                    ' PrimoDeviceLibero as the device kind.
                    Dim CurrentModule = CentraleCorrente.GetMPE(CInt(Microsoft.VisualBasic.Right(TempNode.Name, 1)))
                    If IsNothing(CurrentModule) Then Exit Sub
                    If CurrentModule.Tipo = TipoModulo.IRIDIUM_KEYBOARD_MODULE Then
                        If CType(CurrentModule, CModuloWL).PrimoDeviceLibero(Microsoft.VisualBasic.Left(TempNode.Name, 1), CentraleCorrente) Is Nothing Then
                            lclAdd = False
                        Else
                            lclAdd = True
                        End If
                    End If
                ElseIf Mid(TempNode.Name, 4, 1) = "w" Then
                    lclDel = True
                End If


            Case Else
                ' Unknown node kinds turn both actions off.
                lclDel = False
                lclAdd = False
        End Select

    End Sub


    ''' <summary>
    ''' Splits the assigned items of LclPartizione's area between two lists: list 0 holds the items
    ''' linked to the partition and list 1 holds the rest. The lists are cleared before the panel
    ''' check, so they end up empty when no panel is loaded.
    ''' </summary>
    Sub InitLineeAssociate()
        lstLineeAssociate(0).Items.Clear()
        lstLineeAssociate(1).Items.Clear()

        If CentraleCorrente Is Nothing Then Exit Sub

        Dim LclLinea As CLinea
        For Each LclLinea In CentraleCorrente.Linee
            If LclLinea.Assegnata Then
                ' Only assigned lines numbered up to NMAX_LINEE and belonging to the partition's
                ' own area are listed.
                If LclLinea.Numero <= NMAX_LINEE Then
                    If LclLinea.Area = LclPartizione.Area Then
                        ' Partizione is a bitmask in which partition n uses bit n-1. For partition
                        ' 3 the mask is 4, so a line with Partizione = 5 (bits 0 and 2) is linked
                        ' to it.
                        Dim Temp As Long = 2 ^ (LclPartizione.Numero - 1)
                        If (LclLinea.Partizione And Temp) = Temp Then
                            ' Each entry reads "L", the two-digit line number, " : ", the line
                            ' name, " - ", then IDChar followed by the two-digit number again.
                            lstLineeAssociate(0).Items.Add("L" & LclLinea.Numero.ToString("00") & " : " & LclLinea.Nome & " - " & LclLinea.IDChar & LclLinea.Numero.ToString("00"))
                        Else
                            lstLineeAssociate(1).Items.Add("L" & LclLinea.Numero.ToString("00") & " : " & LclLinea.Nome & " - " & LclLinea.IDChar & LclLinea.Numero.ToString("00"))
                        End If
                    End If
                End If
            End If

        Next

        Dim LclAreaCom As CArea
        Dim Temp2 As Byte
        For Each LclAreaCom In CentraleCorrente.Aree
            If LclAreaCom.Definita Then
                ' Only defined common areas with a nonzero Dipendenza are listed. Dipendenza is a
                ' bitmask of areas, and the bit for the partition's area is 2^(Area-1), except
                ' that area NMAX_AREE is mapped directly to 128, the top bit of the Byte.
                If LclAreaCom.Dipendenza <> 0 Then
                    If LclPartizione.Area = NMAX_AREE Then
                        Temp2 = 128
                    Else
                        Temp2 = 2 ^ (LclPartizione.Area - 1)
                    End If
                    If (LclAreaCom.Dipendenza And Temp2) = Temp2 Then
                        Dim Temp As Long = 2 ^ (LclPartizione.Numero - 1)
                        ' PartAreaCom uses the same per-partition bit layout as a line's
                        ' Partizione, which decides whether the common area goes to list 0 or list
                        ' 1.
                        If (LclAreaCom.PartAreaCom And Temp) = Temp Then
                            lstLineeAssociate(0).Items.Add("A" & VB6.Format(LclAreaCom.Numero, "00") & " : " & LclAreaCom.Nome)
                        Else
                            lstLineeAssociate(1).Items.Add("A" & VB6.Format(LclAreaCom.Numero, "00") & " : " & LclAreaCom.Nome)
                        End If

                    End If
                End If

            End If
        Next

    End Sub

    ''' <summary>
    ''' Removes partition NPart from every user in area nArea, only for DEFENDER panels; other
    ''' families are left untouched. User lists store partitions zero-based, so NPart 4 is stored as
    ''' 3. A match is removed by shifting later entries one slot left, and the last slot is filled
    ''' with 255.
    ''' </summary>
    Sub DissociaUtentePartizioni(ByVal NPart As Short, ByVal nArea As Short)
        Dim LclUtente As CUtente
        Dim Ind As Short, Ind2 As Short

        If CentraleCorrente Is Nothing Then Exit Sub

        For Each LclUtente In CentraleCorrente.Utenti
            If LclUtente.Area = nArea Then
                Select Case fmainform.FamigliaCentrale
                    Case PanelFamily.DEFENDER
                        For Ind = 1 To NMAX_PARTIZIONI
                            If LclUtente.Partizione(Ind) = NPart - 1 Then
                                For Ind2 = Ind To NMAX_PARTIZIONI
                                    LclUtente.Partizione(Ind2) = LclUtente.Partizione(Ind2 + 1)
                                Next
                                LclUtente.Partizione(NMAX_PARTIZIONI) = 255
                            End If
                            ' The disarmable partition list is scanned and compacted separately
                            ' from the main partition list, so a partition is removed from both
                            ' lists.
                            If LclUtente.PartizioniDisinseribili(Ind) = NPart - 1 Then
                                For Ind2 = Ind To NMAX_PARTIZIONI
                                    LclUtente.PartizioniDisinseribili(Ind2) = LclUtente.PartizioniDisinseribili(Ind2 + 1)
                                Next
                                LclUtente.PartizioniDisinseribili(NMAX_PARTIZIONI) = 255
                            End If
                        Next
                End Select

            End If

        Next
    End Sub
    ''' <summary>
    ''' Removes output NOutPut from each user's controllable outputs, which are stored zero-based,
    ''' in area nArea, or in every area when nArea is 255. Unlike the partition routine, it applies
    ''' to every panel family. A match is removed by shifting later entries left and filling the
    ''' last slot with 255. For example, removing output 6 (stored as 5) from [2, 5, 7, …] leaves
    ''' [2, 7, …, 255].
    ''' </summary>
    Sub DissociaUtenteUscite(ByVal NOutPut As Short, ByVal nArea As Short)
        Dim LclUtente As CUtente
        Dim Ind As Short, Ind2 As Short

        If CentraleCorrente Is Nothing Then Exit Sub
        For Each LclUtente In CentraleCorrente.Utenti


            If LclUtente.Area = nArea Or nArea = 255 Then
                For Ind = 1 To NMAX_USCITE_MANUALI

                    If LclUtente.UsciteControllabili(Ind) = NOutPut - 1 Then
                        For Ind2 = Ind To NMAX_USCITE_MANUALI - 1
                            LclUtente.UsciteControllabili(Ind2) = LclUtente.UsciteControllabili(Ind2 + 1)
                        Next
                        LclUtente.UsciteControllabili(NMAX_USCITE_MANUALI) = 255


                    End If

                Next

            End If

        Next
    End Sub
    ''' <summary>
    ''' Re-enables every LED button and then disables the clicked one, so the disabled button marks
    ''' the current LED. Buttons 0 to 3 set NumeroLed to 1 to 4, and button 4 sets it to 0. In each
    ''' case RiempiCampi("T", 6) then refills the fields for that LED.
    ''' </summary>
    Private Sub cmdLed_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdled.Click
        Dim Index As Short = cmdled.GetIndex(eventSender)

        Dim Ind As Byte
        Dim CurrentT As CTastiera = Nothing
        For Ind = 0 To cmdled.Count - 1
            cmdled(Ind).Enabled = True
        Next Ind

        If CentraleCorrente IsNot Nothing Then CurrentT = CentraleCorrente.Tastiere.Item(NodoCorrente.Name)

        Select Case Index
            Case 0
                cmdled(Index).Enabled = False
                NumeroLed = 1
                RiempiCampi("T", 6)
            Case 1
                cmdled(Index).Enabled = False
                NumeroLed = 2
                RiempiCampi("T", 6)

            Case 2
                cmdled(Index).Enabled = False
                NumeroLed = 3
                RiempiCampi("T", 6)

            Case 3
                cmdled(Index).Enabled = False
                NumeroLed = 4
                RiempiCampi("T", 6)

            Case 4
                cmdled(Index).Enabled = False
                NumeroLed = 0
                RiempiCampi("T", 6)


        End Select
    End Sub

End Class
