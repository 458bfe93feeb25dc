' Fills the report database from the in-memory panel configuration, and keeps a tree view of
' common areas in step with one area's bitmasks. CreaDBReport wipes the databases and writes the
' single panel row. It then asks each element of the panel's collections and the time programmer
' to write its own rows, advancing one shared counter that drives the BackgroundWorker's progress.
' AggiungiAreeComuni reads Dipendenza and PartAreaCom of one area and adds or removes tree nodes
' whose keys join two-digit area and partition numbers.
Imports System.Runtime.InteropServices
Imports Pelromex
Imports Pelromex.Utils
Imports CE64TDriver
Imports ProtocolloTelegestione
Imports System.ComponentModel
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6



Friend Partial Class CCentrale

#Region "Variabili e Proprieta' Membro Classe"

#Region "ROM Classe"

    'oggetti locali 

#End Region


#End Region

    ''Aggiorna o crea il db per la visualizzazione dei report
    Public Sub CreaDBReport(ByRef progressMonitor As BackgroundWorker)
        Dim idx As Integer
        Dim endingPerc As Integer
        Dim rowCentrale As DataRow
        Dim tblCentrale As DataTable
        Dim addCentrale As Boolean
        Dim totItems As Integer


        WipeDatabases()

        ''Centrale

        idx = 0
        endingPerc = 100000
        ' The sum of all maximum element counts is divided by 100, so idx / totItems comes out as
        ' a percentage: a sum of 2000 gives totItems 20, and idx 500 then reports 25.
        totItems = (NMAX_AREE + NMAX_PARTIZIONI + NMAX_LINEE + NMAX_USCITE + NMAX_MODULI_INPUT + NMAX_MODULI_OUTPUT + NMAX_TASTIERE + NMAX_INSERITORI + NMAX_AUDIO + NMAX_UTENTI + NMAX_FESTE + (NMAX_AZIONI * NMAX_AREE) + (NMAX_CANALI * 4) + (NMAX_CONN * 4) + 16) / 100#

        'Imposto le proprietà della centrale da visualizzare
        addCentrale = False
        tblCentrale = rkCentrale.Table

        ' Only row 0 of the panel table is used: an empty table gets a new row, which is added
        ' once filled, otherwise row 0 is overwritten in place.
        If tblCentrale.Rows.Count = 0 Then
            rowCentrale = tblCentrale.NewRow
            addCentrale = True
        Else
            rowCentrale = tblCentrale.Rows(0)
        End If

        With rowCentrale
            .Item("IDChar") = "Y"
            .Item("Nome") = Trim(mPanel.Nome)
            .Item("Descrizione") = Trim(mPanel.Descrizione)
            .Item("Indirizzo") = Trim(mPanel.Indirizzo)
            .Item("Città") = Trim(mPanel.Città)
            .Item("TelCliente") = Trim(mPanel.TelCliente)
            .Item("TelCentrale") = Trim(mPanel.TelCentrale)
            .Item("FirmWare") = Trim(mPanel.FirmWare)
            .Item("Seriale") = Trim(mProgrammer.NumeroSeriale.ToString())
            .Item("DataModifica") = mPanel.DataModifica
            .Item("Modello") = GetModelloCentraleString(ModelloCentrale)
        End With

        ' The row is added only after every field is set, and UpdateData saves it before any child
        ' element writes its rows.
        If addCentrale = True Then tblCentrale.Rows.Add(rowCentrale)
        rkCentrale.UpdateData()

        tblCentrale = Nothing

        idx = idx + 1
        progressMonitor.ReportProgress(idx / totItems)


        'Aree

        For Each LclArea In mAree

            LclArea.CreaDBReport()

            idx = idx + 1
            progressMonitor.ReportProgress(idx / totItems)

        Next


        'Partizioni

        For Each LclPartizione As CPartizione In mPartizioni

            LclPartizione.CreaDBReport()

            idx = idx + 1

            progressMonitor.ReportProgress(idx / totItems)

        Next


        'Linee

        For Each LclLinea In mLinee

            LclLinea.CreaDBReport()

            idx = idx + 1
            progressMonitor.ReportProgress(idx / totItems)

        Next

        'Uscite
        Select Case GetFamigliaCentrale(ModelloCentrale)

            ' Outputs are written only for the DEFENDER family, and the table is cleared and saved
            ' first so outputs that are no longer assigned leave no rows behind.
            Case PanelFamily.DEFENDER

                rkUscite.ClearAllData()
                rkUscite.UpdateData()

                For Each LclUscita In mUscite
                    ' Numbers up to NMAX_USCITE are panel outputs and are written only when
                    ' assigned.
                    If LclUscita.Numero <= NMAX_USCITE Then
                        If LclUscita.Assegnata = True Then
                            LclUscita.CreaDBReport()
                        End If
                    Else
                        LclTastiera = Nothing
                        ' Higher numbers belong to external keypads in groups of four:
                        ' NMAX_USCITE+1 to +4 give key T00 and +5 to +8 give T01. The output is
                        ' written only if that keypad exists and is present.
                        LclTastiera = mTastiere(("T" & VB6.Format((LclUscita.Numero - (NMAX_USCITE + 1)) \ 4, "00"))) ' tastiera esterna
                        If Not LclTastiera Is Nothing Then
                            If LclTastiera.Presente Then
                                LclUscita.CreaDBReport()
                            End If
                        End If
                    End If

                    ' Progress advances for every output, whether it was written or skipped.
                    idx = idx + 1
                    progressMonitor.ReportProgress(idx / totItems)

                Next

        End Select


        'ModuliInput

        For Each LclModuloIN In mModuliInput

            LclModuloIN.CreaDBReport()

            idx = idx + 1
            progressMonitor.ReportProgress(idx / totItems)

        Next

        ' Input modules are saved once, after all of them have written their rows.
        rkModuliInput.UpdateData()

        'ModuliOutput

        For Each LclModuloOUT In mModuliOutput

            LclModuloOUT.CreaDBReport()

            idx = idx + 1
            progressMonitor.ReportProgress(idx / totItems)

        Next

        'Tastiere

        For Each LclTastiera In mTastiere

            LclTastiera.CreaDBReport()

            idx = idx + 1
            progressMonitor.ReportProgress(idx / totItems)

        Next

        'Inseritori

        For Each LclInseritore In mInseritori

            LclInseritore.CreaDBReport()

            idx = idx + 1
            progressMonitor.ReportProgress(idx / totItems)

        Next

        'Moduli audio
        For Each LclModuloAudio In mModuliAudio

            LclModuloAudio.CreaDBReport()

            idx = idx + 1
            progressMonitor.ReportProgress(idx / totItems)

        Next

        'Utenti

        Dim L As Byte
        Dim rw As DataRow

        'Elimino tutti i pin sul DB per evitare pin residui da vecchie programmazioni che non devono essere visualizzati
        Select Case GetFamigliaCentrale(ModelloCentrale)

            Case PanelFamily.DEFENDER
                ' Rows.Find needs a primary key, so Numero is made the key before users 1 to 74
                ' are looked up and marked deleted. The users then rewrite their rows, and the
                ' later UpdateData commits deletions and new rows together.
                rkUtenti.Table.PrimaryKey = New DataColumn() {rkUtenti.Table.Columns("Numero")}

                For L = 1 To 74
                    rw = rkUtenti.Table.Rows.Find(L)

                    If rw IsNot Nothing Then
                        rw.Delete()
                    End If
                Next

        End Select


        For Each LclUtente In mUtenti

            LclUtente.CreaDBReport()

            idx = idx + 1
            progressMonitor.ReportProgress(idx / totItems)
        Next

        rkUtenti.UpdateData()

        'Programmatore orario

        mProgrammatoreOrario.CreaDBReport()

        idx = idx + 1
        progressMonitor.ReportProgress(idx / totItems)

        'Feste

        For Each LclFesta In mFeste

            LclFesta.CreaDBReport()
            idx = idx + 1
            progressMonitor.ReportProgress(idx / totItems)

        Next


        'Azioni

        For Each LclAzione In mAzioni

            LclAzione.CreaDBReport()
            idx = idx + 1
            progressMonitor.ReportProgress(idx / totItems)

        Next


        Select Case GetFamigliaCentrale(ModelloCentrale)
            Case PanelFamily.DEFENDER
                ''CREO MODULI PROGRAMMABILI
                For Each LclModuloEsterno In mModPro
                    LclModuloEsterno.CreaDBReport()
                    ' Each programmable module advances the counter, but progress is reported only
                    ' once, after the loop.
                    idx = idx + 1

                Next

                progressMonitor.ReportProgress(idx / totItems)
        End Select

    End Sub
    ''' <summary>
    ''' For every area number other than AreaComune's own, bit n-1 of AreaComune.Dipendenza decides
    ''' whether AreaComune is added as a common area under area n or removed from it, together with
    ''' its partition entries.
    ''' </summary>
    Public Sub AggiungiAreeComuni(ByRef tvwCorr As TreeView, ByRef AreaComune As CArea)

        Dim i As Short
        Dim Tot As Short
        Dim mask As Long
        Dim tvwNode As TreeNode, subNode As TreeNode, mNode As TreeNode
        Dim NodeChiave As String, nodeIdx As Short

        Tot = NMAX_AREE

        For nodeIdx = 1 To Tot
            If AreaComune.Numero <> nodeIdx Then

                ' The bit test uses powers of two, so nodeIdx 3 checks the value 4 in Dipendenza.
                If (AreaComune.Dipendenza And System.Math.Pow(2, (nodeIdx - 1))) = System.Math.Pow(2, (nodeIdx - 1)) Then ' Area comune o allarme

                    subNode = FindNode(tvwCorr.Nodes, "LA" & VB6.Format(nodeIdx, "00"), True)

                    ' The LA child of area node A<n> is created on demand. If the area node itself
                    ' is missing, nothing is added for this area.
                    If subNode Is Nothing Then
                        'Aggiungo il nodo allarmi se inesistente
                        mNode = FindNode(tvwCorr.Nodes, "A" & VB6.Format(nodeIdx, "00"), True)

                        If Not mNode Is Nothing Then
                            subNode = mNode.Nodes.Add(("LA" & VB6.Format(nodeIdx, "00")), GetLocaleString(IDLingua, "str" & 1079), GetLocaleString(IDLingua, "str" & 1053))
                        End If
                    End If

                    ' The key joins area n and AreaComune's number: common area 5 under area 2
                    ' gives A0205.
                    NodeChiave = "A" & VB6.Format(nodeIdx, "00") & VB6.Format(AreaComune.Numero, "00")

                    If Not subNode Is Nothing Then
                        tvwNode = FindNode(subNode.Nodes, NodeChiave, True)

                        ' The node is added only when absent, so repeated calls do not duplicate
                        ' it.
                        If tvwNode Is Nothing Then subNode.Nodes.Add(NodeChiave, AreaComune.IDChar & VB6.Format(AreaComune.Numero, "00") & ": " & AreaComune.Nome, 26)
                    End If

                    For i = 1 To NMAX_PARTIZIONI

                        mask = System.Math.Pow(2, (i - 1))

                        ' Partition i uses bit i-1 of PartAreaCom, so partition 3 tests the value
                        ' 4.
                        If (AreaComune.PartAreaCom And mask) = mask Then ' Questa area ha come area comune la partizione X

                            tvwNode = FindNode(tvwCorr.Nodes, "P" & VB6.Format(i, "00"), True)

                            If Not tvwNode Is Nothing Then
                                'Aggiungo la partizione solo se appartiene all'allarme selezionato
                                If tvwNode.Parent.Parent.Name = "A" & VB6.Format(nodeIdx, "00") Then
                                    ' Partition nodes are searched across the whole tree, so the
                                    ' grandparent check keeps additions to partitions under area
                                    ' n. Partition 3, area 2 and common area 5 give key A030205.
                                    tvwNode.Nodes.Add(("A" & VB6.Format(i, "00") & VB6.Format(nodeIdx, "00") & VB6.Format(AreaComune.Numero, "00")), AreaComune.IDChar & VB6.Format(AreaComune.Numero, "00") & ": " & AreaComune.Nome, 26)
                                End If
                            End If

                        End If
                    Next

                Else
                    ' With the dependency bit clear, any entries this area left under area n are
                    ' taken out.
                    tvwNode = Nothing

                    If AreaComune.PartAreaCom <> 0 Then

                        ' This loop counts from 0, so partition i+1 uses bit i, and the keys match
                        ' those built when adding.
                        For i = 0 To NMAX_PARTIZIONI - 1

                            mask = System.Math.Pow(2, (i))

                            If (AreaComune.PartAreaCom And mask) = mask Then

                                tvwNode = FindNode(tvwCorr.Nodes, "A" & VB6.Format(i + 1, "00") & VB6.Format(nodeIdx, "00") & VB6.Format(AreaComune.Numero, "00"), True)

                                If Not tvwNode Is Nothing Then
                                    tvwNode.Remove()
                                    ' A bit is cleared only when its node was found and removed.
                                    AreaComune.PartAreaCom = AreaComune.PartAreaCom And Not CLng(System.Math.Pow(2, (i)))
                                End If

                            End If
                        Next

                    End If

                    ' Finally the area's own entry under area n is removed, with the same key
                    ' built when adding.
                    RemoveNodeByKey(tvwCorr, "A" & VB6.Format(nodeIdx, "00") & VB6.Format(AreaComune.Numero, "00"))

                End If

            End If
        Next

    End Sub


End Class
