Imports Pelromex.Utils
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6

Partial Friend Class CCentrale

    ''' <summary>
    ''' Holiday states read back by CCentrale.PanelReadDialler: a used slot and an unused one (day 255).
    ''' </summary>
    Private Const Presente As Byte = 1
    ''' <summary>
    ''' The day field of each holiday is compared with these two values when the panel's dialler
    ''' data is read back.
    ''' </summary>
    Private Const FuoriRange As Byte = 0

    ''' <summary>
    ''' The channels of external module modulo (a CT-BUS dialler), or Nothing.
    ''' </summary>
    Default Public ReadOnly Property Item(ByVal modulo As Integer) As Collection
        Get
            Return Canali(modulo)
        End Get
    End Property
    ''' <summary>
    ''' Espansioni returns the same Canali entry as the default Item property, so obj(n) and
    ''' obj.Espansioni(n) give the same collection.
    ''' </summary>
    Public ReadOnly Property Espansioni(ByVal modulo As Integer) As Collection
        Get
            Return Canali(modulo)
        End Get
    End Property

    ''' <summary>
    ''' Writes the .dat file that Carica reads (NomeFile, or datFile when given): format byte 245,
    ''' the programmer record at 2, the panel record at 217, then from 432 every object's record.
    ''' When XNode is set, the CENTRALE element and its sections are built under it as well.
    ''' </summary>
    Public Sub Salva(ByRef progressMonitor As ProgressMonitor, Optional ByVal datFile As String = "")
        Dim FileNumber As Integer
        Dim posizione As Integer
        ' An empty datFile selects mNomeFile. Only that case later clears the new and modified
        ' flags, so saving a copy to another path leaves the document still marked as unsaved.
        Dim nomeFile As String = IIf(datFile = "", mNomeFile, datFile)
        Dim xx As Xml.XmlNode

        Cursor.Current = Cursors.WaitCursor
        ' The old file is deleted first because FileOpen in Binary mode does not truncate. A
        ' shorter save would otherwise leave the previous file's bytes at the end.
        If IO.File.Exists(nomeFile) Then IO.File.Delete(nomeFile)
        FileNumber = FreeFile()
        FileOpen(FileNumber, nomeFile, OpenMode.Binary)
        ' In Binary mode the FilePut position is a 1-based byte offset, so the format marker is
        ' the very first byte and the programmer record starts right after it.
        FilePut(FileNumber, CByte(EVO_FILE_STR), 1)

        mProgrammer.IDChar = "V"
        ' The stored programmer version is the running assembly's own version, so each file
        ' records the release of this tool that wrote it.
        mProgrammer.VersioneProgrammer = System.Reflection.Assembly.GetExecutingAssembly.GetName.Version
        mProgrammer.ModelloCentrale = ModelloCentrale
        ' A panel version of 0.0 is written when none is known.
        If mProgrammer.VersioneCentrale Is Nothing Then mProgrammer.VersioneCentrale = New Version(0, 0)
        mProgrammer.NumeroSeriale = SerialeCentrale
        Dim lclRkProgrammer As New rkProgrammer
        lclRkProgrammer.init(mProgrammer)
        ' The fixed offsets give the programmer record 215 bytes (2 to 216) and the panel record
        ' 215 bytes (217 to 431). Carica expects the object records to begin at 432.
        FilePut(FileNumber, lclRkProgrammer, 2)
        Dim lclRkPanel As New rkPanel
        lclRkPanel.init(mPanel)
        FilePut(FileNumber, lclRkPanel, 217)
        posizione = 432

        ' Each object in each collection is one step. The extra steps cover the single objects
        ' saved after the loops.
        progressMonitor.Maximum = mAree.Count + mPartizioni.Count + mLinee.Count + mUscite.Count + mModuliInput.Count + mModuliOutput.Count +
            mTastiere.Count + mInseritori.Count + mModuliAudio.Count + mUtenti.Count + mFeste.Count + mAzioni.Count + mModPro.Count + mTags.Count + mSerials.Count + 3
        progressMonitor.Value = 0

        ' The binary records and the XML nodes are built in the same pass. Each Salva writes its
        ' record at posizione and also places its element under the section node it is given.
        SaveXml(xmlParentNode)
        xx = AreeXml(xmlParentNode)
        For Each LclArea In mAree
            ' Salva returns the number of bytes it wrote, and that number moves posizione to the
            ' next free byte. For example, if the first area writes 40 bytes from 432, the next
            ' record starts at 472.
            posizione += LclArea.Salva(FileNumber, posizione, xx) : progressMonitor.Value += 1
        Next
        xx = PartizioniXml(xmlParentNode)
        For Each p As CPartizione In mPartizioni
            posizione += p.Salva(FileNumber, posizione, xx) : progressMonitor.Value += 1
        Next
        xx = LineeXml(xmlParentNode)
        For Each LclLinea In mLinee
            posizione += LclLinea.Salva(FileNumber, posizione, xx) : progressMonitor.Value += 1
        Next
        xx = UsciteXml(xmlParentNode)
        For Each LclUscita In mUscite
            posizione += LclUscita.Salva(FileNumber, posizione, xx) : progressMonitor.Value += 1
        Next
        xx = ModuliInXml(xmlParentNode)
        For Each LclModuloIN In mModuliInput
            posizione += LclModuloIN.Salva(FileNumber, posizione, xx) : progressMonitor.Value += 1
        Next
        xx = ModuliOutXml(xmlParentNode)
        For Each LclModuloOUT In mModuliOutput
            posizione += LclModuloOUT.Salva(FileNumber, posizione, xx) : progressMonitor.Value += 1
        Next
        xx = TastiereXml(xmlParentNode)
        For Each LclTastiera In mTastiere
            posizione += LclTastiera.Salva(FileNumber, posizione, xx) : progressMonitor.Value += 1
        Next
        xx = InseritoriXml(xmlParentNode)
        For Each LclInseritore In mInseritori
            posizione += LclInseritore.Salva(FileNumber, posizione, xx) : progressMonitor.Value += 1
        Next
        xx = ModuliAudioXml(xmlParentNode)
        For Each LclModuloAudio In mModuliAudio
            posizione += LclModuloAudio.Salva(FileNumber, posizione, xx) : progressMonitor.Value += 1
        Next
        ' Ordinary users go under UTENTI, the master and the installer under UTENTIS, the two
        ' sections CaricaXml reads.
        Dim xUtenti As Xml.XmlNode = Nothing
        If xmlParentNode IsNot Nothing Then
            ' UTENTI is appended to xmlNode, the same element the schedule uses below. The special
            ' users' section comes from UtentiXml instead.
            xUtenti = xmlNode.AppendChild(xmlNode.OwnerDocument.CreateElement("UTENTI"))
        End If
        xx = UtentiXml(xmlParentNode)
        For Each LclUtente In mUtenti
            ' IIf picks the section by number. Users up to NMAX_UTENTI go under UTENTI, and any
            ' numbered above it go under the UtentiXml section.
            posizione += LclUtente.Salva(FileNumber, posizione, IIf(LclUtente.Numero > NMAX_UTENTI, xx, xUtenti)) : progressMonitor.Value += 1
        Next
        ' SaveXml makes the PROGORARIO element itself, with the fields under it as CaricaXml reads them.
        mProgrammatoreOrario.XNode = If(xmlParentNode Is Nothing, Nothing, xmlNode)
        posizione += mProgrammatoreOrario.Salva(FileNumber, posizione, mProgrammatoreOrario.XNode) : progressMonitor.Value += 1
        xx = FesteXML(xmlParentNode)
        For Each LclFesta In mFeste
            ' For holidays, actions, tags and serials, XNode is also set on the object before
            ' Salva. The other loops only pass the node.
            LclFesta.XNode = xx
            posizione += LclFesta.Salva(FileNumber, posizione, xx) : progressMonitor.Value += 1
        Next
        xx = AzioniXML(xmlParentNode)
        For Each LclAzione In mAzioni
            LclAzione.XNode = xx
            posizione += LclAzione.Salva(FileNumber, posizione, xx) : progressMonitor.Value += 1
        Next
        ' The modules come before the panel dialler; a CT-BUS module writes its own dialler,
        ' channels and connections after its record.
        xx = ModuliEsterniXml(xmlParentNode)
        For Each LclModuloEsterno In mModPro
            posizione += LclModuloEsterno.Salva(FileNumber, posizione, xx) : progressMonitor.Value += 1
        Next
        mDialler.XNode = DiallersXML(xmlParentNode)
        ' The panel dialler's number is set to 255 on every save, whatever it held, just before
        ' its record is written.
        mDialler.Numero = 255
        posizione += mDialler.Salva(FileNumber, posizione, mDialler.XNode) : progressMonitor.Value += 1
        xx = TagsXML(xmlParentNode)
        For Each lclTag In mTags
            lclTag.XNode = xx
            posizione += lclTag.Salva(FileNumber, posizione, xx) : progressMonitor.Value += 1
        Next
        xx = SerialsXML(xmlParentNode)
        For Each lclserials In mSerials
            lclserials.XNode = xx
            posizione += lclserials.Salva(FileNumber, posizione, xx) : progressMonitor.Value += 1
        Next

        FileClose(FileNumber)
        ' The flags are cleared only when the document's own file was written.
        If datFile = "" Then
            Nuovo = False
            mModificato = False
        End If
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' File > Import from NomeExpFile: a .xml file through CaricaXml; otherwise the .txt written by
    ''' Esporta: the model from the panel section, a new structure for it, then each object reads
    ''' its own section.
    ''' </summary>
    Public Sub Importa(ByRef progressMonitor As ProgressMonitor)
        Dim testo As String = ""
        Dim m As Integer

        Nuovo = True
        ' The extension is lower-cased, so ".XML" also goes to CaricaXml. Exit Sub skips the final
        ' mModificato assignment, so an XML import leaves that flag as CaricaXml leaves it, while
        ' Nuovo is already True.
        If LCase(IO.Path.GetExtension(mNomeExpFile)) = ".xml" Then
            CaricaXml(progressMonitor, mNomeExpFile)
            Exit Sub
        End If

        ' The keys are localized strings for the current IDLingua. They match only a file exported
        ' under the same language.
        GetPrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & 1817), "", testo, 0, mNomeExpFile)
        ' Every byte value is tried as a model until its name equals the stored text. If nothing
        ' matches, ModelloCentrale keeps its previous value.
        For m = 0 To 255
            If GetModelloCentraleString(CType(m, PanelModel)) = testo Then
                ModelloCentrale = CByte(m)
                Exit For
            End If
        Next
        ' The model must be set and the structure rebuilt before any object imports, because the
        ' objects below are the ones CreaStruttura creates for that model.
        AggiornaModello(ModelloCentrale)
        CreaStruttura()

        GetPrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & 1111), "", mPanel.Nome, 0, mNomeExpFile)
        GetPrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & 1115), "", mPanel.Descrizione, 0, mNomeExpFile)
        GetPrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & 1112), "", mPanel.Indirizzo, 0, mNomeExpFile)
        GetPrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & 1113), "", mPanel.Città, 0, mNomeExpFile)
        GetPrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & 1114), "", mPanel.TelCliente, 0, mNomeExpFile)
        GetPrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & 1116), "", mPanel.TelCentrale, 0, mNomeExpFile)
        GetPrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & 1117), "", mPanel.FirmWare, 0, mNomeExpFile)
        GetPrivateProfileString(strSezione, "Falso :", CStr(False), Falso.Value, 0, mNomeExpFile)
        ' The current values are passed as defaults, so a missing key leaves the existing setting
        ' unchanged.
        mPanel.SchedaRTC = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, "str" & 5075) + " :", mPanel.SchedaRTC, mNomeExpFile)
        mPanel.Opzioni = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, "str" & 1629) + " :", mPanel.Opzioni, mNomeExpFile)
        mPanel.mSuoni = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, "str" & 5073) + " :", mPanel.mSuoni, mNomeExpFile)

        ' The programmable modules are left out here. They are imported separately, and only for
        ' DEFENDER panels. The schedule, dialler and modules add no progress steps.
        Dim elenchi() As Collection = {mAree, mPartizioni, mLinee, mUscite, mModuliInput, mModuliOutput, mTastiere, mInseritori, mModuliAudio, mUtenti, mFeste, mAzioni, mTags, mSerials}
        progressMonitor.Maximum = 0
        For Each elenco As Collection In elenchi
            progressMonitor.Maximum += elenco.Count
        Next
        progressMonitor.Value = 0
        For Each elenco As Collection In elenchi
            For Each oggetto As Object In elenco
                ' Reading Numero sets the object's INI section.
                m = oggetto.Numero
                ' oggetto is typed Object, so Numero and Importa are resolved at run time. Every
                ' item in these collections must expose both members.
                oggetto.Importa(mNomeExpFile)
                progressMonitor.Value += 1
            Next
        Next
        mProgrammatoreOrario.Importa(mNomeExpFile)
        If GetFamigliaCentrale(ModelloCentrale) = PanelFamily.DEFENDER Then
            mDialler.Importa(mNomeExpFile)
            For Each LclModuloEsterno In mModPro
                ' As in the loop above, Numero is read before Importa so that the module's section
                ' is set first.
                m = LclModuloEsterno.Numero
                LclModuloEsterno.Importa(mNomeExpFile)
            Next
        End If
        ' A .txt import always leaves the document marked as modified, so it must be saved to
        ' create a .dat file.
        mModificato = True
    End Sub

    ''' <summary>
    ''' Files of older releases may hold gaps (255) inside a user's partition lists. Each list ends
    ''' at its first 255, so the entries after a gap are moved up, keeping their order.
    ''' </summary>
    Private Sub Verifica_Partizioni_Utente()
        For Each u As CUtente In mUtenti
            Dim i As Integer, n As Integer
            For lista As Integer = 0 To 2
                n = 1
                For i = 1 To NMAX_PARTIZIONI_PROTOCOLLO
                    ' Choose is 1-based, hence lista + 1. It evaluates all three array reads every
                    ' time, not just the chosen one.
                    Dim p As Byte = Choose(lista + 1, u.Partizioni(i), u.PartizioniDisinseribili(i), u.OrdinePartizioni(i))
                    If p <> 255 Then
                        Select Case lista
                            ' n never exceeds i, so writing at n never overwrites an entry that
                            ' has not been read yet.
                            Case 0 : u.Partizioni(n) = p
                            Case 1 : u.PartizioniDisinseribili(n) = p
                            Case 2 : u.OrdinePartizioni(n) = p
                        End Select
                        n += 1
                    End If
                Next
                ' The slots after the last kept entry are refilled with 255. With four slots
                ' holding 3, 255, 5, 255, the list becomes 3, 5, 255, 255.
                For i = n To NMAX_PARTIZIONI_PROTOCOLLO
                    Select Case lista
                        Case 0 : u.Partizioni(i) = 255
                        Case 1 : u.PartizioniDisinseribili(i) = 255
                        Case 2 : u.OrdinePartizioni(i) = 255
                    End Select
                Next
            Next
        Next
    End Sub

End Class
