' Prepares the main form's shared tree context menu for a node of tvwCorr and, when asked, shows
' it. ImpostaPopUpMenu takes local handles on fmainform's delete, three add, copy and paste items
' and resets them all to hidden or disabled. It then enables only what suits the node, judged by
' the first character of Node.Name and, for most kinds, by the second character, where "A" or "Y"
' marks a group node that offers an add item. Availability comes from CentraleCorrente's
' first-free or first-unassigned queries, from OperatoreCorrente's level and from the CopiaDi...
' objects that hold the last copied element. Labels collected in lstrTesto are written onto the
' items only when show is True, right before PopupMenu displays fmainform.mnuPopUpTree.
Option Strict Off
Option Explicit On

Imports Pelromex.Utils
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6

Partial Friend Class frmDocument
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Node decides which items apply. tvwCorr is consulted only for area and protocol nodes, where
    ''' it is checked against trvwCentrale. When show is False, only Enabled and Visible change:
    ''' item texts stay as they were and no menu appears. None of the ByRef parameters is reassigned
    ''' here.
    ''' </summary>
    Public Sub ImpostaPopUpMenu(ByRef Node As System.Windows.Forms.TreeNode, ByRef tvwCorr As System.Windows.Forms.TreeView, ByRef show As Boolean)
        Dim mnuItem As System.Windows.Forms.ToolStripMenuItem
        ' The three slots map to fmainform.mnuAddElement items 0 to 2, so a node kind can offer up
        ' to three different add actions.
        Dim AddtMnuItem(2) As System.Windows.Forms.ToolStripMenuItem
        Dim CopiaMnuItem As System.Windows.Forms.ToolStripMenuItem
        Dim IncollaMnuItem As System.Windows.Forms.ToolStripMenuItem
        ' Slots 0 to 2 hold the label suffixes for the three add items, slot 3 the copy suffix and
        ' slot 4 the paste suffix. A slot left empty gives an item label that is just the
        ' localized prefix plus a trailing space.
        Dim lstrTesto(4) As String
        ' Holds the element number parsed from the node's name or text. In the keyboard branch it
        ' is first used as a counter of present keyboards.
        Dim i As Short
        ' Used both for the keyboard looked up from the first free input module and as the loop
        ' variable when counting keyboards.
        Dim scrTastiera As CTastiera
        Dim modulo As CModuloInOut
        Dim MpeCTBUS As CModuloEsterno

        ' With no panel loaded, the menu is left exactly as it was.
        If CentraleCorrente Is Nothing Then Exit Sub
		' All of the setup runs only while RtTvwMClick is True. Otherwise the call changes
		' nothing.
		If RtTvwMClick = True Then
            MnuItem = fmainform.mnuDelElement
            AddtMnuItem(0) = fmainform.mnuAddElement.Item(0)
            AddtMnuItem(1) = fmainform.mnuAddElement.Item(1)
            AddtMnuItem(2) = fmainform.mnuAddElement.Item(2)
            CopiaMnuItem = fmainform.mnuCopia
            IncollaMnuItem = fmainform.mnuIncolla
            'Imposto le visibilita' delle Voci del menu
            lstrTesto(0) = ""
            lstrTesto(1) = ""
            lstrTesto(2) = ""
            lstrTesto(3) = ""
            lstrTesto(4) = ""
            ' The menu items belong to fmainform and keep their state between calls, so everything
            ' starts hidden or disabled. Each Case below then only has to switch on what applies
            ' to its node.
            AddtMnuItem(0).Enabled = False
            AddtMnuItem(1).Enabled = False
            AddtMnuItem(2).Enabled = False
            AddtMnuItem(0).Visible = False
            AddtMnuItem(1).Visible = False
            AddtMnuItem(2).Visible = False
            CopiaMnuItem.Enabled = False
            IncollaMnuItem.Enabled = False
            mnuItem.Enabled = False
            ' The separator is hidden by default. Every branch that shows an add item makes it
            ' visible again.
            fmainform.mnuSeparatore8.Visible = False

            'Abilito le voci del menu secondo il livello dell'Operatore
            Select Case Strings.Left(Node.Name, 1)

                'Area
                Case "Y"
                    ' The area group node offers "add area" only inside trvwCentrale. In any other
                    ' tree it keeps the fully reset menu.
                    If (tvwCorr.Name = "trvwCentrale") Then
                        lstrTesto(0) = GetLocaleString(IDLingua, "str" & 1051)
                        AddtMnuItem(0).Visible = True 'Aggiunta Area
                        'Enabled solo se operatore Master
                        If OperatoreCorrente.Livello = 0 Then
                            ' Only an operator at level 0 may add an area, and even then only
                            ' while PrimaAreaLibera finds a free area.
                            If CentraleCorrente.PrimaAreaLibera Is Nothing = True Then
                                AddtMnuItem(0).Enabled = False
                            Else
                                AddtMnuItem(0).Enabled = True
                            End If
                        Else
                            AddtMnuItem(0).Enabled = False
                        End If
                        fmainform.mnuSeparatore8.Visible = True
                    End If

                'Area
                Case "A"

                'PARTIZIONE
                Case "P"
                    'AGGIUNTA PARTIZIONE
                    If Strings.Mid(Node.Name, 2, 1) = "A" Then
                        ' A partition group node offers a single add item, enabled only while a
                        ' free partition exists.
                        lstrTesto(0) = GetLocaleString(IDLingua, "str" & 1052)
                        AddtMnuItem(0).Visible = True
                        fmainform.mnuSeparatore8.Visible = True

                        If CentraleCorrente.PrimaPartizioneLibera Is Nothing = True Then
                            AddtMnuItem(0).Enabled = False
                        Else
                            AddtMnuItem(0).Enabled = True
                        End If

                        AddtMnuItem(1).Visible = False

                    Else

                        lstrTesto(0) = GetLocaleString(IDLingua, "str" & 1053)
                        AddtMnuItem(0).Visible = True

                        ' Partizioni is indexed with the node's own Name, so partition node names
                        ' must match the collection keys. The add item is enabled only when
                        ' PrimaLineaDisponibile finds a line for that partition.
                        If CentraleCorrente.PrimaLineaDisponibile(CentraleCorrente.Partizioni(Node.Name)) Is Nothing = True Then
                            AddtMnuItem(0).Enabled = False
                        Else
                            AddtMnuItem(0).Enabled = True
                        End If

                        fmainform.mnuSeparatore8.Visible = True

                        ' Individual partition nodes can always be deleted.
                        MnuItem.Enabled = True

                    End If

                'Linea
                Case "L"

                    ' The line group node offers "add line", driven by PrimaLineaNonAssegnata.
                    If Strings.Mid(Node.Name, 2, 1) = "A" Then

                        lstrTesto(0) = GetLocaleString(IDLingua, "str" & 1053)
                        AddtMnuItem(0).Visible = True

                        If CentraleCorrente.PrimaLineaNonAssegnata Is Nothing = True Then
                            AddtMnuItem(0).Enabled = False
                        Else
                            AddtMnuItem(0).Enabled = True

                        End If

                        fmainform.mnuSeparatore8.Visible = True

                    ElseIf (Strings.Mid(Node.Parent.Name, 1, 1) = "P") Then
                        ' A line under a partition node gets only delete, with no copy or paste.
                        MnuItem.Enabled = True
                    ElseIf (Strings.Mid(Node.Parent.Name, 1, 1) = "I") Then
                        If CDbl(Strings.Mid(Node.Parent.Name, 2, 2)) = NMAX_MODULI_INPUT Then
                            MnuItem.Enabled = False
                        Else
                            MnuItem.Enabled = False
                        End If

                        ' The number comes from the last two characters of the node's Text, not
                        ' its Name. For example, a text ending in "12" gives 12, and Format "00"
                        ' turns 7 into "07" for the copy label.
                        i = CShort(Strings.Right(Node.Text, 2))


                        'Add Linea Input Anomalia
                        lstrTesto(3) = GetLocaleString(IDLingua, "str" & 1053) & " " & VB6.Format(i, "00")
                        CopiaMnuItem.Enabled = True
                        ' Paste needs a copied line, and its label shows the copied line's Numero
                        ' rather than the target's.
                        If CopiaDiLinea Is Nothing Then
                            IncollaMnuItem.Enabled = False
                        Else
                            lstrTesto(4) = GetLocaleString(IDLingua, "str" & 1053) & " " & VB6.Format(CopiaDiLinea.Numero, "00")
                            IncollaMnuItem.Enabled = True
                        End If

                    Else

                        ' The last two characters of the name are compared with NMAX_LINEE + 1
                        ' written as plain decimal text. That node gets no add, copy or paste
                        ' changes.
                        If Strings.Right(Node.Name, 2) = VB6.Format(NMAX_LINEE + 1, "") Then
                            MnuItem.Enabled = False
                        Else
                            MnuItem.Enabled = False
                            ' For other line nodes, add item 0's Enabled follows whether an
                            ' unassigned line exists.
                            If CentraleCorrente.PrimaLineaNonAssegnata Is Nothing = True Then
                                AddtMnuItem(0).Enabled = False
                            Else
                                AddtMnuItem(0).Enabled = True

                            End If
                            ' As above, the number is taken from the node's Text, and the copy and
                            ' paste labels are built the same way.
                            i = CShort(Strings.Right(Node.Text, 2))

                            'Add Linea Input Anomalia
                            lstrTesto(3) = GetLocaleString(IDLingua, "str" & 1053) & " " & VB6.Format(i, "00")
                            CopiaMnuItem.Enabled = True
                            If CopiaDiLinea Is Nothing Then
                                IncollaMnuItem.Enabled = False
                            Else
                                lstrTesto(4) = GetLocaleString(IDLingua, "str" & 1053) & " " & VB6.Format(CopiaDiLinea.Numero, "00")
                                IncollaMnuItem.Enabled = True
                            End If

                        End If

                    End If
                Case "I"

                    ' The input group node shows all three add items.
                    If Strings.Mid(Node.Name, 2, 1) = "Y" Then

                        lstrTesto(0) = GetLocaleString(IDLingua, "str" & 1833)  'Aggiunta alimentazione
                        lstrTesto(1) = GetLocaleString(IDLingua, "str" & 1061)  'Finestra visualizzazione scenari
                        lstrTesto(2) = GetLocaleString(IDLingua, "str" & 1062)  'Finestra configurazione scenari

                        AddtMnuItem(0).Visible = True
                        AddtMnuItem(1).Visible = True
                        AddtMnuItem(2).Visible = True
                        fmainform.mnuSeparatore8.Visible = True

                        'Nel caso di 880 e' possibile aggiungere una tastiera onboard che ha indirizzo
                        'logico 0 è quindi va gestita separatamente
                        If CentraleCorrente.PrimoModuloINLibero Is Nothing = True Then
                            ' Without a free input module, all three items stay disabled.
                            AddtMnuItem(0).Enabled = False
                            AddtMnuItem(1).Enabled = False
                            AddtMnuItem(2).Enabled = False
                        Else
                            'Puo' capitare che nonostante siaerrore sulla tastiera, ci sono altri errori concomitanti che hanno nascosto la tastiera
                            'In questo caso aggiungendo una tastiera con indirizzo 0 avrei errore al programmatore mentre invece ne basta una
                            'è quindi necessario verificare che non ci sia gia' una tastiera configurata. Se gia' presente non ne permeettro' la sua inserzione
                            Try
                                ' The keyboard key is "T" plus the free module's Numero in two
                                ' digits. For example, Numero 3 gives the key "T03".
                                scrTastiera = CType(CentraleCorrente.Tastiere(CStr("T" + VB6.Format(CentraleCorrente.PrimoModuloINLibero.Numero, "00"))), CTastiera)
                                ' If the model has an onboard keyboard and the keyboard found is
                                ' number 0, it is replaced. The replacement is the keyboard
                                ' matching the first input module that is not Presente and has a
                                ' nonzero Numero. If no module qualifies, scrTastiera stays
                                ' Nothing.
                                If Has_Keyboard_Onboard(fmainform.Modello) And scrTastiera.Numero = 0 Then
                                    'In presenza di Tastiera Onboard ed la stessa viene contata nel numero delle tastiere disponibile
                                    scrTastiera = Nothing
                                    For Each modulo In CentraleCorrente.ModuliInput
                                        If modulo.Presente = False And modulo.Numero <> 0 Then
                                            scrTastiera = CType(CentraleCorrente.Tastiere(CStr("T" + VB6.Format(modulo.Numero, "00"))), CTastiera)
                                            Exit For
                                        End If
                                    Next
                                End If
                            Catch ex As Exception
                                ' Any exception from the lookups or casts leaves scrTastiera
                                ' Nothing. The add item then stays disabled instead of the menu
                                ' setup failing.
                                scrTastiera = Nothing
                            End Try
                            ' Item 0 is enabled only when the located keyboard is marked Presente.
                            If scrTastiera IsNot Nothing Then
                                If scrTastiera.Presente = True Then
                                    AddtMnuItem(0).Enabled = True
                                Else
                                    AddtMnuItem(0).Enabled = False
                                End If
                            Else
                                AddtMnuItem(0).Enabled = False
                            End If
                            ' Items 1 and 2 depend only on a free input module existing, not on
                            ' any keyboard.
                            AddtMnuItem(1).Enabled = True  'Visualizza Scenari
                            AddtMnuItem(2).Enabled = True  'Configura Scenari
                        End If
                    Else
                        If Strings.Mid(Node.Name, 2, 1) <> "Y" Then
                            ' Individual input module names must end in two digits, or CShort
                            ' throws. For example, "I05" gives 5. The module whose number equals
                            ' NMAX_MODULI_INPUT can never be deleted.
                            If CShort(Strings.Right(Node.Name, 2)) = NMAX_MODULI_INPUT Then
                                MnuItem.Enabled = False
                            Else
                                MnuItem.Enabled = True
                                i = CShort(Strings.Right(Node.Name, 2))
                            End If
                        End If

                    End If
                    'Output
                Case "O"

                    If Strings.Mid(Node.Name, 2, 1) = "A" Then


                        ' The output group node "OA" always enables its add item, without checking
                        ' for a free slot.
                        lstrTesto(0) = GetLocaleString(IDLingua, "str" & 1160)

                        AddtMnuItem(0).Visible = True   'Aggiunta Output 
                        fmainform.mnuSeparatore8.Visible = True

                        AddtMnuItem(0).Enabled = True   'Aggiunta Output 

                    ElseIf Strings.Mid(Node.Name, 2, 1) = "Y" Then

                        lstrTesto(0) = GetLocaleString(IDLingua, "str" & 1063)
                        lstrTesto(1) = GetLocaleString(IDLingua, "str" & 1064)

                        AddtMnuItem(0).Visible = True   'Telecomando	
                        AddtMnuItem(1).Visible = True   'Alimentazione
                        fmainform.mnuSeparatore8.Visible = True

                        ' Both items under the "OY" node follow PrimoModuloOutLibero together.
                        If CentraleCorrente.PrimoModuloOutLibero Is Nothing = True Then
                            AddtMnuItem(0).Enabled = False
                            AddtMnuItem(1).Enabled = False
                        Else
                            AddtMnuItem(0).Enabled = True
                            AddtMnuItem(1).Enabled = True
                        End If

                    Else

                        If Strings.Mid(Node.Name, 2, 1) <> "Y" Then
                            ' Same rule as for input modules: the module numbered
                            ' NMAX_MODULI_OUTPUT keeps delete disabled.
                            If CShort(Strings.Right(Node.Name, 2)) = NMAX_MODULI_OUTPUT Then
                                MnuItem.Enabled = False
                            Else
                                MnuItem.Enabled = True
                                i = CShort(Strings.Right(Node.Name, 2))
                            End If
                        End If

                    End If

                    'USCITA
                Case "U"
                    If Strings.Mid(Node.Name, 2, 1) = "Y" Then
                        'Add Uscita
                        lstrTesto(0) = GetLocaleString(IDLingua, "str" & 1160)

                        AddtMnuItem(0).Visible = True   'Aggiunta Uscita
                        fmainform.mnuSeparatore8.Visible = True

                        ' The output group node allows adding only while an unassigned output
                        ' exists.
                        If CentraleCorrente.PrimaUscitaNonAssegnata Is Nothing = True Then
                            AddtMnuItem(0).Enabled = False   'Aggiunta Out
                        Else
                            AddtMnuItem(0).Enabled = True  'Aggiunta Out
                        End If

                    ElseIf CDbl(Strings.Mid(Node.Name, 2, 1)) = NMAX_MODULI_OUTPUT Then
                        ' This is reached only for names whose second character is not Y, and CDbl
                        ' needs that character to be a digit. Delete stays disabled, and the
                        ' number for the copy label comes from the node's Text.
                        MnuItem.Enabled = False

                        i = CShort(Strings.Right(Node.Text, 2))

                        'Add Linea Uscita
                        lstrTesto(3) = GetLocaleString(IDLingua, "str" & 1160) & " " & VB6.Format(i, "00")
                        CopiaMnuItem.Enabled = True
                        ' Paste needs a copied output, and its label uses the copied output's
                        ' Numero.
                        If CopiaDiUscita Is Nothing Then
                            IncollaMnuItem.Enabled = False
                        Else
                            lstrTesto(4) = GetLocaleString(IDLingua, "str" & 1160) & " " & VB6.Format(CopiaDiUscita.Numero, "00")
                            IncollaMnuItem.Enabled = True
                        End If

                    ElseIf Strings.Mid(Node.Name, 2, 1) <> "Y" Then

                        ' Other output nodes are handled the same way: delete is disabled, and
                        ' copy and paste are labelled from the node Text and the copied output.
                        MnuItem.Enabled = False

                        i = CShort(Strings.Right(Node.Text, 2))

                        'Add Linea Uscita
                        lstrTesto(3) = GetLocaleString(IDLingua, "str" & 1160) & " " & VB6.Format(i, "00")
                        CopiaMnuItem.Enabled = True
                        If CopiaDiUscita Is Nothing Then
                            IncollaMnuItem.Enabled = False
                        Else
                            lstrTesto(4) = GetLocaleString(IDLingua, "str" & 1160) & " " & VB6.Format(CopiaDiUscita.Numero, "00")
                            IncollaMnuItem.Enabled = True
                        End If
                    End If
                Case "X"
                    If Strings.Mid(Node.Name, 2, 1) = "A" Then
                        ' The user group node "XA" allows adding only while PrimoUtenteNonDefinito
                        ' finds an undefined user.
                        lstrTesto(0) = GetLocaleString(IDLingua, "str" & 1289) 'Aggiunta Utente

                        AddtMnuItem(0).Visible = True   'Aggiunta utente
                        If CentraleCorrente.PrimoUtenteNonDefinito Is Nothing = True Then
                            AddtMnuItem(0).Enabled = False   'Aggiunta Utente
                        Else
                            AddtMnuItem(0).Enabled = True  'Aggiunta Utente
                        End If
                        fmainform.mnuSeparatore8.Visible = True
                    ElseIf Strings.Mid(Node.Name, 2, 1) <> "Y" Then

                        'CANCELLAZIONE UTENTE
                        If Strings.Mid(Node.Name, 2, 1) = "M" Or Strings.Right(Node.Name, 2) = "TI" Or Strings.Right(Node.Name, 2) = "TA" Then
                            ' Names with "M" as the second character, or ending in "TI" or "TA",
                            ' get no delete, copy or paste. They are tested before CShort, so
                            ' their non-numeric endings never reach the conversion.
                            MnuItem.Enabled = False
                        Else
                            MnuItem.Enabled = True
                            i = CShort(Strings.Right(Node.Name, 2))
                            lstrTesto(3) = GetLocaleString(IDLingua, "str" & 1288) & " " & VB6.Format(i, "00")
                            CopiaMnuItem.Enabled = True
                            If CopiaDiUtente Is Nothing Then
                                IncollaMnuItem.Enabled = False
                            Else
                                ' Paste works only within one area: the copied user's Area must
                                ' equal the number in the parent node name's last two characters.
                                ' For example, a parent ending in "02" accepts only users of Area
                                ' 2.
                                If CopiaDiUtente.Area = CShort(Strings.Right(Node.Parent.Name, 2)) Then
                                    lstrTesto(4) = GetLocaleString(IDLingua, "str" & 1289) & " " & VB6.Format(CopiaDiUtente.Numero, "00")
                                    IncollaMnuItem.Enabled = True
                                Else
                                    IncollaMnuItem.Enabled = False
                                End If
                            End If
                        End If
                    End If
                    'Tastiera
                Case "T"
                    If Strings.Mid(Node.Name, 2, 1) = "Y" Then
                        ' The fixed suffixes " T8N" and " T8T" follow the localized text, and both
                        ' add items depend on PrimaTastieraLibera.
                        lstrTesto(0) = GetLocaleString(IDLingua, "str" & 1072) & " T8N"   'Aggiungi Tastiera LCD
                        lstrTesto(1) = GetLocaleString(IDLingua, "str" & 1072) & " T8T"   'Aggiungi Tastiera STD

                        AddtMnuItem(0).Visible = True   'Aggiunta tastiera LCD
                        AddtMnuItem(1).Visible = True   'Aggiunta tastiera STD
                        fmainform.mnuSeparatore8.Visible = True

                        If CentraleCorrente.PrimaTastieraLibera Is Nothing = True Then
                            AddtMnuItem(0).Enabled = False   'Aggiunta Tastiera
                            AddtMnuItem(1).Enabled = False   'Aggiunta Tastiera
                        Else
                            AddtMnuItem(0).Enabled = True   'Aggiunta Tastiera
                            AddtMnuItem(1).Enabled = True   'Aggiunta Tastiera
                        End If
                    ElseIf Strings.Mid(Node.Name, 2, 1) <> "Y" Then
                        ' With an onboard keyboard, the node whose name ends in "0" (such as
                        ' "T00") cannot be deleted, and every other keyboard can.
                        If Has_Keyboard_Onboard(fmainform.Modello) Then
                            If CDbl(Strings.Right(Node.Name, 1)) = 0 Then
                                MnuItem.Enabled = False
                            Else
                                MnuItem.Enabled = True
                            End If
                        Else
                            ' Without an onboard keyboard, delete is enabled only when more than
                            ' one keyboard is Presente, so the last one cannot be removed. For
                            ' example, 1 present leaves it disabled and 2 enable it. The count
                            ' held in i is overwritten just below.
                            i = 0
                            For Each scrTastiera In CentraleCorrente.Tastiere
                                If scrTastiera.Presente = True Then
                                    i = i + 1
                                End If
                            Next
                            MnuItem.Enabled = (i > 1)
                        End If

                        ' The node name must end in two digits, which become the copy label
                        ' number.
                        i = CShort(Strings.Right(Node.Name, 2))
                        lstrTesto(3) = GetLocaleString(IDLingua, "str" & 1072) & " " & VB6.Format(i, "00")
                        CopiaMnuItem.Enabled = True

                        ' Paste needs a copied keyboard, and its label uses the copied keyboard's
                        ' Numero.
                        If CopiaDiTastiera Is Nothing Then
                            IncollaMnuItem.Enabled = False
                        Else
                            lstrTesto(4) = GetLocaleString(IDLingua, "str" & 1072) & " " & VB6.Format(CopiaDiTastiera.Numero, "00")
                            IncollaMnuItem.Enabled = True
                        End If
                    End If

                Case "C"  'INSERITORE
                    If Strings.Mid(Node.Name, 2, 1) = "Y" Then
                        lstrTesto(0) = GetLocaleString(IDLingua, "str" & 1073) 'Aggiunta Inseritore

                        AddtMnuItem(0).Visible = True   'Aggiunta inseritore
                        fmainform.mnuSeparatore8.Visible = True

                        ' Only item 0 can become enabled here. Item 1 is kept disabled whatever
                        ' the free-slot result.
                        If CentraleCorrente.PrimoInseritoreLibero Is Nothing = True Then
                            AddtMnuItem(0).Enabled = False   'Aggiunta Inseritore
                            AddtMnuItem(1).Enabled = False   'Aggiunta Inseritore
                        Else
                            AddtMnuItem(0).Enabled = True   'Aggiunta Inseritore
                            AddtMnuItem(1).Enabled = False   'Aggiunta Inseritore
                        End If
                    Else
                        'CANCELLAZIONE INSERITORE
                        If Strings.Mid(Node.Name, 2, 1) <> "Y" Then
                            ' Only the highest-numbered inseritore may be deleted. With no free
                            ' slot, that is number NMAX_INSERITORI - 1. Otherwise it is the one
                            ' just below the first free number: for example, a first free number
                            ' of 4 enables delete only on node 3.
                            i = CShort(Strings.Right(Node.Name, 2))
                            If CentraleCorrente.PrimoInseritoreLibero Is Nothing = True Then
                                If i = NMAX_INSERITORI - 1 Then
                                    MnuItem.Enabled = True
                                Else
                                    MnuItem.Enabled = False
                                End If
                            Else
                                If CentraleCorrente.PrimoInseritoreLibero.Numero = i + 1 Then
                                    MnuItem.Enabled = True
                                Else
                                    MnuItem.Enabled = False
                                End If
                            End If
                        End If
                    End If
                Case "H"  'AUDIO MODULE
                    If Strings.Mid(Node.Name, 2, 1) = "Y" Then
                        lstrTesto(0) = GetLocaleString(IDLingua, "str" & 1088) 'Aggiunta Modulo Audio
                        AddtMnuItem(0).Visible = True   'Aggiunta modulo audio
                        fmainform.mnuSeparatore8.Visible = True

                        ' Adding an audio module depends on PrimoModuloAudioLibero, and item 1
                        ' stays disabled.
                        If CentraleCorrente.PrimoModuloAudioLibero Is Nothing = True Then
                            AddtMnuItem(0).Enabled = False   'Aggiunta modulo audio
                            AddtMnuItem(1).Enabled = False   'Aggiunta modulo audio
                        Else
                            AddtMnuItem(0).Enabled = True   'Aggiunta modulo audio
                            AddtMnuItem(1).Enabled = False   'Aggiunta modulo audio
                        End If
                    Else
                        'CANCELLAZIONE MODULO AUDIO
                        If Strings.Mid(Node.Name, 2, 1) <> "Y" Then
                            ' Same rule as for inseritori: only the audio module just below the
                            ' first free one, or NMAX_AUDIO - 1 when none is free, may be deleted.
                            i = CShort(Strings.Right(Node.Name, 2))
                            If CentraleCorrente.PrimoModuloAudioLibero Is Nothing = True Then
                                If i = NMAX_AUDIO - 1 Then
                                    MnuItem.Enabled = True
                                Else
                                    MnuItem.Enabled = False
                                End If
                            Else
                                If CentraleCorrente.PrimoModuloAudioLibero.Numero = i + 1 Then
                                    MnuItem.Enabled = True
                                Else
                                    MnuItem.Enabled = False
                                End If
                            End If
                        End If
                    End If

                    'AZIONE
                Case "G"

                    If Strings.Mid(Node.Name, 2, 1) = "A" Then
                        'Add Action
                        lstrTesto(0) = GetLocaleString(IDLingua, "str" & 1343)

                        AddtMnuItem(0).Visible = True
                        ' The last character of the name, taken as a number, selects where
                        ' PrimaAzioneNonDefinita looks. For example, a name ending in "2" passes
                        ' 2. "G" nodes without "A" keep only the reset menu.
                        If CentraleCorrente.PrimaAzioneNonDefinita(CShort(Strings.Right(Node.Name, 1))) Is Nothing = True Then
                            AddtMnuItem(0).Enabled = False   'Aggiunta Azione
                        Else
                            AddtMnuItem(0).Enabled = True   'Aggiunta Azione
                        End If
                        fmainform.mnuSeparatore8.Visible = True
                    End If

                Case "Z"
                    ' Individual action nodes can always be deleted, and their names must end in
                    ' two digits.
                    MnuItem.Enabled = True

                    'Cancella Azione
                    i = CShort(Strings.Right(Node.Name, 2))
                    lstrTesto(3) = GetLocaleString(IDLingua, "str" & 1343) & " " & VB6.Format(i, "00")
                    CopiaMnuItem.Enabled = True
                    ' Paste needs a copied action, and its label uses the copied action's Numero.
                    If CopiaDiAzione Is Nothing Then
                        IncollaMnuItem.Enabled = False
                    Else
                        lstrTesto(4) = GetLocaleString(IDLingua, "str" & 1343) & " " & VB6.Format(CopiaDiAzione.Numero, "00")
                        IncollaMnuItem.Enabled = True
                    End If

                Case "N"
                    ' Modules and connections are handled only for the DEFENDER family. For any other
                    ' family these nodes keep the fully reset menu.
                    Select Case fmainform.FamigliaCentrale
                        Case PanelFamily.DEFENDER
                            If Strings.Mid(Node.Name, 2, 1) = "A" Then
                                'Add modulo esternoCTBUS
                                lstrTesto(0) = GetLocaleString(IDLingua, "str" & 1346) 'Aggiunta Modulo Esterno
                                AddtMnuItem(0).Visible = True   'Aggiunta modulo Esterno
                                ' The module comes from GetMPE using the name's last character and
                                ' is cast to CCTBUS. If GetMPE returns Nothing, the add item stays
                                ' visible but disabled from the reset.
                                MpeCTBUS = CentraleCorrente.GetMPE(CShort(Strings.Right(Node.Name, 1)))
                                If (MpeCTBUS IsNot Nothing) Then
                                    If CType(MpeCTBUS, CCTBUS).PrimoCanaleNonAttivo Is Nothing Then AddtMnuItem(0).Enabled = False Else AddtMnuItem(0).Enabled = True
                                End If
                                fmainform.mnuSeparatore8.Visible = True
                            Else

                                ' Existing module nodes take their number from characters 2 and 3.
                                ' For example, "N05" gives 5. Delete stays disabled while copy is
                                ' offered.
                                MnuItem.Enabled = False
                                'CANCELLAZIONE MODULO CTBUS
                                i = CShort(Strings.Mid(Node.Name, 2, 2))
                                lstrTesto(3) = GetLocaleString(IDLingua, "str" & 1346) & " " & VB6.Format(i, "00")
                                CopiaMnuItem.Enabled = True
                                If CopiaDiCanale Is Nothing Then
                                    IncollaMnuItem.Enabled = False
                                Else
                                    lstrTesto(4) = GetLocaleString(IDLingua, "str" & 1346) & " " & VB6.Format(CopiaDiCanale.Numero, "00")
                                    IncollaMnuItem.Enabled = True
                                End If
                            End If
                    End Select
                'CONNESSIONI
                Case "R"
                    Select Case fmainform.FamigliaCentrale
                        Case PanelFamily.DEFENDER

                            ' Both "A" and "Y" in the second position mark the connection group
                            ' node, and adding depends on PrimaConnessioneDisponibile.
                            If Strings.Mid(Node.Name, 2, 1) = "A" Or Strings.Mid(Node.Name, 2, 1) = "Y" Then
                                'Add Connessione CTBUS
                                lstrTesto(0) = GetLocaleString(IDLingua, "str" & 1345) 'Aggiunta Connessione
                                AddtMnuItem(0).Visible = True   'Aggiunta Connessione	
                                If CentraleCorrente.PrimaConnessioneDisponibile Is Nothing Then
                                    AddtMnuItem(0).Enabled = False
                                Else
                                    AddtMnuItem(0).Enabled = True
                                End If
                                fmainform.mnuSeparatore8.Visible = True
                            Else
                                'CANCELLAZIONE CONNESSIONE CTBUS
                                MnuItem.Enabled = False
                                ' Existing connections take their number from characters 2 and 3.
                                ' Delete stays disabled and copy is enabled.
                                i = CShort(Strings.Mid(Node.Name, 2, 2))
                                lstrTesto(3) = GetLocaleString(IDLingua, "str" & 1345) & " " & VB6.Format(i, "00")
                                CopiaMnuItem.Enabled = True
                                ' Paste needs a copied connection, labelled with the copied
                                ' connection's Numero.
                                If CopiaDiConnessione Is Nothing Then
                                    IncollaMnuItem.Enabled = False
                                Else
                                    lstrTesto(4) = GetLocaleString(IDLingua, "str" & 1345) & " " & VB6.Format(CopiaDiConnessione.Numero, "00")
                                    IncollaMnuItem.Enabled = True
                                End If
                            End If

                    End Select

                    'PROTOCOLLI
                Case "W"

                    If tvwCorr Is trvwCentrale Then
                        ' In trvwCentrale, protocol nodes offer nothing beyond the reset menu.
                        MnuItem.Enabled = False

                    ElseIf Strings.Mid(Node.Name, 2, 1) = "Y" Then
                        lstrTesto(0) = GetLocaleString(IDLingua, "str" & 1768) 'Aggiunta Trasp

                        AddtMnuItem(0).Visible = True   'Aggiunta Modulo Esterno		
                        fmainform.mnuSeparatore8.Visible = True

                        ' Adding depends on PrimoModuloEsternoLibero, and item 1 is always kept
                        ' disabled.
                        If CentraleCorrente.PrimoModuloEsternoLibero Is Nothing = True Then
                            AddtMnuItem(0).Enabled = False   'Convertitore	
                            AddtMnuItem(1).Enabled = False   'Convertitore	
                        Else
                            AddtMnuItem(0).Enabled = True   'Convertitore	
                            AddtMnuItem(1).Enabled = False   'Convertitore	
                        End If
                    ElseIf Strings.Mid(Node.Name, 2, 1) <> "Y" Then
                        ' Individual protocol nodes outside trvwCentrale offer only delete.
                        MnuItem.Enabled = True
                    End If

                'DISPOSITIVI
                Case "k", "s", "t", "u"
                    If Strings.Mid(Node.Name, 2, 1) = "A" Then 'Add Device

                        ' The add label is chosen by the node's first letter, which is also passed
                        ' on as the device kind.
                        Select Case Strings.Left(Node.Name, 1)
                            Case "k"
                                lstrTesto(0) = GetLocaleString(IDLingua, "str" & 9126) 'Sensor
                            Case "s"
                                lstrTesto(0) = GetLocaleString(IDLingua, "str" & 9123) 'Strobe
                            Case "t"
                                lstrTesto(0) = GetLocaleString(IDLingua, "str" & 9125) 'Key
                            Case "u"
                                lstrTesto(0) = GetLocaleString(IDLingua, "str" & 9124) 'Siren
                        End Select

                        AddtMnuItem(0).Visible = True   'Aggiunta modulo Esterno
                        fmainform.mnuSeparatore8.Visible = True

                        Dim Mpe As CModuloEsterno
                        'sto considerando solo le WL, per ora
                        Mpe = CentraleCorrente.GetMPE(CInt(Strings.Right(Node.Name, 1)))


                        ' When no module matches the name's last character, the method returns
                        ' before PopupMenu. No menu appears for this node, and the local handles
                        ' are not cleared.
                        If Information.IsNothing(Mpe) = True Then Return

                        ' Only MOD_WL modules are checked, using PrimoDeviceLibero with the device
                        ' letter. For any other module type, the add item stays disabled.
                        If Mpe.Tipo = MPEType.MOD_WL Then
                            If (CType(Mpe, CModuloWL).PrimoDeviceLibero(Strings.Left(Node.Name, 1), CentraleCorrente) Is Nothing = True) Then
                                AddtMnuItem(0).Enabled = False
                                AddtMnuItem(1).Enabled = False
                            Else
                                AddtMnuItem(0).Enabled = True
                                AddtMnuItem(1).Enabled = False
                            End If
                        End If

                    Else
                        'cancella, paste ...
                        MnuItem.Enabled = True
                        'verifico se canestrello/key
                        If Strings.Left(Node.Name, 1) = "t" Then
                            ' For "t" nodes, paste is enabled only when the copied device's
                            ' Famiglia is KEY, so a key cannot be pasted onto another kind.
                            i = CShort(Strings.Mid(Node.Name, 2, 2))
                            lstrTesto(3) = GetLocaleString(IDLingua, "str" & 9125) & " " & i.ToString("00")
                            CopiaMnuItem.Enabled = True
                            IncollaMnuItem.Enabled = False
                            If CopiaDiWLDevice IsNot Nothing Then 'verifico se cinque canestrello
                                If CopiaDiWLDevice.Famiglia = DeviceFamily.KEY Then
                                    lstrTesto(4) = GetLocaleString(IDLingua, "str" & 9125) & " " & CopiaDiWLDevice.Numero.ToString("00")
                                    IncollaMnuItem.Enabled = True
                                End If
                            End If
                        End If
                        ' For "k" nodes, paste is enabled only when the copied device is not a
                        ' KEY. "s" and "u" nodes get delete but no copy or paste.
                        If Strings.Left(Node.Name, 1) = "k" Then
                            i = CShort(Strings.Mid(Node.Name, 2, 2))
                            lstrTesto(3) = GetLocaleString(IDLingua, "str" & 9126) & " " & i.ToString("00")
                            CopiaMnuItem.Enabled = True
                            IncollaMnuItem.Enabled = False
                            If CopiaDiWLDevice IsNot Nothing Then 'verifico se cinque canestrello
                                If CopiaDiWLDevice.Famiglia <> DeviceFamily.KEY Then
                                    lstrTesto(4) = GetLocaleString(IDLingua, "str" & 9126) & " " & CopiaDiWLDevice.Numero.ToString("00")
                                    IncollaMnuItem.Enabled = True
                                End If
                            End If
                        End If
                    End If

                Case Else
                    ' Any other first letter leaves the method with every item reset and no menu
                    ' shown.
                    Exit Sub

            End Select

            ' Labels are built only when the menu is going to be shown, so a call with show False
            ' never touches item texts.
            If show Then
                'Imposto l'item di menu Add Module
                AddtMnuItem(0).Text = GetLocaleString(IDLingua, "str" & CDbl(AddtMnuItem(0).Tag)) & " " & lstrTesto(0)
                ' Each item's Tag holds the numeric part of its own string key, so Tag must be
                ' numeric text. A Tag of n gives the label GetLocaleString(IDLingua, "str" & n)
                ' plus a space plus the suffix collected above.
                AddtMnuItem(1).Text = GetLocaleString(IDLingua, "str" & CDbl(AddtMnuItem(1).Tag)) & " " & lstrTesto(1)
                AddtMnuItem(2).Text = GetLocaleString(IDLingua, "str" & CDbl(AddtMnuItem(2).Tag)) & " " & lstrTesto(2)
                'imposto i parametri delel voci copia e paste
                CopiaMnuItem.Text = GetLocaleString(IDLingua, "str" & CDbl(CopiaMnuItem.Tag)) & " " & lstrTesto(3)
                ' The paste label ends with the copied element's number when one was set,
                ' otherwise it is only the prefix.
                IncollaMnuItem.Text = GetLocaleString(IDLingua, "str" & CDbl(IncollaMnuItem.Tag)) & " " & lstrTesto(4)

                'visualizzo il pop up
                PopupMenu(fmainform.mnuPopUpTree)

            End If

            ' This drops only the local handles. The items remain on fmainform with the state set
            ' above.
            MnuItem = Nothing
            AddtMnuItem(0) = Nothing
            AddtMnuItem(1) = Nothing
            AddtMnuItem(2) = Nothing
            CopiaMnuItem = Nothing
            IncollaMnuItem = Nothing
        End If
    End Sub

End Class
