' Handlers for the document form's check boxes that copy each box's state into the configuration
' objects held in the Lcl fields, into CentraleCorrente or into the dialler of an external bus
' module. Most handlers set or clear a single bit in an options byte or word, and a few store a
' Boolean or a byte flag instead. Every handler returns at once while mInitialized is False, and
' several also return while First is True, which leaves the model unchanged. Many handlers act
' only when fmainform.FamigliaCentrale is DEFENDER. Some handlers also enable or disable companion
' controls, carry an exclusion over to related lines or outputs, or refresh tree node icons.
Option Strict Off
Option Explicit On
Imports UserCE64T
Imports System.Windows.Forms
Imports Pelromex.Utils
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6

Partial Friend Class frmDocument
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' While True, every handler that tests it returns before writing to the model, so changing a
	''' box in that state has no effect on the configuration.
	''' </summary>
	Dim First As Boolean
	
	''' <summary>
	''' The handlers write straight into these objects with no Nothing check, so the one matching
	''' the page being edited must be assigned before its boxes can change after initialization.
	''' </summary>
	Private LclLinea As CLinea
	Private LclArea As CArea
	Private LclUtente As CUtente
	Private LclModulo As CModuloInOut
	Private LclUscita As CUscita
	Private LclTastiera As CTastiera
	Private LclInseritore As CInseritore
	Private LclProgOr As CProgOrario
	Private LclDialler As CDialler
	Private LclCanale As CCanale
	Private LclConnessione As CConnessione
	Private LclModuloEsterno As CModuloEsterno
	
	''' <summary>
	''' Case 18 of chkEscluso reads the external module number from the last character of this
	''' node's Name.
	''' </summary>
	Public NodoCorrente As TreeNode
	
    ''' <summary>
    ''' chkEscluso is a control array, and the box index selects which kind of object is excluded:
    ''' line, input module, output, keyboard, inserter, output module, PC connection, channel option
    ''' or external module.
    ''' </summary>
    Private Sub chkEscluso_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkEscluso.CheckStateChanged
        If mInitialized = False Then Exit Sub
        Dim Index As Short = chkEscluso.GetIndex(eventSender)

        If First = True Then Exit Sub

        Select Case Index
            Case 3
                ' The comparison is assigned directly, so Checked gives True and both Unchecked
                ' and Indeterminate give False.
                LclLinea.Esclusa = chkEscluso(Index).CheckState = CheckState.Checked

            Case 4 'modulo ingresso
                LclModulo.Escluso = chkEscluso(Index).CheckState = CheckState.Checked

                'aggiorna anche l'esclusione delle linee associate al modulo
                If Not CentraleCorrente Is Nothing Then
                    ' Each line whose ModuloIngressi equals this module's Numero takes the
                    ' module's exclusion state, so excluding module 2 also excludes every line on
                    ' module 2. With no CentraleCorrente only the module itself changes.
                    Dim lineatmp As CLinea
                    For Each lineatmp In CentraleCorrente.Linee
                        If lineatmp.ModuloIngressi = LclModulo.Numero Then
                            lineatmp.Esclusa = chkEscluso(Index).CheckState = CheckState.Checked
                        End If
                    Next

                End If

            Case 5 'linea supervisionata
                LclUscita.Esclusa = chkEscluso(Index).CheckState = CheckState.Checked


            Case 6
                ' A keyboard can be excluded only while at least one present keyboard stays
                ' included. For example, with 3 present and 1 already excluded, resto = 2 < 3 and
                ' the exclusion is stored. With 2 already excluded, resto = 3 and the box is reset
                ' instead.
                If chkEscluso(Index).CheckState = CheckState.Checked Then
                    'va controllato il numero delle tastiere inserite piu' quella corrente
                    Dim resto As Integer
                    Dim tastiereesc As Integer
                    Dim tastiereins As Integer
                    Dim k As Integer 'variabile di ciclo
                    tastiereesc = 0
                    tastiereins = 0
                    ' Tastiere is walked with 1-based indexes, from 1 to Count.
                    For k = 1 To CentraleCorrente.Tastiere.Count
                        If CBool(CentraleCorrente.Tastiere(k).Escluso) = True Then
                            tastiereesc = tastiereesc + 1
                        End If
                        If CBool(CentraleCorrente.Tastiere(k).Presente) = True Then
                            tastiereins = tastiereins + 1
                        End If
                    Next
                    resto = (tastiereesc + 1)
                    If resto < tastiereins Then
                        LclTastiera.Escluso = chkEscluso(Index).CheckState = CheckState.Checked
                    Else
                        ' Unchecking the box here raises this handler again with the box
                        ' unchecked, and that run takes the Else branch and writes Escluso =
                        ' False.
                        chkEscluso(Index).CheckState = CheckState.Unchecked
                    End If
                Else
                    LclTastiera.Escluso = chkEscluso(Index).CheckState = CheckState.Checked
                End If
            Case 7 'inseritore
                LclInseritore.Escluso = chkEscluso(Index).CheckState = CheckState.Checked

            Case 8 'modulo uscite
                LclModulo.Escluso = chkEscluso(Index).CheckState = CheckState.Checked

                'aggiorna anche l'esclusione delle linee associate al modulo
                If fmainform.FamigliaCentrale = PanelFamily.DEFENDER Then
                    If Not CentraleCorrente Is Nothing Then
                        Dim usciteatmp As CUscita
                        For Each usciteatmp In CentraleCorrente.Uscite
                            If usciteatmp.ModuloUscite = LclModulo.Numero Then
                                usciteatmp.Esclusa = chkEscluso(Index).CheckState = CheckState.Checked
                            End If
                        Next

                    End If
                End If

            ' Index 12 has no action in this handler.
            Case 12 'Esclusione comandi gestione centrale

            Case 16 'connessioni pc
                ' PC connections, the channel option and external modules are handled only on
                ' DEFENDER. Other families return with nothing changed.
                Select Case fmainform.FamigliaCentrale
                    Case PanelFamily.DEFENDER

                    Case Else
                        Return
                End Select
                ' The 1-based connection number maps to a 1-based byte and a bit from 0 to 7. For
                ' example, Numero 10 gives nbyte = (9 \ 8) + 1 = 2 and nbit = 9 Mod 8 = 1, which
                ' is mask 2 in Connessioni(2).
                Dim nbyte As Short = ((LclConnessione.Numero - 1) \ 8) + 1
                Dim nbit As Short = ((LclConnessione.Numero - 1) Mod 8)
                If CentraleCorrente IsNot Nothing Then
                    ' The module returned for the connection's ModuloEsterno is cast to CCTBUS. If
                    ' the result is Nothing, no bit is touched.
                    Dim lcBus As CCTBUS = CType(CentraleCorrente.GetMPE(LclConnessione.ModuloEsterno), CCTBUS)
                    If lcBus IsNot Nothing Then
                        Dim mydialler As CDialler = lcBus.Dialler
                        ' The stored bit is the inverse of the box: checking it clears the
                        ' connection's bit, and unchecking it sets the bit.
                        If chkEscluso(Index).CheckState = CheckState.Checked Then
                            mydialler.Connessioni(nbyte) = CType(mydialler.Connessioni(nbyte) And Not (2 ^ nbit), Byte)
                        Else
                            mydialler.Connessioni(nbyte) = CType(mydialler.Connessioni(nbyte) Or (2 ^ nbit), Byte)
                        End If
                    End If
                End If
            Case 17 'no risposta attesa da canale
                Select Case fmainform.FamigliaCentrale
                    Case PanelFamily.DEFENDER

                    Case Else
                        Return
                End Select

                ' Bit 4 (&H10) of the channel options is set when this box is unchecked and
                ' cleared when it is checked. &HEF is &H10 complemented within a byte.
                If chkEscluso(Index).CheckState = CheckState.Unchecked Then
                    LclCanale.Opzioni = CType(LclCanale.Opzioni Or &H10, Byte)
                Else
                    LclCanale.Opzioni = CType(LclCanale.Opzioni And &HEF, Byte)
                End If
            Case 18
                Select Case fmainform.FamigliaCentrale
                    Case PanelFamily.DEFENDER

                    Case Else
                        Return
                End Select
                If Not CentraleCorrente Is Nothing Then
                    ' Only the final character of the node name is parsed, so the module number is
                    ' read as a single digit from 0 to 9.
                    Dim mpe As CModuloEsterno = CentraleCorrente.GetMPE(CInt(Strings.Right(NodoCorrente.Name, 1)))
                    mpe.Escluso = chkEscluso(Index).CheckState = CheckState.Checked
                End If
            Case 19
                ' Unlike cases 16 to 18, this case runs for any panel family.
                LclModuloEsterno.Escluso = chkEscluso(Index).CheckState = CheckState.Checked
        End Select

    End Sub

    ''' <summary>
    ''' IIf returns an Object, and Option Strict Off lets it convert to the Boolean property
    ''' implicitly.
    ''' </summary>
    Private Sub chkIgnoraPartSet_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkIgnoraPartSet.CheckStateChanged
        If mInitialized = False Then Exit Sub

        If First = True Then Exit Sub

        LclUscita.IngnoraPartSet = IIf(chkIgnoraPartSet.CheckState = CheckState.Checked, True, False)

    End Sub

    Private Sub chkLineaInTest_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkLineaInTest.CheckStateChanged
        If mInitialized = False Then Exit Sub

        If First = True Then Exit Sub

        If chkLineaInTest.CheckState = CheckState.Checked Then
            LclLinea.InTest = True
        Else
            LclLinea.InTest = False
        End If

    End Sub

    ''' <summary>
    ''' Marks the input module as wireless or wired, then updates the RFL type of each of its lines
    ''' and the icon of each line's tree node to match.
    ''' </summary>
    Private Sub chkModuloIN_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkModuloIN.CheckStateChanged
        If mInitialized = False Then Exit Sub

        If First = True Then Exit Sub

        Dim Lclm As Short 'variabile di ciclo

        If CentraleCorrente Is Nothing Then Exit Sub

        LclModulo.Wireless = chkModuloIN.CheckState = CheckState.Checked
        Dim LclLin As CLinea
        'cambia icona al nodo di ciascuna delle linee del modulo
        For Lclm = 1 To Costanti.NMAX_LINEE
            LclLin = CType(CentraleCorrente.Linee.Item("L" & VB6.Format(Lclm, "00")), CLinea)
            If Not LclLin Is Nothing Then
                If LclLin.ModuloIngressi = LclModulo.Numero Then
                    If LclModulo.Wireless = True Then
                        ' On a wireless module every line gets RFL type 4, whatever type it had
                        ' before.
                        LclLin.TipoRFL = 4
                    Else 'se il modulo viene definito filare allora rimette il tipo di linea a CART bilanciata
                        ' When a module becomes wired, a 2-line module resets any type above 1 to
                        ' 0, and other modules only turn type 4 back into 1. For example, a type 3
                        ' line becomes 0 on a 2-line module but stays 3 on any other module.
                        If LclModulo.NLinee = 2 Then
                            If LclLin.TipoRFL > 1 Then
                                LclLin.TipoRFL = 0
                            End If
                        Else
                            If LclLin.TipoRFL = 4 Then
                                LclLin.TipoRFL = 1
                            End If
                        End If
                    End If

                    'cerca il nodo corrispondente e modifica l'icona
                    Dim nodotemp As TreeNode
                    ' The node key is IDChar followed by four digits, module * 100 + input, so
                    ' module 3, input 5 gives "0305". The icon index is TipoRFL + 4, which maps
                    ' types 0 to 4 onto images 4 to 8.
                    nodotemp = FindNode(trvwHardWare.Nodes, LclLin.IDChar & VB6.Format(LclLin.ModuloIngressi * 100 + LclLin.Ingresso, "0000"), True)
                    If Not nodotemp Is Nothing Then
                        nodotemp.ImageIndex = LclLin.TipoRFL + 4
                        nodotemp.SelectedImageIndex = LclLin.TipoRFL + 4
                    End If
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Acts only on DEFENDER. Bit 4 is always cleared first and then ORed back in as 16 (2^4 =
    ''' &amp;H10) when the box is checked, so the bit ends up equal to the box. This is the opposite
    ''' sense to case 17 of chkEscluso.
    ''' </summary>
    Private Sub chkNoRitAttCanale_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkNoRitAttCanale.CheckStateChanged
        If mInitialized = False Then Exit Sub

        Select Case fmainform.FamigliaCentrale
            Case PanelFamily.DEFENDER
                If First = True Then Exit Sub

                Dim valore As Byte
                LclCanale.Opzioni = CType(LclCanale.Opzioni And &HEF, Byte)

                If chkNoRitAttCanale.CheckState = CheckState.Checked Then
                    valore = CType(Math.Pow(2, 4), Byte)
                Else
                    valore = 0
                End If
                LclCanale.Opzioni = CType(LclCanale.Opzioni Or valore, Byte)
            Case Else
                Return
        End Select

    End Sub

    ''' <summary>
    ''' Box Index drives bit Index of the area's 16-bit options word, so box 3 uses mask 8. The
    ''' handler acts only on DEFENDER with a panel loaded and First False.
    ''' </summary>
    Private Sub chkOptArea_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkOptArea.CheckStateChanged
        If mInitialized = False Then Exit Sub

        Dim Index As Short = chkOptArea.GetIndex(eventSender)

        If CentraleCorrente Is Nothing Then Exit Sub

        Dim valore As UShort

        Select Case fmainform.FamigliaCentrale
            Case PanelFamily.DEFENDER
                If First = True Then Exit Sub

                If Index = 15 Then
                    valore = CUShort(2 ^ 15)
                Else
                    valore = CUShort(2 ^ Index)
                End If

                If chkOptArea(Index).CheckState = CheckState.Checked Then
                    LclArea.Opzioni = CShort(LclArea.Opzioni Or valore)
                Else
                    ' Not valore turns the mask into every bit except the box's own, so only that
                    ' one bit is cleared.
                    LclArea.Opzioni = CShort(LclArea.Opzioni And Not (valore))
                End If

                ' This runs only on DEFENDER and only after the new bit has been stored.
                ImpostaOpzioniArea()
            Case Else
                Return
        End Select
    End Sub

    ''' <summary>
    ''' Drives bit 13 (&amp;H2000, 8192) of the area options on every family with no First check.
    ''' &amp;HFFFFDFFF is an Integer mask with only bit 13 clear.
    ''' </summary>
    Private Sub ChkOptAreaTast_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ChkOptAreaTast.CheckStateChanged

        If mInitialized = False Then Exit Sub

        If ChkOptAreaTast.CheckState = CheckState.Checked Then
            LclArea.Opzioni = CShort(LclArea.Opzioni Or &H2000)
        Else
            LclArea.Opzioni = CShort(LclArea.Opzioni And &HFFFFDFFF)
        End If
    End Sub

    ''' <summary>
    ''' No state is written for either check state.
    ''' </summary>
    Private Sub chkOptcanale_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkOptcanale.CheckStateChanged
        If mInitialized = False Then Exit Sub

    End Sub

    ''' <summary>
    ''' Box Index drives bit Index of the panel options, so box 2 uses 4. 2 ^ Index is a Double, and
    ''' Option Strict Off converts it implicitly in the Or and And.
    ''' </summary>
    Private Sub chkOptCentrale_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkoptcentrale.CheckStateChanged
        If mInitialized = False Then Exit Sub

        Dim Index As Short = chkoptcentrale.GetIndex(eventSender)

        If CentraleCorrente Is Nothing Then Exit Sub

        If chkoptcentrale(Index).CheckState = CheckState.Checked Then
            CentraleCorrente.Opzioni = CentraleCorrente.Opzioni Or (2 ^ Index)
        Else
            CentraleCorrente.Opzioni = CentraleCorrente.Opzioni And Not (2 ^ Index)
        End If
    End Sub

    ''' <summary>
    ''' Acts only on DEFENDER once First is False, and maps each box index to a bit in
    ''' LclProgOr.Opzioni or in byte 1 or 2 of LclDialler.Opzioni.
    ''' </summary>
    Private Sub chkOptDialler_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkOptDialler.CheckStateChanged
        If mInitialized = False Then Exit Sub


        Dim Index As Short = chkOptDialler.GetIndex(eventSender)
        Dim Valore As Byte

        Select Case fmainform.FamigliaCentrale
            Case PanelFamily.DEFENDER
                If First = True Then Exit Sub

                Select Case Index
                    ' Boxes 0 and 1 drive bits 0 and 1 (masks 1 and 2) of the timetable program
                    ' options.
                    Case 0, 1
                        Valore = CByte(2 ^ Index)
                        If chkOptDialler(Index).CheckState = CheckState.Checked Then
                            LclProgOr.Opzioni = LclProgOr.Opzioni Or Valore
                        Else
                            LclProgOr.Opzioni = CByte(LclProgOr.Opzioni And Not (Valore))
                        End If

                    ' Boxes 2 to 4 drive bits 2 to 4 (masks 4, 8, 16) of dialler options byte 2,
                    ' so the box number equals the bit number.
                    Case 2, 3, 4
                        Valore = CByte(2 ^ Index)
                        If chkOptDialler(Index).CheckState = CheckState.Checked Then
                            LclDialler.Opzioni(2) = CByte(LclDialler.Opzioni(2) Or Valore)
                        Else
                            LclDialler.Opzioni(2) = CByte(LclDialler.Opzioni(2) And Not (Valore))
                        End If
                    Case 5 'SIM 
                        Valore = CByte(2 ^ Index)
                        If chkOptDialler(Index).CheckState = CheckState.Checked Then
                            LclDialler.Opzioni(2) = CByte(LclDialler.Opzioni(2) Or Valore)
                        Else
                            LclDialler.Opzioni(2) = CByte(LclDialler.Opzioni(2) And Not (Valore))
                        End If
                        ' SIMNL
                        chkOptDialler(2).Enabled = IIf(chkOptDialler(5).CheckState = CheckState.Checked, True, False)
                        txtOptDialler.Enabled = IIf(chkOptDialler(5).CheckState = CheckState.Checked Or chkOptDialler(7).CheckState = CheckState.Checked, True, False)
                        lblOptDialler(0).Enabled = IIf(chkOptDialler(5).CheckState = CheckState.Checked Or chkOptDialler(7).CheckState = CheckState.Checked, True, False)

                    Case 7	'GPRS
                        ' Box 7 uses bit 7 (&H80) of byte 2. Box 6 has no case, so it writes
                        ' nothing.
                        Valore = &H80
                        If chkOptDialler(Index).CheckState = CheckState.Checked Then
                            LclDialler.Opzioni(2) = CByte(LclDialler.Opzioni(2) Or Valore)
                        Else
                            LclDialler.Opzioni(2) = CByte(LclDialler.Opzioni(2) And Not (Valore))
                        End If
                        txtOptDialler.Enabled = IIf(chkOptDialler(5).CheckState = CheckState.Checked Or chkOptDialler(7).CheckState = CheckState.Checked, True, False)
                        lblOptDialler(0).Enabled = IIf(chkOptDialler(5).CheckState = CheckState.Checked Or chkOptDialler(7).CheckState = CheckState.Checked, True, False)

                    Case 8
                        ' Boxes 8 to 10 use Index - 8 as the bit of byte 1: 8 gives mask 1, 9
                        ' gives 2 and 10 gives 4.
                        Valore = CByte(2 ^ (Index - 8))
                        If chkOptDialler(Index).CheckState = CheckState.Checked Then
                            LclDialler.Opzioni(1) = CByte(LclDialler.Opzioni(1) Or Valore)
                        Else
                            LclDialler.Opzioni(1) = CByte(LclDialler.Opzioni(1) And Not (Valore))
                        End If

                    Case 9
                        Valore = CByte(2 ^ (Index - 8))
                        If chkOptDialler(Index).CheckState = CheckState.Checked Then
                            LclDialler.Opzioni(1) = CByte(LclDialler.Opzioni(1) Or Valore)
                            ' While box 9 is checked, box 10 cannot be changed.
                            chkOptDialler(10).Enabled = False
                        Else
                            LclDialler.Opzioni(1) = CByte(LclDialler.Opzioni(1) And Not (Valore))
                            chkOptDialler(10).Enabled = True
                        End If
                    Case 10
                        Valore = CByte(2 ^ (Index - 8))
                        If chkOptDialler(Index).CheckState = CheckState.Checked Then
                            LclDialler.Opzioni(1) = CByte(LclDialler.Opzioni(1) Or Valore)
                            chkOptDialler(9).Enabled = True
                        Else
                            LclDialler.Opzioni(1) = CByte(LclDialler.Opzioni(1) And Not (Valore))
                            ' Unchecking box 10 disables box 9 and unchecks it. If box 9 was
                            ' checked, that re-enters this handler with index 9, which clears mask
                            ' 2 and re-enables box 10.
                            chkOptDialler(9).Enabled = False
                            chkOptDialler(9).CheckState = CheckState.Unchecked
                        End If

                    Case 13 'Sincronizzazione dell'ora
                        ' Any index without a case, such as 6, 11 or 12, changes nothing.
                        LclProgOr.SincronizzaOra = IIf(chkOptDialler(Index).CheckState = CheckState.Checked, True, False)

                End Select
            Case Else
                Return
        End Select
    End Sub

    ''' <summary>
    ''' Box Index drives bit Index of the line's key options. The two combo boxes are then
    ''' recomputed from the whole group, not only from the box that changed.
    ''' </summary>
    Private Sub chkoptlineachiave_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkoptlineachiave.CheckStateChanged
        If mInitialized = False Then Exit Sub

        Dim Index As Short = chkoptlineachiave.GetIndex(eventSender)


        If chkoptlineachiave(Index).CheckState = CheckState.Checked Then
            LclLinea.OptChiave = CByte(LclLinea.OptChiave Or 2 ^ Index)
        Else
            LclLinea.OptChiave = CByte(LclLinea.OptChiave And Not (2 ^ Index))
        End If


        If chkoptlineachiave(0).CheckState = CheckState.Checked Or chkoptlineachiave(1).CheckState = CheckState.Checked Then
            cmbUtenteChiave.Enabled = True
            ' Either box 0 or box 1 enables the user combo and refills it through
            ' ImpostaUtenteChiave. Otherwise the combo is disabled and emptied.
            ImpostaUtenteChiave()
        Else
            cmbUtenteChiave.Enabled = False
            cmbUtenteChiave.Items.Clear()
        End If

        If chkoptlineachiave(2).CheckState = CheckState.Checked Or chkoptlineachiave(3).CheckState = CheckState.Checked Then
            cmbUscitaChiave.Enabled = True
            ' Either box 2 or box 3 enables the output combo and refills it through
            ' ImpostaUscitaCMD. Otherwise the combo is disabled and emptied.
            ImpostaUscitaCMD()
        Else
            cmbUscitaChiave.Enabled = False
            cmbUscitaChiave.Items.Clear()
        End If

    End Sub

    Private Sub chkoptSMS_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkoptSMS.CheckStateChanged
        If mInitialized = False Then Exit Sub

        ' Writes the same channel bit 4 (&H10) as chkNoRitAttCanale, but on every family and with
        ' no First check.
        If chkoptSMS.CheckState = CheckState.Checked Then
            LclCanale.Opzioni = CType(LclCanale.Opzioni Or &H10, Byte)
        Else
            LclCanale.Opzioni = CType(LclCanale.Opzioni And &HEF, Byte)
        End If

    End Sub

    Private Sub chkOptTelefono_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkOptTelefono.CheckStateChanged
        If mInitialized = False Then Exit Sub

        'Centrale: Modello/Versione - Telefoni
        Dim Index As Short = chkOptTelefono.GetIndex(eventSender)
        ' The date picker is always set to DateSerial(Anno + 1, 1, 1), which is 1 January 2009.
        Dim Anno As Short = 2008

        If chkOptTelefono(Index).CheckState = CheckState.Checked Then
            Select Case Index
                Case 0 'il telefono è abilitato con tutte le opzioni di default
                    LclDialler.Opzioni(2) = CByte(LclDialler.Opzioni(2) Or (2 ^ 4))
                Case 1 'scadenza SIM
                    dtpScadenzaSIM.Enabled = True
                    ' A zero day or month marks the expiry as unset. Checking the box then loads
                    ' the default date and writes 1 to the day, month and year fields, while an
                    ' expiry that is already set is kept.
                    If LclDialler.GiornoSIM = 0 Or LclDialler.MeseSIM = 0 Then
                        dtpScadenzaSIM.Value = DateSerial(Anno + 1, 1, 1)
                        LclDialler.GiornoSIM = 1
                        LclDialler.MeseSIM = 1
                        LclDialler.AnnoSIM = 1
                    End If
                Case 2 'credito residuo SIM
                    lblCreditoSIM(0).Enabled = True
                    lblCreditoSIM(1).Enabled = True
                    txtCreditoSIM.Enabled = True
                    ' The credit box is prefilled with 5 only when the stored threshold is 0.
                    ' Otherwise its text is left unchanged.
                    If LclDialler.SogliaSIM = 0 Then
                        txtCreditoSIM.Text = CStr(5)
                    End If
            End Select
        Else
            Select Case Index
                Case 0 'il telefono è disabilitato
                    ' &HEF clears the same bit 4 (mask 16) that checking box 0 sets.
                    LclDialler.Opzioni(2) = CByte(LclDialler.Opzioni(2) And &HEF)
                Case 1 'scadenza SIM
                    dtpScadenzaSIM.Enabled = False
                    ' Unchecking writes day 0 and month 0, which the checked branch tests, so
                    ' checking the box again reloads the defaults.
                    LclDialler.GiornoSIM = 0
                    dtpScadenzaSIM.Value = DateSerial(Anno + 1, 1, 1)
                    LclDialler.MeseSIM = 0
                    LclDialler.AnnoSIM = 248
                Case 2 'credito residuo SIM
                    lblCreditoSIM(0).Enabled = False
                    lblCreditoSIM(1).Enabled = False
                    txtCreditoSIM.Enabled = False
                    ' The credit text is reset to "0" along with disabling its controls.
                    txtCreditoSIM.Text = CStr(0)
            End Select
        End If
    End Sub

    Private Sub chkOptTelegest_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkOptTelegest.CheckStateChanged
        If mInitialized = False Then Exit Sub

        'TELEGESTIONE
        Dim Index As Short = chkOptTelegest.GetIndex(eventSender)

        ' Each box drives one bit of the dialler's area options: 0 uses &H4, 1 uses &H80, 2 uses
        ' &H800, 3 uses &H1, 4 uses &H2, 5 uses &H20 and 6 uses &H40. This handler runs on every
        ' family with no First check.
        Select Case Index
            Case 0
                If chkOptTelegest(Index).CheckState = CheckState.Checked Then
                    LclDialler.OpzioniArea = CShort(LclDialler.OpzioniArea Or &H4S)
                Else
                    LclDialler.OpzioniArea = CShort(LclDialler.OpzioniArea And Not (&H4S))
                End If
            Case 1
                If chkOptTelegest(Index).CheckState = CheckState.Checked Then
                    LclDialler.OpzioniArea = CShort(LclDialler.OpzioniArea Or &H80S)
                Else
                    LclDialler.OpzioniArea = CShort(LclDialler.OpzioniArea And Not (&H80S))
                End If
                ' Box 1 gates box 2 and text box/label pair 0/1. Disabling box 2 leaves its check
                ' state and its bit as they are.
                chkOptTelegest(2).Enabled = IIf(chkOptTelegest(Index).CheckState = CheckState.Checked, True, False)
                txtOptTelegest(0).Enabled = IIf(chkOptTelegest(Index).CheckState = CheckState.Checked, True, False)
                lblOptTelegest(1).Enabled = IIf(chkOptTelegest(Index).CheckState = CheckState.Checked, True, False)
            Case 2
                If chkOptTelegest(Index).CheckState = CheckState.Checked Then
                    LclDialler.OpzioniArea = CShort(LclDialler.OpzioniArea Or &H800S)
                Else
                    LclDialler.OpzioniArea = CShort(LclDialler.OpzioniArea And Not (&H800S))
                End If
            Case 3
                If chkOptTelegest(Index).CheckState = CheckState.Checked Then
                    LclDialler.OpzioniArea = CShort(LclDialler.OpzioniArea Or &H1S)
                Else
                    LclDialler.OpzioniArea = CShort(LclDialler.OpzioniArea And Not (&H1S))
                End If
                ' Box 3 gates text box 2, label 4 and box 4. Unchecking box 3 also unchecks box 4,
                ' which re-enters this handler with index 4 and clears &H2.
                txtOptTelegest(2).Enabled = IIf(chkOptTelegest(3).CheckState = CheckState.Checked, True, False)
                lblOptTelegest(4).Enabled = IIf(chkOptTelegest(3).CheckState = CheckState.Checked, True, False)
                chkOptTelegest(4).Enabled = IIf(chkOptTelegest(3).CheckState = CheckState.Checked, True, False)
                If chkOptTelegest(3).CheckState = CheckState.Unchecked Then
                    chkOptTelegest(4).CheckState = CheckState.Unchecked
                End If
            Case 4
                If chkOptTelegest(Index).CheckState = CheckState.Checked Then
                    LclDialler.OpzioniArea = CShort(LclDialler.OpzioniArea Or &H2S)
                Else
                    LclDialler.OpzioniArea = CShort(LclDialler.OpzioniArea And Not (&H2S))
                End If
            Case 5
                If chkOptTelegest(Index).CheckState = CheckState.Checked Then
                    LclDialler.OpzioniArea = CShort(LclDialler.OpzioniArea Or &H20S)
                Else
                    LclDialler.OpzioniArea = CShort(LclDialler.OpzioniArea And Not (&H20S))
                End If
            Case 6
                If chkOptTelegest(Index).CheckState = CheckState.Checked Then
                    LclDialler.OpzioniArea = CShort(LclDialler.OpzioniArea Or &H40S)
                Else
                    LclDialler.OpzioniArea = CShort(LclDialler.OpzioniArea And Not (&H40S))
                End If

        End Select
    End Sub

    Private Sub chkOptUtente_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkoptUtente.CheckStateChanged
        If mInitialized = False Then Exit Sub

        Dim Index As Short = chkoptUtente.GetIndex(eventSender)

        Select Case fmainform.FamigliaCentrale
            Case PanelFamily.DEFENDER
                ' Acts only on DEFENDER once First is False. ImpostaOpzioniUtente runs after every
                ' index, including those with no case.
                If First = True Then Exit Sub

                Select Case Index
                    Case 0 'Utente abilitato/disabilitato a operare nei festivi
                        ' Indexes 0 to 5 store the CheckState value as a byte: Unchecked gives 0,
                        ' Checked gives 1 and Indeterminate gives 2.
                        LclUtente.Festivi = CByte(chkoptUtente(Index).CheckState)

                    Case 1 'validità
                        LclUtente.Validità = CByte(chkoptUtente(Index).CheckState)

                    Case 2 'scadenza
                        LclUtente.Scadenza = CByte(chkoptUtente(Index).CheckState)

                    Case 3 'ritardo utente
                        LclUtente.Ritardare = CByte(chkoptUtente(Index).CheckState)

                    Case 4
                        LclUtente.UsciteManuali = CByte(chkoptUtente(Index).CheckState)

                    Case 5
                        LclUtente.AscoltoRemoto = CByte(chkoptUtente(Index).CheckState)
                    Case 6
                        If chkoptUtente(Index).CheckState = CheckState.Checked Then
                            ' Boxes 6, 11, 12 and 13 drive bits 0 to 3 (masks 1, 2, 4, 8) of
                            ' ResettaEventi.
                            LclUtente.ResettaEventi = CByte(LclUtente.ResettaEventi Or &H1)
                        Else
                            LclUtente.ResettaEventi = CByte(LclUtente.ResettaEventi And Not (&H1))
                        End If
                    Case 7
                        If chkoptUtente(Index).CheckState = CheckState.Checked Then
                            ' Boxes 7 and 8 drive masks 1 and 2 of the activation mask, and boxes
                            ' 9 and 10 do the same for the deactivation mask.
                            LclUtente.MaskAttivazioni = CByte(LclUtente.MaskAttivazioni Or &H1)
                        Else
                            LclUtente.MaskAttivazioni = CByte(LclUtente.MaskAttivazioni And Not (&H1))
                        End If

                    Case 8
                        If chkoptUtente(Index).CheckState = CheckState.Checked Then
                            LclUtente.MaskAttivazioni = CByte(LclUtente.MaskAttivazioni Or &H2)
                        Else
                            LclUtente.MaskAttivazioni = CByte(LclUtente.MaskAttivazioni And Not (&H2))
                        End If
                        ' Boxes 8 and 10 call InitUtentePartizioni only after the new mask bit has
                        ' been stored.
                        InitUtentePartizioni()
                    Case 9
                        If chkoptUtente(Index).CheckState = CheckState.Checked Then
                            LclUtente.MaskDisattivazioni = CByte(LclUtente.MaskDisattivazioni Or &H1)
                        Else
                            LclUtente.MaskDisattivazioni = CByte(LclUtente.MaskDisattivazioni And Not (&H1))
                        End If

                    Case 10
                        If chkoptUtente(Index).CheckState = CheckState.Checked Then
                            LclUtente.MaskDisattivazioni = CByte(LclUtente.MaskDisattivazioni Or &H2)
                        Else
                            LclUtente.MaskDisattivazioni = CByte(LclUtente.MaskDisattivazioni And Not (&H2))
                        End If
                        InitUtentePartizioni()
                    Case 11
                        If chkoptUtente(Index).CheckState = CheckState.Checked Then
                            LclUtente.ResettaEventi = CByte(LclUtente.ResettaEventi Or 2)
                        Else
                            LclUtente.ResettaEventi = CByte(LclUtente.ResettaEventi And Not 2)
                        End If

                    Case 12
                        If chkoptUtente(Index).CheckState = CheckState.Checked Then
                            LclUtente.ResettaEventi = CByte(LclUtente.ResettaEventi Or 4)
                        Else
                            LclUtente.ResettaEventi = CByte(LclUtente.ResettaEventi And Not 4)
                        End If
                    Case 13
                        If chkoptUtente(Index).CheckState = CheckState.Checked Then
                            LclUtente.ResettaEventi = CByte(LclUtente.ResettaEventi Or 8)
                        Else
                            LclUtente.ResettaEventi = CByte(LclUtente.ResettaEventi And Not 8)
                        End If

                End Select
                ' This runs after any DEFENDER user option change, once the new value is stored.
                ImpostaOpzioniUtente()
            Case Else
                Return
        End Select

    End Sub
End Class
