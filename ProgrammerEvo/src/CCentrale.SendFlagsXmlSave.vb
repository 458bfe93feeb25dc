' Marks the whole panel configuration for sending, or clears those marks, and builds the top-level
' XML elements used when saving it. SetToBeSent walks the flag arrays, the object collections and
' the nested modules, and gives each send flag the same value. SaveXml creates the CENTRALE
' element, keeps it in the shared xmlNode field, writes the model and CRC children, and then
' passes the element to mPanel. Each section helper appends an empty named element under that
' shared xmlNode rather than under the node it receives, so it relies on SaveXml having set
' xmlNode first in the same document.
Imports Microsoft.VisualBasic.ApplicationServices
Imports System.Text
Imports System.Security.Cryptography
Imports System.Threading.Thread
Imports System.Xml


Partial Friend Class CCentrale
    'strutture Programmazione Centrale
    'per sapere se devo salvare o meno la centrale
    'PRGEVOCE64 INIZIO
    'PRGEVOCE64 FINE
    'serve a programmare del tutto la centrale, escluso Serials e Tags che vengono gestiti a parte
    Public Sub SetToBeSent(ByVal True_False As Boolean)
        ' Indices 0 through 18 make nineteen name flags, so ToBeSent_Nomi must hold at least 19
        ' elements or an IndexOutOfRangeException is raised.
        For a As Integer = 0 To 18
            ToBeSent_Nomi(a) = True_False
        Next
        ToBeSent_ENABLE_ADMIN = True_False
        ToBeSent_Festivita = True_False
        ToBeSent_StatoLinee = True_False
        ToBeSent_Serials = True_False
        ToBeSent_Tags = True_False
        ' ReDim without Preserve allocates a new 11-element array (indices 0 to 10) and discards
        ' the old values, and the loop below then fills every slot.
        ReDim ToBeSent_Modules(10)
        For a As Integer = 0 To 10
            ToBeSent_Modules(a) = True_False
        Next
        ' x is typed Object, so ToBeSend is resolved at run time on each item, and every element
        ' of these collections must expose that member or the call fails.
        Dim x As Object
        For Each x In mAree : x.ToBeSend = True_False : Next
        For Each x In mPartizioni : x.ToBeSend = True_False : Next
        For Each x In mTastiere : x.ToBeSend = True_False : Next
        For Each x In mModuliInput : x.ToBeSend = True_False : Next
        For Each x In mModuliOutput : x.ToBeSend = True_False : Next
        For Each x In mLinee : x.ToBeSend = True_False : Next
        For Each x In mUscite : x.ToBeSend = True_False : Next
        For Each x In mUtenti : x.ToBeSend = True_False : Next
        For Each x In mCanali : x.ToBeSend = True_False : Next
        For Each x In mConnessioni : x.ToBeSend = True_False : Next
        For Each x In mAzioni : x.ToBeSend = True_False : Next

        mProgrammatoreOrario.ToBeSend = True_False
        Me.ToBeSend = True_False
        mDialler.ToBeSend = True_False
        ' Only clearing resets mModificato; SetToBeSent(True) leaves the modified state as it was,
        ' while SetToBeSent(False) leaves nothing pending and nothing marked modified.
        If Not True_False Then mModificato = False
        'PRGEVOCE64 INIZIO 
        For Each x In mModPro
            ' The same late-bound x is reused here, but the member set on these modules is
            ' ToBeSent, not ToBeSend.
            x.ToBeSent = True_False
            'PRGEVOCE64 INIZIO - R 2.03.003
            If x.isCombinatore Then
                ' The assignment from Object converts x to CCTBUS at run time, and it is reached
                ' only when isCombinatore is true. Only name flags 4 and 5 of the communicator are
                ' changed.
                Dim comb As CCTBUS = x
                comb.TobeSent_Nomi(4) = True_False
                comb.TobeSent_Nomi(5) = True_False
                ' These channels and connections belong to the communicator and are flagged here,
                ' apart from the mCanali and mConnessioni loops above.
                For Each canale As CCanale In comb.Canali
                    canale.ToBeSend = True_False
                Next
                For Each connessione As CConnessione In comb.Connessioni
                    connessione.ToBeSend = True_False
                Next
            End If
            'PRGEVOCE64 FINE - R 2.03.003
            'PRGEVOCE64 INIZIO
            If x.Tipo = modCE64.MPEType.MOD_WL Then
                ' Entered only for modules whose Tipo is MOD_WL, which are converted to CModuloWL
                ' for the device and virtual-module lists.
                Dim Moduli As CModuloWL = x
                'Use the Devices property to retrieve the collection of devices
                For Each Device As CWLDevice In Moduli.GetDevices("s")
                    Device.ToBeSent = True_False
                Next
                For Each Device As CWLDevice In Moduli.GetDevices("u")
                    Device.ToBeSent = True_False
                Next
                For Each Device As CWLDevice In Moduli.GetDevices("t")
                    Device.ToBeSent = True_False
                Next
                For Each Device As CWLDevice In Moduli.GetDevices("k")
                    Device.ToBeSent = True_False
                Next
                ' Virtual modules come from two lists, indexed 0 and 1, and both are flagged.
                For Each VirtModule As CModuloVirtuale In Moduli.GetVirtModules(0)
                    VirtModule.ToBeSent = True_False
                Next
                For Each VirtModule As CModuloVirtuale In Moduli.GetVirtModules(1)
                    VirtModule.ToBeSent = True_False
                Next
            End If
            'PRGEVOCE64 FINE
        Next
        'PRGEVOCE64 FINE
    End Sub


    ''' <summary>
    ''' DumpCRC is called on CodiceCRC before encoding. Base64 turns n bytes into 4*ceil(n/3)
    ''' characters, so 2 bytes become 4 characters and 4 bytes become 8.
    ''' </summary>
    Private Function getPrintableCRCString() As String
        DumpCRC(CodiceCRC)
        getPrintableCRCString = System.Convert.ToBase64String(CodiceCRC)
    End Function

    ''' <summary>
    ''' Returns with nothing written, and xmlNode unchanged, when no parent is given. The new
    ''' element has an empty namespace, and its children come in the order MODELLO, CRC, then what
    ''' mPanel adds.
    ''' </summary>
    Private Sub SaveXml(ByVal xmlParentNode As Xml.XmlNode)
        If xmlParentNode Is Nothing Then Exit Sub

        ' Overwrites the shared xmlNode field, which every section helper below uses as its
        ' attachment point.
        xmlNode = xmlParentNode.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "CENTRALE", "")
        xmlParentNode.AppendChild(xmlNode)

        Dim xx As Xml.XmlNode

        xx = xmlParentNode.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "MODELLO", "")
        xx.InnerText = ModelloCentrale.ToString
        xmlNode.AppendChild(xx)

        xx = xmlParentNode.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "CRC", "")
        xx.InnerText = getPrintableCRCString()
        xmlNode.AppendChild(xx)
        mPanel.SaveXml(xmlNode)
    End Sub

    ''' <summary>
    ''' Returns Nothing for a Nothing parent. Otherwise it creates AREE in the parent's document but
    ''' appends it under xmlNode, so the returned node always sits inside CENTRALE, whatever node
    ''' was passed, and the caller fills it.
    ''' </summary>
    Private Function AreeXml(ByVal xmlParentNode As Xml.XmlNode) As Xml.XmlNode
        AreeXml = Nothing : If xmlParentNode Is Nothing Then Exit Function
        Dim xx As Xml.XmlNode
        xx = xmlParentNode.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "AREE", "")
        xmlNode.AppendChild(xx)
        AreeXml = xx
    End Function

    ''' <summary>
    ''' Same pattern as AreeXml, for PARTIZIONI. A second call appends another sibling, because no
    ''' existing element is looked up.
    ''' </summary>
    Private Function PartizioniXml(ByVal xmlParentNode As Xml.XmlNode) As Xml.XmlNode
        PartizioniXml = Nothing : If xmlParentNode Is Nothing Then Exit Function
        Dim xx As Xml.XmlNode
        xx = xmlParentNode.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "PARTIZIONI", "")
        xmlNode.AppendChild(xx)
        PartizioniXml = xx
    End Function

    ''' <summary>
    ''' Same pattern, producing the LINEE section under CENTRALE.
    ''' </summary>
    Private Function LineeXml(ByVal xmlParentNode As Xml.XmlNode) As Xml.XmlNode
        LineeXml = Nothing : If xmlParentNode Is Nothing Then Exit Function
        Dim xx As Xml.XmlNode
        xx = xmlParentNode.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "LINEE", "")
        xmlNode.AppendChild(xx)
        LineeXml = xx
    End Function

    ''' <summary>
    ''' Same pattern, producing the USCITE section under CENTRALE.
    ''' </summary>
    Private Function UsciteXml(ByVal xmlParentNode As Xml.XmlNode) As Xml.XmlNode
        UsciteXml = Nothing : If xmlParentNode Is Nothing Then Exit Function
        Dim xx As Xml.XmlNode
        xx = xmlParentNode.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "USCITE", "")
        xmlNode.AppendChild(xx)
        UsciteXml = xx
    End Function

    ''' <summary>
    ''' Same pattern, producing MODULIIN.
    ''' </summary>
    Private Function ModuliInXml(ByVal xmlParentNode As Xml.XmlNode) As Xml.XmlNode
        ModuliInXml = Nothing : If xmlParentNode Is Nothing Then Exit Function
        Dim xx As Xml.XmlNode
        xx = xmlParentNode.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "MODULIIN", "")
        xmlNode.AppendChild(xx)
        ModuliInXml = xx
        '- I- R2.00.47 fine
    End Function

    ''' <summary>
    ''' Same pattern, producing MODULIOUT.
    ''' </summary>
    Private Function ModuliOutXml(ByVal xmlParentNode As Xml.XmlNode) As Xml.XmlNode
        ModuliOutXml = Nothing : If xmlParentNode Is Nothing Then Exit Function
        Dim xx As Xml.XmlNode
        xx = xmlParentNode.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "MODULIOUT", "")
        xmlNode.AppendChild(xx)
        ModuliOutXml = xx
        '- I- R2.00.47 fine
    End Function

    ''' <summary>
    ''' Same pattern, producing TASTIERE.
    ''' </summary>
    Private Function TastiereXml(ByVal xmlParentNode As Xml.XmlNode) As Xml.XmlNode
        TastiereXml = Nothing : If xmlParentNode Is Nothing Then Exit Function
        Dim xx As Xml.XmlNode
        xx = xmlParentNode.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "TASTIERE", "")
        xmlNode.AppendChild(xx)
        TastiereXml = xx
    End Function

    ''' <summary>
    ''' Same pattern, producing INSERITORI.
    ''' </summary>
    Private Function InseritoriXml(ByVal xmlParentNode As Xml.XmlNode) As Xml.XmlNode
        InseritoriXml = Nothing : If xmlParentNode Is Nothing Then Exit Function
        Dim xx As Xml.XmlNode
        xx = xmlParentNode.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "INSERITORI", "")
        xmlNode.AppendChild(xx)
        InseritoriXml = xx
    End Function

    ''' <summary>
    ''' Same pattern, producing MODULIAUDIO.
    ''' </summary>
    Private Function ModuliAudioXml(ByVal xmlParentNode As Xml.XmlNode) As Xml.XmlNode
        ModuliAudioXml = Nothing : If xmlParentNode Is Nothing Then Exit Function
        Dim xx As Xml.XmlNode
        xx = xmlParentNode.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "MODULIAUDIO", "")
        xmlNode.AppendChild(xx)
        ModuliAudioXml = xx
    End Function

    ''' <summary>
    ''' Same pattern, producing MODULIESTERNI.
    ''' </summary>
    Private Function ModuliEsterniXml(ByVal xmlParentNode As Xml.XmlNode) As Xml.XmlNode
        ModuliEsterniXml = Nothing : If xmlParentNode Is Nothing Then Exit Function
        Dim xx As Xml.XmlNode
        xx = xmlParentNode.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "MODULIESTERNI", "")
        xmlNode.AppendChild(xx)
        ModuliEsterniXml = xx
    End Function

    ''' <summary>
    ''' The element name is UTENTIS, not UTENTI, and any code that reads the file must match that
    ''' spelling.
    ''' </summary>
    Private Function UtentiXml(ByVal xmlParentNode As Xml.XmlNode) As Xml.XmlNode
        UtentiXml = Nothing : If xmlParentNode Is Nothing Then Exit Function
        Dim xx As Xml.XmlNode
        xx = xmlParentNode.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "UTENTIS", "")
        xmlNode.AppendChild(xx)
        UtentiXml = xx
    End Function

    ''' <summary>
    ''' Same pattern, producing PROGORARIO for the timer programmer section.
    ''' </summary>
    Private Function ProgrammatoreOrarioXML(ByVal xmlParentNode As Xml.XmlNode) As Xml.XmlNode
        ProgrammatoreOrarioXML = Nothing : If xmlParentNode Is Nothing Then Exit Function
        Dim xx As Xml.XmlNode
        xx = xmlParentNode.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "PROGORARIO", "")
        xmlNode.AppendChild(xx)
        ProgrammatoreOrarioXML = xx
    End Function

    ''' <summary>
    ''' Same pattern, producing FESTE.
    ''' </summary>
    Private Function FesteXML(ByVal xmlParentNode As Xml.XmlNode) As Xml.XmlNode
        FesteXML = Nothing : If xmlParentNode Is Nothing Then Exit Function
        Dim xx As Xml.XmlNode
        xx = xmlParentNode.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "FESTE", "")
        xmlNode.AppendChild(xx)
        FesteXML = xx
    End Function

    ''' <summary>
    ''' Same pattern, producing AZIONI.
    ''' </summary>
    Private Function AzioniXML(ByVal xmlParentNode As Xml.XmlNode) As Xml.XmlNode
        AzioniXML = Nothing : If xmlParentNode Is Nothing Then Exit Function
        Dim xx As Xml.XmlNode
        xx = xmlParentNode.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "AZIONI", "")
        xmlNode.AppendChild(xx)
        AzioniXML = xx
    End Function

    ''' <summary>
    ''' Same pattern, producing CANALI.
    ''' </summary>
    Private Function CanaliXML(ByVal xmlParentNode As Xml.XmlNode) As Xml.XmlNode
        CanaliXML = Nothing : If xmlParentNode Is Nothing Then Exit Function
        Dim xx As Xml.XmlNode
        xx = xmlParentNode.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "CANALI", "")
        xmlNode.AppendChild(xx)
        CanaliXML = xx
    End Function

    ''' <summary>
    ''' Same pattern, producing DIALLERS.
    ''' </summary>
    Private Function DiallersXML(ByVal xmlParentNode As Xml.XmlNode) As Xml.XmlNode
        DiallersXML = Nothing : If xmlParentNode Is Nothing Then Exit Function
        Dim xx As Xml.XmlNode
        xx = xmlParentNode.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "DIALLERS", "")
        xmlNode.AppendChild(xx)
        DiallersXML = xx
    End Function

    ''' <summary>
    ''' Same pattern, producing CONNESSIONI.
    ''' </summary>
    Private Function ConnessioniXML(ByVal xmlParentNode As Xml.XmlNode) As Xml.XmlNode
        ConnessioniXML = Nothing : If xmlParentNode Is Nothing Then Exit Function
        Dim xx As Xml.XmlNode
        xx = xmlParentNode.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "CONNESSIONI", "")
        xmlNode.AppendChild(xx)
        ConnessioniXML = xx
    End Function
    ''' <summary>
    ''' Same pattern, producing TAGS; the parent argument is used only for its OwnerDocument and the
    ''' Nothing check.
    ''' </summary>
    Private Function TagsXML(ByVal xmlParentNode As Xml.XmlNode) As Xml.XmlNode
        TagsXML = Nothing : If xmlParentNode Is Nothing Then Exit Function
        Dim xx As Xml.XmlNode
        xx = xmlParentNode.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "TAGS", "")
        xmlNode.AppendChild(xx)
        TagsXML = xx
    End Function
    ''' <summary>
    ''' Same pattern, producing SERIALS, appended after any sections added earlier under xmlNode.
    ''' </summary>
    Private Function SerialsXML(ByVal xmlParentNode As Xml.XmlNode) As Xml.XmlNode
        SerialsXML = Nothing : If xmlParentNode Is Nothing Then Exit Function
        Dim xx As Xml.XmlNode
        xx = xmlParentNode.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "SERIALS", "")
        xmlNode.AppendChild(xx)
        SerialsXML = xx
    End Function


End Class
