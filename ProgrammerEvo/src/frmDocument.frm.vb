' Event handlers for one editing form, each copying a control's new value into the panel object
' being edited (LclLinea, LclPartizione, LclUtente, LclUscita, LclCanale, LclConnessione,
' LclDialler, LclTastiera) or into objects looked up by key in CentraleCorrente. Several handlers
' keep a single bit of a packed option word, setting or clearing bit Index of the field so that
' the other bits stay as they are. When a change moves an item to another area, the handler
' remembers a node, calls an Aggiorna routine or moves the node, rebuilds the tree with
' InitTreeCentrale, and reselects the remembered node by name. Each CheckStateChanged and
' SelectedIndexChanged handler returns at once until mInitialized is True, and many also do
' nothing while First is True.
Option Strict Off
Option Explicit On

#Region "Imports"

Imports Microsoft.VisualBasic.Compatibility
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility.VB6
Imports System.Windows.Forms
Imports Pelromex.Utils

#End Region

Partial Friend Class frmDocument
	Inherits System.Windows.Forms.Form
#Region "Private Members"

#End Region

	'-----------------------------------------------------------------------------
    'UPGRADE_WARNING: Event chkOpzioniLinea.CheckStateChanged may fire when form is initialized. Click for more: 'ms-help://MS.VSCC.2003/commoner/redir/redirect.htm?keyword="88B12AE1-6DE0-48A0-86F1-60C0686C026A"'
    'UPGRADE_WARNING: Event chkParOpz.CheckStateChanged may fire when form is initialized. Click for more: 'ms-help://MS.VSCC.2003/commoner/redir/redirect.htm?keyword="88B12AE1-6DE0-48A0-86F1-60C0686C026A"'
    'UPGRADE_WARNING: Event chkTastieraSuoni.CheckStateChanged may fire when form is initialized. Click for more: 'ms-help://MS.VSCC.2003/commoner/redir/redirect.htm?keyword="88B12AE1-6DE0-48A0-86F1-60C0686C026A"'
    'UPGRADE_WARNING: Event chkUtentiAbiSet.CheckStateChanged may fire when form is initialized. Click for more: 'ms-help://MS.VSCC.2003/commoner/redir/redirect.htm?keyword="88B12AE1-6DE0-48A0-86F1-60C0686C026A"'
    'UPGRADE_WARNING: Event cmbCmdSuperTasto.SelectedIndexChanged may fire when form is initialized. Click for more: 'ms-help://MS.VSCC.2003/commoner/redir/redirect.htm?keyword="88B12AE1-6DE0-48A0-86F1-60C0686C026A"'
    'UPGRADE_WARNING: Event cmbHms.SelectedIndexChanged may fire when form is initialized. Click for more: 'ms-help://MS.VSCC.2003/commoner/redir/redirect.htm?keyword="88B12AE1-6DE0-48A0-86F1-60C0686C026A"'
    'UPGRADE_WARNING: Event cmbOptDialler.SelectedIndexChanged may fire when form is initialized. Click for more: 'ms-help://MS.VSCC.2003/commoner/redir/redirect.htm?keyword="88B12AE1-6DE0-48A0-86F1-60C0686C026A"'
    'UPGRADE_WARNING: Event cmbOptTelegest.SelectedIndexChanged may fire when form is initialized. Click for more: 'ms-help://MS.VSCC.2003/commoner/redir/redirect.htm?keyword="88B12AE1-6DE0-48A0-86F1-60C0686C026A"'

    ''' <summary>
    ''' Each check box maps to bit Index of LclLinea.Opzioni, e.g. Index 3 is value 8. Only the DEFENDER
    ''' family acts on it.
    ''' </summary>
    Private Sub chkOpzioniLinea_CheckStateChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles chkOpzioniLinea.CheckStateChanged
        ' Returns before any lookup, so no option bit is written until mInitialized is set.
        If Not mInitialized Then Exit Sub
        Dim Index As Short = chkOpzioniLinea.GetIndex(eventSender)
        Dim N1 As UShort

        Select Case fmainform.FamigliaCentrale
            Case PanelFamily.CE64
                '
            Case PanelFamily.DEFENDER
                ' Bits change only while First is False; in the CE64 family this handler does
                ' nothing.
                If Not First Then
                    'calcolo opzioni
                    N1 = 2 ^ Index
                    ' Bit 15 is written as the literal 32768, which is the top bit of the 16-bit
                    ' UShort N1.
                    If Index = 15 Then N1 = 32768 '(2^15)
                    If chkOpzioniLinea(Index).CheckState = System.Windows.Forms.CheckState.Checked Then
                        LclLinea.Opzioni = LclLinea.Opzioni Or N1
                    Else
                        ' And Not N1 clears only this bit. For example, Opzioni 40 (bits 3 and 5)
                        ' with Index 3 unchecked becomes 32.
                        LclLinea.Opzioni = LclLinea.Opzioni And Not N1
                    End If
                    ' Option bit 5 controls frame 3 and the max-number controls. Checking it
                    ' enables them, limits UpDownNumMax(1) to the range 1 to 4 and sets the
                    ' maximum of UpDownNumMax(2) to 253. Unchecking it disables them again without
                    ' changing any values.
                    If Index = 5 Then
                        If chkOpzioniLinea(Index).CheckState = System.Windows.Forms.CheckState.Checked Then
                            fralinea(3).Enabled = True
                            lblNumMax(1).Enabled = True
                            lblNumMax(2).Enabled = True
                            lblNumMax(3).Enabled = True
                            UpDownNumMax(1).Enabled = True
                            UpDownNumMax(1).Maximum = 4
                            UpDownNumMax(1).Minimum = 1
                            UpDownNumMax(2).Enabled = True
                            UpDownNumMax(2).Maximum = 253
                        Else
                            fralinea(3).Enabled = False
                            lblNumMax(1).Enabled = False
                            lblNumMax(2).Enabled = False
                            lblNumMax(3).Enabled = False
                            UpDownNumMax(1).Enabled = False
                            UpDownNumMax(2).Enabled = False
                        End If
                    End If
                End If
        End Select

    End Sub

    ''' <summary>
    ''' Each check box keeps bit Index of LclPartizione.OptPart; for example, Index 2 ORs in 4.
    ''' Boxes 0 and 1 exclude each other: checking one disables the other, and unchecking it enables
    ''' the other again.
    ''' </summary>
    Private Sub chkParOpz_CheckStateChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles chkParOpz.CheckStateChanged
        If Not mInitialized Then Exit Sub
        Dim Index As Short = chkParOpz.GetIndex(eventSender)

        If chkParOpz(Index).CheckState = System.Windows.Forms.CheckState.Checked Then
            'impostazione bit dell'opzione
            LclPartizione.OptPart = LclPartizione.OptPart Or (2 ^ Index)
            If Index = 0 Then chkParOpz(1).Enabled = False
            If Index = 1 Then chkParOpz(0).Enabled = False
        Else
            'azzeramento bit dell'opzione
            LclPartizione.OptPart = LclPartizione.OptPart And Not (2 ^ Index)
            If Index = 0 Then chkParOpz(1).Enabled = True
            If Index = 1 Then chkParOpz(0).Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Keeps bit 0 of CentraleCorrente.SchedaRTC in step with the box, leaving the other bits as
    ''' they are. It then rebuilds the tree and selects the first child of the node that is selected
    ''' after the rebuild.
    ''' </summary>
    Private Sub chkRTC_CheckStateChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles chkRTC.CheckStateChanged
        If Not mInitialized Or First Then Exit Sub

        If CentraleCorrente IsNot Nothing Then
            If chkRTC.CheckState = System.Windows.Forms.CheckState.Checked Then
                CentraleCorrente.SchedaRTC = CentraleCorrente.SchedaRTC Or 1
            Else
                CentraleCorrente.SchedaRTC = CentraleCorrente.SchedaRTC And Not 1
            End If
        End If

        InitTreeCentrale("")
        'seleziona il neuvo nodo aggiunto
        trvwCentrale.SelectedNode = trvwCentrale.SelectedNode.FirstNode
    End Sub

    ''' <summary>
    ''' Stores or clears the phone book's security number on the dialler that belongs to the
    ''' connection's external module. The dialler is reached through GetMPE and a cast to CCTBUS.
    ''' Nothing happens when there is no panel or the module is not found.
    ''' </summary>
    Private Sub chkRubrica_CheckStateChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles chkRubrica.CheckStateChanged
        If Not mInitialized Then Exit Sub

        Dim M1 As CModuloEsterno
        Dim LclDialler As CDialler = Nothing

        If CentraleCorrente IsNot Nothing Then
            M1 = CentraleCorrente.GetMPE(LclConnessione.ModuloEsterno)
            If M1 IsNot Nothing Then
                LclDialler = CType(M1, CCTBUS).Dialler
            End If
        End If
        If LclDialler IsNot Nothing Then
            If chkRubrica.CheckState = CheckState.Checked Then
                ' The number is held as the character whose code is Numero minus 1, so connection
                ' 5 stores Chr(4).
                LclDialler.NumeroSicurezza = Chr(LclConnessione.Numero - 1)
            Else
                ' Clears the value (to character code 255) only when it points at this connection.
                ' Unchecking the box of a connection that is not the security number leaves the
                ' stored one in place.
                If LclConnessione.Numero = Asc(LclDialler.NumeroSicurezza) + 1 Then LclDialler.NumeroSicurezza = Chr(255)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Each box keeps bit Index of Suoni, and always on area key "A01", since Format(1, "00") gives
    ''' "01". For example, Index 4 ORs in 16. No area lookup means no change.
    ''' </summary>
    Private Sub chkTastieraSuoni_CheckStateChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles chkTastieraSuoni.CheckStateChanged
        If Not mInitialized Then Exit Sub
        Dim Index As Short = chkTastieraSuoni.GetIndex(eventSender)
        Dim CL1 As CArea = Nothing

        If CentraleCorrente IsNot Nothing Then
            CL1 = CentraleCorrente.Aree("A" & VB6.Format(1, "00"))
        End If
        If CL1 IsNot Nothing Then
            If chkTastieraSuoni(Index).CheckState = CheckState.Checked Then
                CL1.Suoni = CL1.Suoni Or (2 ^ Index)
            Else
                CL1.Suoni = CL1.Suoni And Not (2 ^ Index)
            End If
        End If
    End Sub

    Private Sub chkUscitaManuale_CheckStateChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles chkUscitaManuale.CheckStateChanged
        If Not mInitialized Then Exit Sub

        If Not First Then
            ' When the output stops being manual, DissociaUtenteUscite is called with its number
            ' and area, so the users tied to that output are released. Setting it to manual
            ' unlinks nothing.
            LclUscita.Manuale = IIf(chkUscitaManuale.CheckState = CheckState.Checked, True, False)
            If LclUscita.Manuale = False Then DissociaUtenteUscite(LclUscita.Numero, LclUscita.Area)
        End If
    End Sub

    Private Sub chkUtenteAbilitato_CheckStateChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles chkUtenteAbilitato.CheckStateChanged
        If Not mInitialized Then Exit Sub

        If Not First Then
            If chkUtenteAbilitato.CheckState = System.Windows.Forms.CheckState.Checked Then
                ' Stored as the number 1 or 0, not as a Boolean.
                LclUtente.Abilitato = 1
            Else
                LclUtente.Abilitato = 0
            End If
        End If
    End Sub

    ''' <summary>
    ''' Each box keeps bit Index of LclUtente.AbiSet; for example, Index 0 toggles value 1 and Index
    ''' 7 toggles value 128.
    ''' </summary>
    Private Sub chkUtentiAbiSet_CheckStateChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles chkUtentiAbiSet.CheckStateChanged
        If Not mInitialized Then Exit Sub
        Dim Index As Short = chkUtentiAbiSet.GetIndex(eventSender)

        If Not First Then
            If chkUtentiAbiSet(Index).CheckState = System.Windows.Forms.CheckState.Checked Then
                LclUtente.AbiSet = LclUtente.AbiSet Or (2 ^ Index)
            Else
                LclUtente.AbiSet = LclUtente.AbiSet And Not (2 ^ Index)
            End If
        End If
    End Sub

    Private Sub cmbArea_SelectedIndexChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles cmbArea.SelectedIndexChanged
        If Not mInitialized Then Exit Sub

        ' The list position itself is stored as the unit code, so the order of the list items must
        ' match the codes.
        LclArea.UMRitMancRete = cmbArea.SelectedIndex
    End Sub

    Private Sub cmbAreaCanale_SelectedIndexChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles cmbAreaCanale.SelectedIndexChanged
        If Not mInitialized Then Exit Sub

        ' Works only when the area really changes. The new area comes from the item data of the
        ' entry, not from its position in the list.
        If LclCanale.Area <> GetItemData(cmbAreaCanale, cmbAreaCanale.SelectedIndex) Then

            LclCanale.Area = GetItemData(cmbAreaCanale, cmbAreaCanale.SelectedIndex)
            ' Moving the channel to area 0 also marks it as not present.
            If LclCanale.Area = 0 Then
                LclCanale.Presente = 0
            End If
            ' Holds the parent node before the tree is rebuilt. InitTreeCentrale creates new
            ' nodes, so the parent is found again by name instead of being reused.
            Cnodo = NodoCorrente.Parent
            AggiornaCanale()
            InitTreeCentrale("")
            trvwCentrale.SelectedNode = FindNode(trvwCentrale.Nodes, Cnodo.Name, True)

        End If

    End Sub

    ''' <summary>
    ''' K is the 1-based byte of the dialler's Connessioni and Bt is the bit inside it, eight
    ''' connections to each byte. For example, connection 10 gives K = 9 \ 8 + 1 = 2 and Bt = 9 Mod
    ''' 8 = 1, which is bit value 2 in Connessioni(2).
    ''' </summary>
    Private Sub cmbAreaConnessione_SelectedIndexChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles cmbAreaConnessione.SelectedIndexChanged
        If Not mInitialized Then Exit Sub
        Dim K As Short 'index della connessione
        Dim Bt As Short
        Dim M1 As CModuloEsterno
        Dim LclDialler As CDialler

        K = ((LclConnessione.Numero - 1) \ 8) + 1
        Bt = ((LclConnessione.Numero - 1) Mod 8)
        If LclConnessione.Area <> GetItemData(cmbAreaConnessione, cmbAreaConnessione.SelectedIndex) Then


            LclConnessione.Area = GetItemData(cmbAreaConnessione, cmbAreaConnessione.SelectedIndex)
            ' Area 0 clears fields 1 to 4 of the connection and clears its bit in the dialler. Any
            ' other area sets the bit. Only the DEFENDER family keeps that bitmap.
            If LclConnessione.Area = 0 Then
                ' Clears items 1 to 4 of the connection through its default indexer before its
                ' dialler bit is cleared.
                LclConnessione(1) = 0
                LclConnessione(2) = 0
                LclConnessione(3) = 0
                LclConnessione(4) = 0
                If CentraleCorrente IsNot Nothing Then
                    Select Case GetFamigliaCentrale(CentraleCorrente.ModelloCentrale)
                        Case PanelFamily.CE64
                            '
                        Case PanelFamily.DEFENDER
                            M1 = CentraleCorrente.GetMPE(LclConnessione.ModuloEsterno)
                            If M1 IsNot Nothing Then
                                LclDialler = CType(M1, CCTBUS).Dialler
                                LclDialler.Connessioni(K) = LclDialler.Connessioni(K) And Not (2 ^ Bt)
                            End If
                    End Select

                End If
            Else
                If CentraleCorrente IsNot Nothing Then
                    Select Case GetFamigliaCentrale(CentraleCorrente.ModelloCentrale)
                        Case PanelFamily.CE64
                            '
                        Case PanelFamily.DEFENDER
                            M1 = CentraleCorrente.GetMPE(LclConnessione.ModuloEsterno)
                            If M1 IsNot Nothing Then
                                LclDialler = CType(M1, CCTBUS).Dialler
                                LclDialler.Connessioni(K) = LclDialler.Connessioni(K) Or (2 ^ Bt)
                            End If
                    End Select
                End If
            End If
            ' Same rebuild-and-reselect order as the channel handler: remember the parent, apply
            ' the change, rebuild, then find the parent by name.
            Cnodo = NodoCorrente.Parent
            AggiornaConnessione()
            InitTreeCentrale("")
            trvwCentrale.SelectedNode = FindNode(trvwCentrale.Nodes, Cnodo.Name, True)
        End If

    End Sub

    ''' <summary>
    ''' Only users of Tipo 2 or 3 take part in the tree move. Other users take the new area straight
    ''' from the item data, with no tree rebuild.
    ''' </summary>
    Private Sub cmbAreaUtente_SelectedIndexChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles cmbAreaUtente.SelectedIndexChanged
        If Not mInitialized Then Exit Sub
        Dim Msg As String
        Dim Titolo As String

        If LclUtente.Tipo = 3 Or LclUtente.Tipo = 2 Then 'se utente esterno, rilevo la chiave del canale
            If GetItemData(cmbAreaUtente, cmbAreaUtente.SelectedIndex) <> LclUtente.Area Then
                ' When a real area (not entry 0) is chosen, a localised warning is shown. Users
                ' field 3 is then reset to the first character of the current area and given
                ' focus, so the channel key can be entered.
                If cmbAreaUtente.SelectedIndex <> 0 Then

                    Msg = GetLocaleString(IDLingua, "str1862") & vbCrLf & GetLocaleString(IDLingua, "str1912") & vbCrLf & GetLocaleString(IDLingua, "str1913")
                    Titolo = GetLocaleString(IDLingua, "str1914")
                    MsgBox(Msg, MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, Titolo)
                    txtUtenti(3).Text = (VB.Left(CStr(LclUtente.Area), 1))
                    txtUtenti(3).Focus()

                End If

                Cnodo = NodoCorrente.Parent
                ' AggiornaUtente runs before Area is changed, so it sees the old area. The new
                ' area is then stored as the list position, not as item data.
                AggiornaUtente()
                LclUtente.Area = cmbAreaUtente.SelectedIndex
                InitTreeCentrale("")
                trvwCentrale.SelectedNode = FindNode(trvwCentrale.Nodes, Cnodo.Name, True)


            End If
        Else
            LclUtente.Area = GetItemData(cmbAreaUtente, cmbAreaUtente.SelectedIndex)
        End If
    End Sub

	''' <summary>
	''' Moves the output node in the tree when its area changes. The node keyed "U" plus the
	''' two-digit number is removed first. Area 255 puts it under "UY", any other non-zero area puts
	''' it under "OA" plus the area (area 3 gives "OA03"), and area 0 leaves it unassigned with no
	''' node.
	''' </summary>
	Private Sub cmbAreeUScita_SelectedIndexChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles cmbAreeUScita.SelectedIndexChanged

        If Not mInitialized Then Exit Sub

        If LclUscita.Area <> GetItemData(cmbAreeUScita, cmbAreeUScita.SelectedIndex) Then
            LclUscita.Area = GetItemData(cmbAreeUScita, cmbAreeUScita.SelectedIndex)
            Cnodo = NodoCorrente
            LclUscita.EliminaNodo(trvwCentrale, FindNode(trvwCentrale.Nodes, "U" & VB6.Format(LclUscita.Numero, "00"), True))

            If LclUscita.Area = 255 Then
                LclUscita.Assegnata = True
                LclUscita.AggiungiNodo(trvwCentrale, FindNode(trvwCentrale.Nodes, "UY", True))

            ElseIf LclUscita.Area <> 0 Then
                LclUscita.Assegnata = True
                LclUscita.AggiungiNodo(trvwCentrale, FindNode(trvwCentrale.Nodes, "OA" & VB6.Format(LclUscita.Area, "00"), True))

            Else
                LclUscita.Assegnata = False

            End If

            ' The output's event tree is rebuilt because its contents depend on the area.
            InitTreeEventiUscita()

            ' The remembered node is selected again only while it still belongs to a TreeView. A
            ' node removed from the tree has no TreeView, so no selection is made.
            NodoCorrente = Cnodo
            If NodoCorrente.TreeView IsNot Nothing Then NodoCorrente.TreeView.SelectedNode = NodoCorrente

        End If
    End Sub

    Private Sub cmbAzioneCMD_SelectedIndexChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles cmbAzioneCMD.SelectedIndexChanged
        If Not mInitialized Then Exit Sub

        ' Stores the item data of the chosen entry, not its position.
        LclAzione.ParAzione = GetItemData(cmbAzioneCMD, cmbAzioneCMD.SelectedIndex)
    End Sub

    Private Sub cmbcanaleSMS_SelectedIndexChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles cmbcanaleSMS.SelectedIndexChanged
        If Not mInitialized Then Exit Sub

        ' Stores the list position as the activation unit code.
        LclCanale.UMT_Attivazione = cmbcanaleSMS.SelectedIndex
    End Sub

    Private Sub cmbCanaleUscita_SelectedIndexChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles cmbCanaleUscita.SelectedIndexChanged
        If Not mInitialized Then Exit Sub

        ' Stores the output number held in the entry's item data.
        LclCanale.NumeroUscita = GetItemData(cmbCanaleUscita, cmbCanaleUscita.SelectedIndex)
    End Sub

    ''' <summary>
    ''' Combo 0 sets the first output of the key selected in lstSupertasto, and any other combo sets
    ''' its second output. Both use the item data of the chosen entry.
    ''' </summary>
    Private Sub cmbCmdSuperTasto_SelectedIndexChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles cmbCmdSuperTasto.SelectedIndexChanged
        If Not mInitialized Then Exit Sub
        Dim Index As Short = cmbCmdSuperTasto.GetIndex(eventSender)

        If Index <> 0 Then
            LclTastiera.SecondaUscitaTasto(lstSupertasto.SelectedIndex) = GetItemData(cmbCmdSuperTasto(Index), cmbCmdSuperTasto(Index).SelectedIndex)
        Else
            LclTastiera.UscitaTasto(lstSupertasto.SelectedIndex) = GetItemData(cmbCmdSuperTasto(Index), cmbCmdSuperTasto(Index).SelectedIndex)
        End If
    End Sub

    ''' <summary>
    ''' Marks that the next format change comes from the mouse. Only then does
    ''' cmbFormato_SelectedIndexChanged start the worker thread.
    ''' </summary>
    Private Sub cmbFormato_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmbFormato.MouseClick
        isclicked2 = True

    End Sub

    Private Sub cmbFormato_SelectedIndexChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles cmbFormato.SelectedIndexChanged

        If Not mInitialized Then Exit Sub

        Dim tmp As Short

        ' The format is kept in bits 1 and 2 of Opzioni. And 249 (binary 11111001) clears those
        ' two bits, and SelectedIndex * 2 sets them again. For example, entry 2 gives 4 and entry
        ' 3 gives 6.
        tmp = cmbFormato.SelectedIndex * 2
        LclCanale.Opzioni = (LclCanale.Opzioni And 249)
        LclCanale.Opzioni = (LclCanale.Opzioni Or tmp)
        ' Format 0 allows a one-character value in channel field 9, and the other formats allow
        ' three.
        If cmbFormato.SelectedIndex = 0 Then
            txtCanale(9).MaxLength = 1
        Else
            txtCanale(9).MaxLength = 3
        End If
        ' The channel's event tree and its settings are rebuilt, because the events on offer
        ' depend on the format.
        InitTreeEvCanAD()
        ImpostaEvCanAD()
        ' A new thread runs advanceQuestion, with changeStateMethod wrapped in the methodDelegate
        ' delegate. The flag is cleared afterwards, so a later change made from code, without a
        ' new click, does not start another one.
        If isclicked2 = True Then
            methodDelegate = New changeState(AddressOf Me.changeStateMethod)
            tr = New System.Threading.Thread(AddressOf advanceQuestion)
            tr.Start() 'start the thread

        End If
        isclicked2 = False

    End Sub

    Private Sub cmbHms_SelectedIndexChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles cmbHms.SelectedIndexChanged
        If Not mInitialized Then Exit Sub
        Dim Index As Short = cmbHms.GetIndex(eventSender)
        Dim zz As Short

        ' Entry positions are stored directly as time-unit codes. Combos 0 and 1 set the delay and
        ' duration of LclUscita. Combos 2 and 3 set the same fields on the LED output of the
        ' keypad.
        zz = cmbHms(Index).SelectedIndex

        Dim CLclUscita0 As CUscita
        Select Case Index
            Case 0
                LclUscita.UMRitardoAttivazione = zz
            Case 1
                LclUscita.UMDurata = zz
            Case 2
                If CentraleCorrente IsNot Nothing Then
                    ' The LED output key comes after the normal outputs, four for each keypad. For
                    ' keypad 2 and LED 1 the number is NMAX_USCITE + 9, padded to at least two
                    ' digits after "U".
                    CLclUscita0 = CentraleCorrente.Uscite("U" & VB6.Format(Costanti.NMAX_USCITE + (LclTastiera.Numero * 4) + NumeroLed, "00"))
                    CLclUscita0.UMRitardoAttivazione = zz
                End If
            Case 3
                If CentraleCorrente IsNot Nothing Then
                    CLclUscita0 = CentraleCorrente.Uscite("U" & VB6.Format(Costanti.NMAX_USCITE + (LclTastiera.Numero * 4) + NumeroLed, "00"))
                    CLclUscita0.UMDurata = zz
                End If
        End Select
    End Sub

    Private Sub cmbInAndCon_SelectedIndexChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles cmbInAndCon.SelectedIndexChanged
        If Not mInitialized Then Exit Sub
        Dim CLclLinea0 As CLinea = Nothing

        Select Case fmainform.FamigliaCentrale
            Case PanelFamily.CE64
                '
            Case PanelFamily.DEFENDER
                ' An AND link is kept on both lines: each line's InAndCon holds the number of the
                ' other line. Clearing the text breaks the link on the old partner and on this
                ' line. Lookups that throw are caught and treated as a missing line.
                If cmbInAndCon.Text = "" Then
                    'qui devo azzerare l'Input
                    If LclLinea.InAndCon Then
                        If CentraleCorrente IsNot Nothing Then
                            Try
                                CLclLinea0 = CentraleCorrente.Linee("L" & VB6.Format(LclLinea.InAndCon, "00"))
                            Catch ex As Exception
                                CLclLinea0 = Nothing
                            End Try
                        End If
                        If CLclLinea0 IsNot Nothing Then
                            CLclLinea0.InAndCon = 0
                        End If
                    End If
                    LclLinea.InAndCon = 0
                Else
                    ' Before a new partner is linked, the old one is released, so no line stays
                    ' pointing back at this one.
                    If LclLinea.InAndCon Then
                        If CentraleCorrente IsNot Nothing Then
                            Try
                                CLclLinea0 = CentraleCorrente.Linee("L" & VB6.Format(LclLinea.InAndCon, "00"))
                            Catch ex As Exception
                                CLclLinea0 = Nothing
                            End Try
                        End If
                        If CLclLinea0 IsNot Nothing Then
                            CLclLinea0.InAndCon = 0
                        End If
                    End If
                    ' The partner number is taken from characters 2 and 3 of the entry text. For
                    ' example, text starting "L05" gives Left 3 = "L05", then Right 2 = "05", so
                    ' the number is 5. The partner then gets this line's number.
                    LclLinea.InAndCon = CShort(VB.Right(VB.Left(cmbInAndCon.Text, 3), 2))
                    If CentraleCorrente IsNot Nothing Then
                        Try
                            CLclLinea0 = CentraleCorrente.Linee("L" & VB6.Format(LclLinea.InAndCon, "00"))
                        Catch ex As Exception
                            CLclLinea0 = Nothing
                        End Try
                    End If
                    If CLclLinea0 IsNot Nothing Then
                        CLclLinea0.InAndCon = LclLinea.Numero
                    End If
                End If
        End Select

    End Sub

    Private Sub cmbLineaArea_SelectedIndexChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles cmbLineaArea.SelectedIndexChanged

        If Not mInitialized Then Exit Sub

        If LclLinea.Area <> cmbLineaArea.SelectedIndex Then


            ' The area is the list position, not item data. Marking the line assigned comes before
            ' the AND link is dropped and the node is updated.
            LclLinea.Area = cmbLineaArea.SelectedIndex
            LclLinea.Assegnata = True
            ' Changing the area drops the AND link on both lines.
            If LclLinea.InAndCon <> 0 AndAlso CentraleCorrente IsNot Nothing Then
                Try
                    CentraleCorrente.Linee("L" & VB6.Format(LclLinea.InAndCon, "00")).InAndCon = 0
                Catch ex As Exception
                End Try
            End If
            LclLinea.InAndCon = 0
            AggiornaNodoLinea(LclLinea)
            ' Only lines numbered up to NMAX_LINEE are marked unassigned when moved to area 0.
            ' Higher numbers stay assigned.
            If LclLinea.Numero <= Costanti.NMAX_LINEE Then
                If LclLinea.Area = 0 Then
                    LclLinea.Assegnata = False 'resetta l'area di appartenenza della linea
                End If
            End If


        End If


    End Sub

    Private Sub cmbMsgCanale_SelectedIndexChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles cmbMsgCanale.SelectedIndexChanged
        If Not mInitialized Then Exit Sub

        ' Stores the list position as the voice message number.
        LclCanale.VoiceMSG = cmbMsgCanale.SelectedIndex
    End Sub

    Private Sub cmbOptDialler_SelectedIndexChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles cmbOptDialler.SelectedIndexChanged

        If Not mInitialized Then Exit Sub
        Dim Index As Short = cmbOptDialler.GetIndex(eventSender)

        Select Case fmainform.FamigliaCentrale
            Case PanelFamily.CE64
                '
            Case PanelFamily.DEFENDER
                ' Entry 0 writes item 3 of the dialler, with bit 7 (value 128) always forced on.
                ' For example, item data 5 is stored as 133. Entry 1 changes nothing.
                Select Case Index
                    Case 0 'rip. mancata rete
                        LclDialler(3) = GetItemData(cmbOptDialler(Index), cmbOptDialler(Index).SelectedIndex) Or 128
                    Case 1 'ripristino mancata rete
                End Select
        End Select
    End Sub

    Private Sub cmbOptTelegest_SelectedIndexChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles cmbOptTelegest.SelectedIndexChanged
        If Not mInitialized Then Exit Sub
        Dim Index As Short = cmbOptTelegest.GetIndex(eventSender)

        Select Case Index
            Case 0 'tentativi
                ' Attempts are kept in bits 3 and 4 (mask &H18). Only the low two bits of the
                ' position are used. For example, entry 2 gives 2 * 8 = 16, which is bit 4.
                LclDialler.OpzioniArea = (LclDialler.OpzioniArea And (Not CInt("&H18"))) Or ((cmbOptTelegest(Index).SelectedIndex And 3) * CInt("&H8"))
            Case 1 'sistema
                ' The system value uses bits 13 and 14 (mask &H6000). With a two-entry list, entry
                ' 1 sets both bits and entry 0 clears them. With a four-entry list, the position
                ' times &H2000 is stored, so entry 3 gives &H6000. Any other list size changes
                ' nothing.
                Select Case cmbOptTelegest(Index).Items.Count
                    Case 2
                        Select Case CByte(cmbOptTelegest(Index).SelectedIndex)
                            Case 0
                                LclDialler.OpzioniArea = (LclDialler.OpzioniArea And (Not CInt("&H6000")))
                            Case 1
                                LclDialler.OpzioniArea = (LclDialler.OpzioniArea Or CInt("&H6000"))
                        End Select
                    Case 4
                        LclDialler.OpzioniArea = (LclDialler.OpzioniArea And (Not CInt("&H6000"))) Or ((cmbOptTelegest(Index).SelectedIndex And 3) * CInt("&H2000"))
                End Select
        End Select
    End Sub

    Private Sub cmbPartArea_SelectedIndexChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles cmbPartArea.SelectedIndexChanged
        If Not mInitialized Then Exit Sub

        ' Works only on a real change of area, read from item data. Area 0 marks the partition
        ' unassigned, but its node is still removed and added again.
        If LclPartizione.Area <> GetItemData(cmbPartArea, cmbPartArea.SelectedIndex) Then
            LclPartizione.Area = GetItemData(cmbPartArea, cmbPartArea.SelectedIndex)

            If LclPartizione.Area = 0 Then
                LclPartizione.Assegnata = False
            End If

            Cnodo = NodoCorrente.Parent
            ' The current node is removed and added again as a child, then the remembered parent
            ' is restored and found by name after the full rebuild.
            LclPartizione.EliminaNodo(trvwCentrale, NodoCorrente)

            lclTarget = FindNode(trvwCentrale.Nodes, "PA" & VB6.Format(LclPartizione.Area, "00"), True)
            LclPartizione.AggiungiNodo(trvwCentrale, NodoCorrente, CPartizione.Relationship.Child)
            NodoCorrente = Cnodo

            InitTreeCentrale("")
            trvwCentrale.SelectedNode = FindNode(trvwCentrale.Nodes, Cnodo.Name, True)

        End If
    End Sub

    Private Sub cmbPartTipo_SelectedIndexChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles cmbPartTipo.SelectedIndexChanged
        If Not mInitialized Then Exit Sub

        ' Stores the list position as the partition type code.
        LclPartizione.Tipo = cmbPartTipo.SelectedIndex
    End Sub

End Class
