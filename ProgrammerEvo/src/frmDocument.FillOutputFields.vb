' Loads the output selected in the tree into the output-editing controls of the document form,
' with one variant for CE64 and one for DEFENDER. Both variants turn the selected node into a key
' for CentraleCorrente.Uscite and keep the found output in the form field LclUscita. They copy its
' settings into the controls and then call InitTreeEventiUscita before ImpostaEventiUscita, so the
' event tree is built only after LclUscita is set. A small helper writes one holiday's day, month
' name and year into its row of the holidays grid.
Imports System.Windows.Forms
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6
Partial Friend Class frmDocument
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Form-level holiday reference; inside AggiornaRigaTabellaFesta the parameter of the same name
    ''' hides it.
    ''' </summary>
    Dim LclFesta As CFeste


    ''' <summary>
    ''' Fills the CE64 output panel and also moves several frames and checkboxes to their CE64
    ''' positions; nothing changes if no output matches the selected node.
    ''' </summary>
    Public Sub RiempiCampiUscitaCE64()
        Dim TempStr As String
        Dim Area As CArea
        Dim k As Short
        ' The key comes from the parent node's name. A parent starting with "OA" or "U" uses the
        ' node's own Name, any other "O" parent uses the last three characters of the node's Text,
        ' and any other parent gives an empty key.
        If Microsoft.VisualBasic.Left(NodoCorrente.Parent.Name, 1) = "O" Then
            If Mid(NodoCorrente.Parent.Name, 2, 1) = "A" Then
                TempStr = NodoCorrente.Name
            Else
                TempStr = Microsoft.VisualBasic.Right(NodoCorrente.Text, 3)
            End If
        ElseIf Microsoft.VisualBasic.Left(NodoCorrente.Parent.Name, 1) = "U" Then
            TempStr = NodoCorrente.Name
        Else
            TempStr = ""
        End If
        LclUscita = CentraleCorrente.Uscite.Item(TempStr)
        ' When the lookup gives Nothing, every control keeps what it showed before.
        If Not LclUscita Is Nothing Then
            chkEscluso(5).CheckState = IIf(LclUscita.Esclusa = True, System.Windows.Forms.CheckState.Checked, System.Windows.Forms.CheckState.Unchecked)

            lblUscita(0).Text = VB6.Format(LclUscita.Numero, "00")
            txtUscita(0).Text = LclUscita.Nome
            txtUscita(1).Text = LclUscita.Descrizione
            ' A Tipo outside these three values leaves the previous type text in the label.
            Select Case LclUscita.Tipo
                Case enum_uscita.normale
                    lblUscita(3).Text = GetLocaleString(IDLingua, "str" & CStr(1223))
                Case enum_uscita.Temporizzata
                    lblUscita(3).Text = GetLocaleString(IDLingua, "str" & CStr(1224))
                Case enum_uscita.impulsiva
                    lblUscita(3).Text = GetLocaleString(IDLingua, "str" & CStr(1225))
            End Select

            ' The list is rebuilt on every call: first an entry with item data 0, then each
            ' defined area whose Dipendenza is 0, shown as "A" plus its two-digit number, and
            ' finally an entry with item data 255.
            cmbAreeUScita.Items.Clear()
            cmbAreeUScita.Items.Add(New Microsoft.VisualBasic.Compatibility.VB6.ListBoxItem(GetLocaleString(IDLingua, "str" & CStr(1248)), 0))
            For Each Area In CentraleCorrente.Aree
                If Area.Definita Then
                    If Area.Dipendenza = 0 Then
                        cmbAreeUScita.Items.Add(New Microsoft.VisualBasic.Compatibility.VB6.ListBoxItem("A" & VB6.Format(Area.Numero, "00") & " : " & Area.Nome, Area.Numero))
                    End If
                End If
            Next

            cmbAreeUScita.Items.Add(New Microsoft.VisualBasic.Compatibility.VB6.ListBoxItem(GetLocaleString(IDLingua, "str" & CStr(1265)), 255))

            ' Selects the first entry whose item data equals the output's Area, so an output set
            ' to 255 selects the last entry; if no entry matches, the combo stays without a
            ' selection after the Clear above.
            For k = 0 To cmbAreeUScita.Items.Count - 1
                If LclUscita.Area = Microsoft.VisualBasic.Compatibility.VB6.GetItemData(cmbAreeUScita, k) Then
                    cmbAreeUScita.SelectedIndex = k
                    Exit For
                End If
            Next
            ' Stato and Sicurezza are used directly as indexes into the option-button arrays, so
            ' they must lie within those arrays.
            optStatoUscita.Item(LclUscita.Stato).Checked = True
            optSicurezzaUscita.Item(LclUscita.Sicurezza).Checked = True

            UpDownUscita.Item(0).Value = LclUscita.RitardoAttivazione
            ' The time-unit combos take the stored unit values directly as their selected index.
            cmbHms.Item(0).SelectedIndex = LclUscita.UMRitardoAttivazione

            UpDownUscita.Item(1).Value = LclUscita.Durata
            cmbHms.Item(1).SelectedIndex = LclUscita.UMDurata

            chkUscitaManuale.CheckState = IIf(LclUscita.Manuale = True, System.Windows.Forms.CheckState.Checked, System.Windows.Forms.CheckState.Unchecked)
            chkIgnoraPartSet.CheckState = IIf(LclUscita.IngnoraPartSet = True, System.Windows.Forms.CheckState.Checked, System.Windows.Forms.CheckState.Unchecked)

            ' Lays out the CE64 arrangement in twips converted to pixels; frames 3 and 4 line up
            ' with the top of frame 9, and frame 0 and the two checkboxes follow their frames'
            ' left edges.
            fraUscita(1).Width = VB6.TwipsToPixelsX(1400)
            fraUscita(2).Left = VB6.TwipsToPixelsX(1570)
            fraUscita(3).Left = VB6.TwipsToPixelsX(3750)
            fraUscita(4).Left = VB6.TwipsToPixelsX(6100)
            fraUscita(3).Top = fraUscita(9).Top
            fraUscita(4).Top = fraUscita(9).Top

            fraUscita(0).Left = fraUscita(4).Left

            chkUscitaManuale.Left = fraUscita(3).Left
            chkIgnoraPartSet.Left = fraUscita(4).Left
            fraEventi.Width = VB6.TwipsToPixelsX(8250)
            cmdAzzeraEventi.Text = GetLocaleString(IDLingua, "str" & CStr(1868))
            trvwEvUscita(0).Enabled = True
            Call InitTreeEventiUscita()
            Call ImpostaEventiUscita()
        End If
    End Sub

    ''' <summary>
    ''' Changes the shared controls for DEFENDER first: two extra state options, hidden frames 3 and
    ''' 4, and a single wider event tree. These changes happen even when no output is found.
    ''' </summary>
    Public Sub RiempiCampiUscitaDEFENDER() 'DEFENDER
        Dim TempStr As String
        Dim v_orario(2) As String
        optStatoUscita(2).Visible = True
        optStatoUscita(2).Text = Trim(GetLocaleString(IDLingua, "str" & CStr(8012)))
        optStatoUscita(3).Visible = True
        optStatoUscita(3).Text = Trim(GetLocaleString(IDLingua, "str" & CStr(8013)))

        fraUscita(3).Visible = False
        fraUscita(4).Visible = False

        ' Drops the first six characters of the localized text.
        chkIgnoraPartSet.Text = Mid(GetLocaleString(IDLingua, "str" & CStr(1837)), 7)
        fraEventi.Text = GetLocaleString(IDLingua, "str" & CStr(1472))
        trvwEvUscita(0).Width = VB6.TwipsToPixelsX(8100)
        trvwEvUscita(1).Visible = False

        If Microsoft.VisualBasic.Left(NodoCorrente.Parent.Name, 1) = "O" Then
            If Mid(NodoCorrente.Parent.Name, 2, 1) = "A" Then
                TempStr = NodoCorrente.Name
            Else
                TempStr = Microsoft.VisualBasic.Right(NodoCorrente.Text, 3)
            End If
        ElseIf Microsoft.VisualBasic.Left(NodoCorrente.Parent.Name, 1) = "U" Then
            TempStr = NodoCorrente.Name
        Else
            TempStr = ""
        End If
        LclUscita = CentraleCorrente.Uscite.Item(TempStr)
        If Not LclUscita Is Nothing Then
            ' The state chooses which timing frames show: OnOff shows frames 9 and 10, Impulsiva
            ' only 9, and any other state hides both.
            Select Case LclUscita.Stato
                Case enum_uscita_stato.OnOff

                    If fraUscita.Item(9).Visible = False Then fraUscita.Item(9).Visible = True
                    If fraUscita.Item(10).Visible = False Then fraUscita.Item(10).Visible = True
                Case enum_uscita_stato.Impulsiva
                    If fraUscita.Item(9).Visible = False Then fraUscita.Item(9).Visible = True
                    If fraUscita.Item(10).Visible = True Then fraUscita.Item(10).Visible = False
                Case Else
                    If fraUscita.Item(9).Visible = True Then fraUscita.Item(9).Visible = False
                    If fraUscita.Item(10).Visible = True Then fraUscita.Item(10).Visible = False
            End Select
            chkEscluso(5).CheckState = IIf(LclUscita.Esclusa = True, System.Windows.Forms.CheckState.Checked, System.Windows.Forms.CheckState.Unchecked)

            ' The module key is "O" plus the two-digit module number, for example 3 gives "O03".
            ' An excluded module disables the output's exclusion checkbox, and a missing module
            ' leaves its Enabled state as it was.
            LclModulo = CentraleCorrente.ModuliOutput.Item("O" & VB6.Format(LclUscita.ModuloUscite, "00"))
            If Not LclModulo Is Nothing Then
                If LclModulo.Escluso Then
                    chkEscluso(5).Enabled = False
                Else
                    chkEscluso(5).Enabled = True
                End If
            End If


            lblUscita(0).Text = VB6.Format(LclUscita.Numero, "00")
            txtUscita(0).Text = LclUscita.Nome
            txtUscita(1).Text = LclUscita.Descrizione

            ' An output on module number NMAX_MODULI_OUTPUT always shows its type from Tipo. On
            ' other modules a wireless module replaces the type text with string 1135.
            If LclUscita.ModuloUscite = NMAX_MODULI_OUTPUT Then
                Select Case LclUscita.Tipo
                    Case enum_uscita.normale
                        lblUscita(3).Text = GetLocaleString(IDLingua, "str" & CStr(1223))
                    Case enum_uscita.Temporizzata
                        lblUscita(3).Text = GetLocaleString(IDLingua, "str" & CStr(1224))
                    Case enum_uscita.impulsiva
                        lblUscita(3).Text = GetLocaleString(IDLingua, "str" & CStr(1225))
                End Select
            Else
                Dim wrkModulo As CModuloInOut
                ' The module is looked up through the output's Parent, using the same "O"+"00" key
                ' format as above.
                wrkModulo = LclUscita.Parent.ModuliOutput.Item("O" & LclUscita.ModuloUscite.ToString("00"))
                If Not wrkModulo Is Nothing AndAlso wrkModulo.Wireless Then
                    lblUscita(3).Text = GetLocaleString(IDLingua, "str" & CStr(1135))
                Else
                    Select Case LclUscita.Tipo
                        Case enum_uscita.normale
                            lblUscita(3).Text = GetLocaleString(IDLingua, "str" & CStr(1223))
                        Case enum_uscita.Temporizzata
                            lblUscita(3).Text = GetLocaleString(IDLingua, "str" & CStr(1224))
                        Case enum_uscita.impulsiva
                            lblUscita(3).Text = GetLocaleString(IDLingua, "str" & CStr(1225))
                    End Select
                End If
            End If

            ' This variant does not show the area choice.
            cmbAreeUScita.Visible = False
            lblUscita(4).Visible = False

            optStatoUscita.Item(LclUscita.Stato).Checked = True
            optSicurezzaUscita.Item(LclUscita.Sicurezza).Checked = True

            chkUscitaManuale.CheckState = IIf(LclUscita.Manuale = True, System.Windows.Forms.CheckState.Checked, System.Windows.Forms.CheckState.Unchecked)
            chkIgnoraPartSet.CheckState = IIf(LclUscita.IngnoraPartSet = True, System.Windows.Forms.CheckState.Checked, System.Windows.Forms.CheckState.Unchecked)


            ' Splits the stored seconds into hours, minutes and seconds; for example 3725 gives
            ' "01", "02" and "05". Hours of 100 or more show more than two digits.
            v_orario(0) = VB6.Format(LclUscita.RitardoAttivazione \ 3600, "00")
            v_orario(1) = VB6.Format((LclUscita.RitardoAttivazione Mod (3600)) \ 60, "00")
            v_orario(2) = VB6.Format(LclUscita.RitardoAttivazione Mod (60), "00")
            txtRitAtt(0).Text = v_orario(0)
            txtRitAtt(1).Text = v_orario(1)
            txtRitAtt(2).Text = v_orario(2)

            v_orario(0) = VB6.Format(LclUscita.Durata \ 3600, "00")
            v_orario(1) = VB6.Format((LclUscita.Durata Mod (3600)) \ 60, "00")
            v_orario(2) = VB6.Format(LclUscita.Durata Mod (60), "00")
            ' The duration boxes run in reverse order, so boxes 5, 4 and 3 hold hours, minutes and
            ' seconds, while the delay uses boxes 0, 1 and 2.
            txtRitAtt(5).Text = v_orario(0)
            txtRitAtt(4).Text = v_orario(1)
            txtRitAtt(3).Text = v_orario(2)

            cmdAzzeraEventi.Text = GetLocaleString(IDLingua, "str" & CStr(1868))
            trvwEvUscita(0).Enabled = True

            Call InitTreeEventiUscita()
            Call ImpostaEventiUscita()
        End If
    End Sub


    ''' <summary>
    ''' Row index is Numero minus 1, so holiday 1 fills row 0. A year of 9999 shows localized string
    ''' 1755 in place of the year; IIf evaluates both branches either way.
    ''' </summary>
    Private Sub AggiornaRigaTabellaFesta(ByRef LclFesta As CFeste)
        grdFeste.Rows(LclFesta.Numero - 1).Cells(0).Value = VB6.Format(LclFesta.DataFesta, "dd")
        grdFeste.Rows(LclFesta.Numero - 1).Cells(1).Value = VB6.Format(LclFesta.DataFesta, "mmmm")
        grdFeste.Rows(LclFesta.Numero - 1).Cells(2).Value = IIf(LclFesta.DataFesta.Year = 9999, GetLocaleString(IDLingua, "str" & CStr(1755)), VB6.Format(LclFesta.DataFesta, "yyyy"))
    End Sub


End Class
