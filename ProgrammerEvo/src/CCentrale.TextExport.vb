' Writes the whole panel configuration to an INI-style text file and finds free CLinea entries for
' a partition. Esporta first writes header keys under strSezione through
' WritePrivateProfileString, then calls Esporta(mNomeExpFile) on every object of each collection
' in a fixed order, so every writer shares the same target file. After each object it advances a
' progress monitor and pumps window messages. Panels of family 1 also export mDialler and mModPro.
' Nuovo is set when export starts and mModificato is cleared only after the last collection is
' written. PrimaLineaDisponibile scans mLinee against one partition's area and bit mask.
Imports Microsoft.VisualBasic.PowerPacks

Imports System.Runtime.Remoting
Imports Pelromex.Utils
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6

Partial Friend Class CCentrale

#Region "Dichiarazioni delle Variabili Private"

#End Region

#Region "Funzioni di Gestione"

    ''' <summary>
    ''' Returns the first CLinea in mLinee, in collection order, that is defined, assigned, in the
    ''' same Area as CorrPartizione, numbered no higher than NMAX_LINEE and not yet holding that
    ''' partition's bit. CorrPartizione is only read, even though it is passed ByRef.
    ''' </summary>
    Public Function PrimaLineaDisponibile(ByRef CorrPartizione As CPartizione) As CLinea
        Dim Linea As CLinea
        Dim res As CLinea

        ' Stays Nothing when mLinee is empty or no entry passes every test, so callers must check
        ' for Nothing.
        res = Nothing
        For Each Linea In mLinee
            If Linea.Definita Then
                If Linea.Assegnata Then
                    If Linea.Area = CorrPartizione.Area And Linea.Numero <= NMAX_LINEE Then
                        ' Partition Numero n maps to bit n-1 of Linea.Partizione. For partition 3
                        ' the mask is 4: Partizione 5 (binary 101) And 4 gives 4, which equals the
                        ' mask, so the entry is skipped; Partizione 3 And 4 gives 0, so that entry
                        ' is returned.
                        If Not (Linea.Partizione And (2 ^ (CorrPartizione.Numero - 1))) = 2 ^ (CorrPartizione.Numero - 1) Then
                            res = Linea
                            Exit For
                        End If
                    End If
                End If
            End If
        Next Linea
        PrimaLineaDisponibile = res

    End Function

    ''' <summary>
    ''' The progress Maximum comes from the NMAX constants, not from the actual collection counts,
    ''' so the bar only reaches its end when every collection is filled to its limit. Value goes up
    ''' by one per exported object, plus one for the header and one for mProgrammatoreOrario.
    ''' </summary>
    Public Sub Esporta(ByRef progressMonitor As ProgressMonitor)
        Dim num_step As Integer

        ' Set before any write, so it stays True even if an exporter throws partway through.
        Nuovo = True

        num_step = 0
        With progressMonitor
            .Maximum = NMAX_AREE + NMAX_PARTIZIONI + NMAX_LINEE + NMAX_MODULI_INPUT + NMAX_MODULI_OUTPUT + NMAX_TASTIERE + NMAX_INSERITORI + NMAX_AUDIO + _
            NMAX_UTENTI + NMAX_FESTE + NMAX_AZIONI * NMAX_AREE + NMAX_CANALI + NMAX_CONN + 5 + 10 + NMAX_CHIAVI_EL + NMAX_SERIALS

            ' The same family test guards the dialler and mModPro export further down, so the
            ' extra steps budgeted here match the extra objects written there.
            If GetFamigliaCentrale(ModelloCentrale) = 1 Then
                .Maximum += 2 * NMAX_MPE + (NMAX_CANALI + NMAX_CONN) * (NMAX_MPE - 1)
            End If

        End With

        ' Each key name is fetched from the localized string table with IDLingua. The same data
        ' exported under a different language therefore gets different key names in the file. Only
        ' the keys at 61 and 64 to 66 build their names differently.
        Cursor.Current = Cursors.WaitCursor
        WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & 1111), Trim$(mPanel.Nome), mNomeExpFile)
        WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & 1115), Trim$(mPanel.Descrizione), mNomeExpFile)
        WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & 1112), Trim$(mPanel.Indirizzo), mNomeExpFile)
        WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & 1113), Trim$(mPanel.Città), mNomeExpFile)
        WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & 1114), Trim$(mPanel.TelCliente), mNomeExpFile)
        WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & 1116), Trim$(mPanel.TelCentrale), mNomeExpFile)
        WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & 1817), GetModelloCentraleString(ModelloCentrale), mNomeExpFile)
        ' Unlike the other header entries, this key is a fixed literal and its value is always the
        ' text of False, whatever the language.
        WritePrivateProfileString(strSezione, "Falso :", CStr(False), mNomeExpFile) ' scheda NON ESISTENTE
        WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & 1117), Trim$(mPanel.FirmWare), mNomeExpFile)
        ' The timestamp puts the day first and uses a two-digit year.
        WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & 1118), VB6.Format(Now, "DD/MM/YY hh:mm:ss"), mNomeExpFile)
        ' Masking with 127 keeps only the low seven bits; for example, a stored 130 is written as
        ' 2.
        WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & 5075) + " :", CStr(mPanel.SchedaRTC And 127), mNomeExpFile)
        WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & 1629) + " :", CStr(mPanel.Opzioni), mNomeExpFile)
        WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & 5073) + " :", CStr(mPanel.mSuoni), mNomeExpFile)
        ' The whole header block counts as a single progress step.
        num_step += 1
        Cursor.Current = Cursors.Default
        progressMonitor.Value = num_step
        progressMonitor.Text = GetLocaleString(IDLingua, "str" & 8008) & " ..."



        ' Every collection loop below follows the same pattern: a wait cursor while one object
        ' writes itself, then the default cursor, one progress step and a label with the object's
        ' number. DoEvents keeps the window repainting during a long export, but it also lets
        ' queued user input run before the export ends.
        For Each LclArea In mAree
            Cursor.Current = Cursors.WaitCursor
            LclArea.Esporta(mNomeExpFile)
            num_step += 1
            Cursor.Current = Cursors.Default
            progressMonitor.Value = num_step
            ' ToString("00") pads the number to two digits, so area 7 is shown as "07".
            progressMonitor.Text = GetLocaleString(IDLingua, "str" & 8020) & " " & LclArea.Numero.ToString("00") & " ..."
            System.Windows.Forms.Application.DoEvents()
        Next LclArea

        ' Partitions are written after areas and before CLinea entries. The order of sections in
        ' the file follows the order of these loops.
        For Each CorrPartizione As CPartizione In mPartizioni
            Cursor.Current = Cursors.WaitCursor
            CorrPartizione.Esporta(mNomeExpFile)
            num_step += 1
            Cursor.Current = Cursors.Default
            progressMonitor.Value = num_step
            progressMonitor.Text = GetLocaleString(IDLingua, "str" & 8021) & " " & CorrPartizione.Numero.ToString("00") & " ..."
            System.Windows.Forms.Application.DoEvents()
        Next CorrPartizione

        For Each LclLinea In mLinee
            Cursor.Current = Cursors.WaitCursor
            LclLinea.Esporta(mNomeExpFile)
            num_step += 1
            Cursor.Current = Cursors.Default
            progressMonitor.Value = num_step
            'UPGRADE_WARNING: Formato New viene gestito in modo diverso in Visual Basic .NET. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="2EED02CB-5C0E-4DC1-AE94-4FAA3A30F51A"'
            progressMonitor.Text = GetLocaleString(IDLingua, "str" & 8022) & " " & VB6.Format(LclLinea.Numero, "00") & " ..."
            System.Windows.Forms.Application.DoEvents()
        Next LclLinea

        For Each LclUscita In mUscite
            Cursor.Current = Cursors.WaitCursor
            LclUscita.Esporta(mNomeExpFile)
            num_step += 1
            Cursor.Current = Cursors.Default
            progressMonitor.Value = num_step
            'UPGRADE_WARNING: Formato New viene gestito in modo diverso in Visual Basic .NET. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local
            progressMonitor.Text = GetLocaleString(IDLingua, "str" & 8023) & " " & VB6.Format(LclUscita.Numero, "00") & " ..."
            System.Windows.Forms.Application.DoEvents()
        Next LclUscita

        For Each LclModuloIN In mModuliInput
            Cursor.Current = Cursors.WaitCursor
            LclModuloIN.Esporta(mNomeExpFile)
            num_step += 1
            Cursor.Current = Cursors.Default
            progressMonitor.Value = num_step
            'UPGRADE_WARNING: Formato New viene gestito in modo diverso in Visual Basic .NET. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local
            progressMonitor.Text = GetLocaleString(IDLingua, "str" & 8024) & " " & VB6.Format(LclModuloIN.Numero, "00") & " ..."
            System.Windows.Forms.Application.DoEvents()
        Next LclModuloIN

        For Each LclModuloOUT In mModuliOutput
            Cursor.Current = Cursors.WaitCursor
            LclModuloOUT.Esporta(mNomeExpFile)
            num_step += 1
            Cursor.Current = Cursors.Default
            progressMonitor.Value = num_step
            'UPGRADE_WARNING: Formato New viene gestito in modo diverso in Visual Basic .NET. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local
            progressMonitor.Text = GetLocaleString(IDLingua, "str" & 8025) & " " & VB6.Format(LclModuloOUT.Numero, "00") & " ..."
            System.Windows.Forms.Application.DoEvents()
        Next LclModuloOUT

        For Each LclTastiera In mTastiere
            Cursor.Current = Cursors.WaitCursor
            LclTastiera.Esporta(mNomeExpFile)
            num_step += 1
            Cursor.Current = Cursors.Default
            progressMonitor.Value = num_step
            'UPGRADE_WARNING: Formato New viene gestito in modo diverso in Visual Basic .NET. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local
            progressMonitor.Text = GetLocaleString(IDLingua, "str" & 8026) & " " & VB6.Format(LclTastiera.Numero, "00") & " ..."
            System.Windows.Forms.Application.DoEvents()
        Next LclTastiera

        For Each LclInseritore In mInseritori
            Cursor.Current = Cursors.WaitCursor
            LclInseritore.Esporta(mNomeExpFile)
            num_step += 1
            Cursor.Current = Cursors.Default
            progressMonitor.Value = num_step
            'UPGRADE_WARNING: Formato New viene gestito in modo diverso in Visual Basic .NET. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local
            progressMonitor.Text = GetLocaleString(IDLingua, "str" & 8027) & " " & VB6.Format(LclInseritore.Numero, "00") & " ..."
            System.Windows.Forms.Application.DoEvents()
        Next LclInseritore

        For Each LclModuloAudio In mModuliAudio
            Cursor.Current = Cursors.WaitCursor
            LclModuloAudio.Esporta(mNomeExpFile)
            num_step += 1
            Cursor.Current = Cursors.Default
            progressMonitor.Value = num_step
            'UPGRADE_WARNING: Formato New viene gestito in modo diverso in Visual Basic .NET. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local
            progressMonitor.Text = GetLocaleString(IDLingua, "str" & 8028) & " " & VB6.Format(LclModuloAudio.Numero, "00") & " ..."
            System.Windows.Forms.Application.DoEvents()
        Next LclModuloAudio

        ' Users are labelled by Nome instead of a padded number.
        For Each LclUtente In mUtenti
            Cursor.Current = Cursors.WaitCursor
            LclUtente.Esporta(mNomeExpFile)
            num_step += 1
            Cursor.Current = Cursors.Default
            progressMonitor.Value = num_step
            progressMonitor.Text = GetLocaleString(IDLingua, "str" & 8029) & " " & LclUtente.Nome & " ..."
            System.Windows.Forms.Application.DoEvents()
        Next LclUtente

        Cursor.Current = Cursors.WaitCursor
        ' There is a single time-programmer object, so it takes exactly one step, and no DoEvents
        ' call follows it.
        mProgrammatoreOrario.Esporta(mNomeExpFile)
        num_step += 1
        Cursor.Current = Cursors.Default
        progressMonitor.Value = num_step
        progressMonitor.Text = GetLocaleString(IDLingua, "str" & 8030) & " ..."

        For Each LclFesta In mFeste
            Cursor.Current = Cursors.WaitCursor
            LclFesta.Esporta(mNomeExpFile)
            num_step += 1
            Cursor.Current = Cursors.Default
            progressMonitor.Value = num_step
            'UPGRADE_WARNING: Formato New viene gestito in modo diverso in Visual Basic .NET. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local
            progressMonitor.Text = GetLocaleString(IDLingua, "str" & 8031) & " " & VB6.Format(LclFesta.Numero, "00") & " ..."
            System.Windows.Forms.Application.DoEvents()
        Next LclFesta

        ' Maximum budgets NMAX_AZIONI * NMAX_AREE steps for this collection, one per area and
        ' action slot.
        For Each LclAzione In mAzioni
            Cursor.Current = Cursors.WaitCursor
            LclAzione.Esporta(mNomeExpFile)
            num_step += 1
            Cursor.Current = Cursors.Default
            progressMonitor.Value = num_step
            'UPGRADE_WARNING: Formato New viene gestito in modo diverso in Visual Basic .NET. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local
            progressMonitor.Text = GetLocaleString(IDLingua, "str" & 8032) & " " & VB6.Format(LclAzione.Numero, "00") & " ..."
            System.Windows.Forms.Application.DoEvents()
        Next LclAzione

        ' Only family 1 panels write the dialler and the mModPro modules. Other families skip
        ' both, and their Maximum has no room reserved for them.
        If GetFamigliaCentrale(ModelloCentrale) = 1 Then

            Cursor.Current = Cursors.WaitCursor
            mDialler.Esporta(mNomeExpFile)
            num_step += 1
            Cursor.Current = Cursors.Default
            progressMonitor.Value = num_step
            progressMonitor.Text = GetLocaleString(IDLingua, "str" & 8034) & " ..."

            For Each LclModuloEsterno In mModPro
                Cursor.Current = Cursors.WaitCursor
                LclModuloEsterno.Esporta(mNomeExpFile)
                num_step += 1
                Cursor.Current = Cursors.Default
                progressMonitor.Value = num_step
                ' This label adds " N." before the padded module number, unlike the other
                ' collection labels.
                progressMonitor.Text = GetLocaleString(IDLingua, "str" & 8036) & " N." & LclModuloEsterno.Numero.ToString("00") & " ..."
                System.Windows.Forms.Application.DoEvents()
            Next LclModuloEsterno

        End If

        ' Tags and serial entries are exported for every panel family, after the family-specific
        ' block.
        For Each lclTag In mTags
            Cursor.Current = Cursors.WaitCursor
            lclTag.Esporta(mNomeExpFile)
            num_step += 1
            Cursor.Current = Cursors.Default
            progressMonitor.Value = num_step
            progressMonitor.Text = GetLocaleString(IDLingua, "str" & 8037) & " " & VB6.Format(lclTag.Numero, "00") & " ..."
            System.Windows.Forms.Application.DoEvents()
        Next lclTag

        For Each lclserials In mSerials
            Cursor.Current = Cursors.WaitCursor
            lclserials.Esporta(mNomeExpFile)
            num_step += 1
            Cursor.Current = Cursors.Default
            progressMonitor.Value = num_step
            progressMonitor.Text = GetLocaleString(IDLingua, "str" & 8038) & " " & VB6.Format(lclserials.Numero, "00") & " ..."
            System.Windows.Forms.Application.DoEvents()
        Next lclserials

        ' Reached only if every exporter above returns without throwing. An exception leaves
        ' mModificato unchanged, even though part of the file may already be written.
        mModificato = False

    End Sub

#End Region

End Class
