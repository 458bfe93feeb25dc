''' <summary>
''' Holds one plant's configuration: a set of header fields plus ten lists of sub-objects, all
''' backed by an XmlDocument kept in xDoc. Load opens Config.XML in a folder but reads only the
''' PLANT element's Name attribute, then sets NeedLoadVars; the full parse is deferred to
''' LoadVarFromXml, which reads the PLANT/CENTRALE children into the fields and lists and then
''' clears that flag. CreateXmlFrame starts a fresh document with an empty PLANT root for callers to
''' fill. Save writes xDoc to disk through a temporary file and sets NeedLoadVars again, so the next
''' LoadVarFromXml re-reads the saved tree.
''' </summary>
Public Class CE64Plant
    '
    '   Costanti
    '
    Public Const ObjectType = "PLANT"

    '
    '   Variabili
    '
    Private sKey As String = String.Empty
    ''' <summary>
    ''' Name and Nome both use sName; it is set by the constructors, by Load from the Name attribute
    ''' and by a Nome child in LoadVarFromXml, and Defaults never resets it.
    ''' </summary>
    Private sName As String = String.Empty
    Private bRemoved As Boolean = False
    ''' <summary>
    ''' Within this class Updated is only ever cleared, by a successful Save; setting it is left to
    ''' callers.
    ''' </summary>
    Private bUpdated As Boolean = False
    ''' <summary>
    ''' True means xDoc holds content not yet parsed into the fields; Load and Save set it, and a
    ''' successful LoadVarFromXml clears it.
    ''' </summary>
    Private bNeedLoadVars As Boolean = False

    ' Gestione dei filesXML 
    Private xDoc As Xml.XmlDocument

    ' Variabili dell'oggetto
    Private sIDChar As String
    Private sNome As String
    Private sDescrizione As String
    ''' <summary>
    ''' UNDEFINED (-1) marks a plant whose model has not been read from XML.
    ''' </summary>
    Private enModello As Model = Model.UNDEFINED
    Private sIndirizzo As String
    Private sCittà As String
    Private sTelCliente As String
    Private sTelCentrale As String
    Private sFirmWare As String
    Private dtDataModifica As Date
    Private btSchedaRTC As Byte
    Private btOpzioni As Byte
    Private sCRC As String

    ' Variabili sub-oggetti
    Private lsLines As New Generic.List(Of CE64Line)
    ''' <summary>
    ''' Each list is created once with the object and never replaced; Defaults only clears them, so
    ''' references taken through the read-only properties stay the same objects across reloads.
    ''' </summary>
    Private lsOutputs As New Generic.List(Of CE64Output)
    Private lsKeyboards As New Generic.List(Of CE64Keyboard)
    Private lsAree As New Generic.List(Of CE64Area)
    Private lsPartitions As New Generic.List(Of CE64Partition)
    Private lsInModules As New Generic.List(Of CE64InModule)
    Private lsOutModules As New Generic.List(Of CE64OutModule)
    Private lsInseritori As New Generic.List(Of CE64Inseritore)
    Private lsAudioModules As New Generic.List(Of CE64AudioModule)
    Private lsExternalModules As New Generic.List(Of CE64ExternalModule)

    ''' <summary>
    ''' Save assigns LastFolderName before any file work, so it changes even when the save then
    ''' fails.
    ''' </summary>
    Private sLastFolderName As String
    Private sLastXmlFileName As String

    '
    '   Espone le variabili
    '
    Public Property Removed As Boolean
        Get
            Return bRemoved
        End Get
        Set(value As Boolean)
            bRemoved = value
        End Set
    End Property
    Public Property Updated As Boolean
        Get
            Return bUpdated
        End Get
        Set(value As Boolean)
            bUpdated = value
        End Set
    End Property
    Public Property NeedLoadVars As Boolean
        Get
            Return bNeedLoadVars
        End Get
        Set(value As Boolean)
            bNeedLoadVars = value
        End Set
    End Property
    ''' <summary>
    ''' Only the constructors set the key; Defaults and the XML loading leave it untouched.
    ''' </summary>
    Public ReadOnly Property Key As String
        Get
            Return sKey
        End Get
    End Property
    Public Property Name As String
        Get
            Return sName
        End Get
        Set(value As String)
            sName = value
        End Set
    End Property

    ''' <summary>
    ''' Every constructor runs Defaults first so fields and lists start empty; this one leaves Key
    ''' and Name as empty strings.
    ''' </summary>
    Sub New()
        Defaults()
    End Sub

    Sub New(key As String)
        Defaults()
        Me.sKey = key
    End Sub

    Sub New(key As String, name As String)
        Defaults()
        Me.sKey = key
        Me.sName = name
    End Sub

    '
    '   Espone i campi della centrale
    '
    Public Property IDChar As String
        Get
            Return sIDChar
        End Get
        Set(value As String)
            sIDChar = value
        End Set
    End Property
    ''' <summary>
    ''' Nome reads and writes sName, the same field as Name, so setting either one changes both.
    ''' </summary>
    Public Property Nome As String
        Get
            Return sName
        End Get
        Set(value As String)
            sName = value
        End Set
    End Property
    Public Property Descrizione As String
        Get
            Return sDescrizione
        End Get
        Set(value As String)
            sDescrizione = value
        End Set
    End Property
    ''' <summary>
    ''' Codice del modello centrale
    ''' </summary>
    ''' <value>
    '''CE64T = 0
    '''CE16T = 1
    '''SOLUTION16 = 2
    '''DEFENDER64 = 3
    '''DEFENDER12 = 4
    '''DEFENDER8 = 5
    '''DEFENDER64T = 6
    '''DEFENDER_HYBRID = 7
    '''CE2N = 8
    '''CT_PRO = 9
    '''DEFENDER_WEB = 10
    '''DEFENDER_HYBRID_WEB = 11
    ''' </value>
    Public Property Modello As Model
        Get
            Return enModello
        End Get
        Set(value As Model)
            enModello = value
        End Set
    End Property
    Public Property Indirizzo As String
        Get
            Return sIndirizzo
        End Get
        Set(value As String)
            sIndirizzo = value
        End Set
    End Property
    Public Property Città As String
        Get
            Return sCittà
        End Get
        Set(value As String)
            sCittà = value
        End Set
    End Property
    Public Property TelCliente As String
        Get
            Return sTelCliente
        End Get
        Set(value As String)
            sTelCliente = value
        End Set
    End Property
    Public Property TelCentrale As String
        Get
            Return sTelCentrale
        End Get
        Set(value As String)
            sTelCentrale = value
        End Set
    End Property
    Public Property FirmWare As String
        Get
            Return sFirmWare
        End Get
        Set(value As String)
            sFirmWare = value
        End Set

    End Property
    ''' <summary>
    ''' Defaults sets this to the current time, so a plant whose XML has no DataModifica child
    ''' reports the moment it was reset.
    ''' </summary>
    Public Property DataModifica As DateTime
        Get
            Return dtDataModifica
        End Get
        Set(value As DateTime)
            dtDataModifica = value
        End Set
    End Property
    ''' <summary>
    ''' SchedaRTC and Opzioni are parsed with Convert.ToByte, so only 0 to 255 load; a value like
    ''' 300 throws and makes LoadVarFromXml return False.
    ''' </summary>
    Public Property SchedaRTC As Byte
        Get
            Return btSchedaRTC
        End Get
        Set(value As Byte)
            btSchedaRTC = value
        End Set
    End Property
    Public Property Opzioni As Byte
        Get
            Return btOpzioni
        End Get
        Set(value As Byte)
            btOpzioni = value
        End Set
    End Property
    Public Property CRC As String
        Get
            Return sCRC
        End Get
        Set(value As String)
            sCRC = value
        End Set
    End Property

    '
    '   Espone i sotto oggetti
    '
    Public ReadOnly Property Lines As List(Of CE64Line)
        Get
            ' Returns the live list, not a copy; callers add and remove sub-objects through it,
            ' and Defaults or the next LoadVarFromXml empties it.
            Return lsLines
        End Get
    End Property
    Public ReadOnly Property Outputs As Generic.List(Of CE64Output)
        Get
            Return lsOutputs
        End Get
    End Property
    Public ReadOnly Property Keyboards As Generic.List(Of CE64Keyboard)
        Get
            Return lsKeyboards
        End Get
    End Property
    Public ReadOnly Property Aree As Generic.List(Of CE64Area)
        Get
            Return lsAree
        End Get
    End Property
    Public ReadOnly Property Partitions As Generic.List(Of CE64Partition)
        Get
            Return lsPartitions
        End Get
    End Property
    Public ReadOnly Property InModules As Generic.List(Of CE64InModule)
        Get
            Return lsInModules
        End Get
    End Property
    Public ReadOnly Property OutModules As Generic.List(Of CE64OutModule)
        Get
            Return lsOutModules
        End Get
    End Property
    Public ReadOnly Property Inseritori As Generic.List(Of CE64Inseritore)
        Get
            Return lsInseritori
        End Get
    End Property
    Public ReadOnly Property AudioModules As Generic.List(Of CE64AudioModule)
        Get
            Return lsAudioModules
        End Get
    End Property
    Public ReadOnly Property ExternalModules As Generic.List(Of CE64ExternalModule)
        Get
            Return lsExternalModules
        End Get
    End Property

    Public Property LastFolderName As String
        Get
            Return sLastFolderName
        End Get
        Set(value As String)
            sLastFolderName = value
        End Set
    End Property
    Public Property LastXmlFileName As String
        Get
            Return sLastXmlFileName
        End Get
        Set(value As String)
            sLastXmlFileName = value
        End Set
    End Property

    '
    '   Inizializza l'object
    '
    Private Sub Defaults()
        ' Resets the header fields and empties all ten lists; Key, Name, the three flags, xDoc and
        ' the Last* paths are left as they were.
        sIDChar = String.Empty
        sNome = String.Empty
        sDescrizione = String.Empty
        enModello = Model.UNDEFINED
        sIndirizzo = String.Empty
        sCittà = String.Empty
        sTelCliente = String.Empty
        sTelCentrale = String.Empty
        sFirmWare = String.Empty
        ' Uses the clock at reset time, not a fixed value, so two resets give different dates.
        dtDataModifica = System.DateTime.Now

        ' Registra i boolean
        btSchedaRTC = 0
        btOpzioni = 0

        ' Resetta le collezioni
        lsLines.Clear()
        lsOutputs.Clear()
        lsKeyboards.Clear()
        lsAree.Clear()
        lsPartitions.Clear()
        lsInModules.Clear()
        lsOutModules.Clear()
        lsInseritori.Clear()
        lsAudioModules.Clear()
        lsExternalModules.Clear()
    End Sub


    ''' <summary>
    ''' Scans the direct children of the LINEE node; a child is kept only if CE64Line.IsValidNode
    ''' accepts it and its LoadFromXml returns True, other children are skipped without error. It
    ''' returns True once the scan ends, whatever was added, and the helpers below follow the same
    ''' pattern for their own type.
    ''' </summary>
    Private Function LoadLines(root As Xml.XmlNode)
        ' Carica la singola linea
        For Each child As Xml.XmlNode In root.ChildNodes
            If CE64Line.IsValidNode(child) Then
                Dim line As New CE64Line
                If line.LoadFromXml(child) Then
                    lsLines.Add(line)
                End If
            End If
        Next

        Return True
    End Function

    ''' <summary>
    ''' Same pattern as LoadLines, filling lsOutputs from the USCITE children.
    ''' </summary>
    Private Function LoadOutputs(root As Xml.XmlNode)
        ' Carica la singola uscita
        For Each child As Xml.XmlNode In root.ChildNodes
            If CE64Output.IsValidNode(child) Then
                Dim output As New CE64Output
                If output.LoadFromXml(child) Then
                    lsOutputs.Add(output)
                End If
            End If
        Next

        Return True
    End Function

    ''' <summary>
    ''' Same pattern, filling lsKeyboards from the TASTIERE children.
    ''' </summary>
    Private Function LoadKeyboards(root As Xml.XmlNode)
        ' Carica la singola tastiera
        For Each child As Xml.XmlNode In root.ChildNodes
            If CE64Keyboard.IsValidNode(child) Then
                Dim kbd As New CE64Keyboard
                If kbd.LoadFromXml(child) Then
                    lsKeyboards.Add(kbd)
                End If
            End If
        Next

        Return True
    End Function

    ''' <summary>
    ''' Same pattern, filling lsAree from the AREE children.
    ''' </summary>
    Private Function LoadAree(root As Xml.XmlNode)
        ' Carica la singola Area
        For Each child As Xml.XmlNode In root.ChildNodes
            If CE64Area.IsValidNode(child) Then
                Dim area As New CE64Area
                If area.LoadFromXml(child) Then
                    lsAree.Add(area)
                End If
            End If
        Next

        Return True
    End Function

    ''' <summary>
    ''' Same pattern, filling lsPartitions from the PARTIZIONI children.
    ''' </summary>
    Private Function LoadPartitions(root As Xml.XmlNode)
        ' Carica la singola partizione
        For Each child As Xml.XmlNode In root.ChildNodes
            If CE64Partition.IsValidNode(child) Then
                Dim area As New CE64Partition
                If area.LoadFromXml(child) Then
                    lsPartitions.Add(area)
                End If
            End If
        Next

        Return True
    End Function

    ''' <summary>
    ''' Same pattern, filling lsInModules from the MODULIIN children.
    ''' </summary>
    Private Function LoadInModules(root As Xml.XmlNode)
        ' Carica il singolo modulo
        For Each child As Xml.XmlNode In root.ChildNodes
            If CE64InModule.IsValidNode(child) Then
                Dim mod1 As New CE64InModule
                If mod1.LoadFromXml(child) Then
                    lsInModules.Add(mod1)
                End If
            End If
        Next

        Return True
    End Function

    ''' <summary>
    ''' Same pattern, filling lsOutModules from the MODULIOUT children.
    ''' </summary>
    Private Function LoadOutModules(root As Xml.XmlNode)
        ' Carica il singolo modulo
        For Each child As Xml.XmlNode In root.ChildNodes
            If CE64OutModule.IsValidNode(child) Then
                Dim mod1 As New CE64OutModule
                If mod1.LoadFromXml(child) Then
                    lsOutModules.Add(mod1)
                End If
            End If
        Next

        Return True
    End Function

    ''' <summary>
    ''' Same pattern, filling lsInseritori from the INSERITORI children.
    ''' </summary>
    Private Function LoadInseritori(root As Xml.XmlNode)
        ' Carica il singolo inseritore
        For Each child As Xml.XmlNode In root.ChildNodes
            If CE64Inseritore.IsValidNode(child) Then
                Dim mod1 As New CE64Inseritore
                If mod1.LoadFromXml(child) Then
                    lsInseritori.Add(mod1)
                End If
            End If
        Next

        Return True
    End Function

    ''' <summary>
    ''' Same pattern, filling lsAudioModules from the MODULIAUDIO children.
    ''' </summary>
    Private Function LoadAudioModules(root As Xml.XmlNode)
        ' Carica il singolo modulo
        For Each child As Xml.XmlNode In root.ChildNodes
            If CE64AudioModule.IsValidNode(child) Then
                Dim mod1 As New CE64AudioModule
                If mod1.LoadFromXml(child) Then
                    lsAudioModules.Add(mod1)
                End If
            End If
        Next

        Return True
    End Function

    ''' <summary>
    ''' Same pattern, filling lsExternalModules from the MODULIESTERNI children.
    ''' </summary>
    Private Function LoadExternalModules(root As Xml.XmlNode)
        ' Carica il singolo modulo
        For Each child As Xml.XmlNode In root.ChildNodes
            If CE64ExternalModule.IsValidNode(child) Then
                Dim mod1 As New CE64ExternalModule
                If mod1.LoadFromXml(child) Then
                    lsExternalModules.Add(mod1)
                End If
            End If
        Next

        Return True
    End Function

    ''' <summary>
    ''' Parses the CENTRALE element of xDoc into the header fields and sub-object lists. It returns
    ''' True at once when NeedLoadVars is False, so repeated calls after a successful parse do no
    ''' work until Load or Save sets the flag again.
    ''' </summary>
    Public Function LoadVarFromXml(Optional s As String = "") As Boolean
        Dim Result As String = String.Empty

        ' Verifica se deve caricare
        If Not NeedLoadVars Then Return True


        ' Carica
        LoadVarFromXml = False
        ' xDoc must already have been set by Load or CreateXmlFrame, since this lookup runs
        ' outside the Try. The path is absolute, so CENTRALE must be a direct child of the PLANT
        ' root; if it is missing the function returns the False set above and leaves the fields
        ' untouched.
        Dim root As Xml.XmlNode = xDoc.SelectSingleNode("/PLANT/CENTRALE")
        If Not (root Is Nothing) Then
            ' Clearing first means a reload does not append duplicate sub-objects to lists filled
            ' by an earlier parse, and fields with no matching child keep their default values.
            Defaults()
            Try
                For Each child As Xml.XmlNode In root.ChildNodes
                    Result = child.Name & ": " & child.InnerText
                    ' Names are matched exactly and case-sensitively, and elements not listed here
                    ' are ignored; note that the city element is spelled Citta without the accent.
                    Select Case child.Name
                        Case "MODELLO"
                            ' The integer becomes a Model without a range check: "3" gives
                            ' DEFENDER64, an unlisted number such as 42 is stored as is, and
                            ' non-numeric text throws and ends the parse with False.
                            Modello = Convert.ToInt32(child.InnerText)
                        Case "IDChar"
                            IDChar = child.InnerText
                        Case "Nome"
                            ' Nome writes sName, so a Nome child replaces the name read earlier
                            ' from the PLANT Name attribute.
                            Nome = child.InnerText
                        Case "Descrizione"
                            Descrizione = child.InnerText
                        Case "Indirizzo"
                            Indirizzo = child.InnerText
                        Case "Citta"
                            Città = child.InnerText
                        Case "TelCliente"
                            TelCliente = child.InnerText
                        Case "TelCentrale"
                            TelCentrale = child.InnerText
                        Case "FirmWare"
                            FirmWare = child.InnerText
                        Case "DataModifica"
                            ' An empty culture name selects the invariant culture, so the date is
                            ' read in the invariant month-before-day format whatever the machine's
                            ' regional settings.
                            DataModifica = Convert.ToDateTime(child.InnerText, New System.Globalization.CultureInfo(""))
                        Case "SchedaRTC"
                            SchedaRTC = Convert.ToByte(child.InnerText)
                        Case "Opzioni"
                            Opzioni = Convert.ToByte(child.InnerText)
                        Case "CRC"
                            CRC = child.InnerText
                        Case "LINEE"
                            ' Each sub-list section resets the whole object and returns False if
                            ' its loader reports failure, so a partly loaded list is not left
                            ' behind.
                            If Not LoadLines(child) Then
                                Defaults()
                                Return False
                            End If
                        Case "USCITE"
                            If Not LoadOutputs(child) Then
                                Defaults()
                                Return False
                            End If
                        Case "TASTIERE"
                            If Not LoadKeyboards(child) Then
                                Defaults()
                                Return False
                            End If
                        Case "AREE"
                            If Not LoadAree(child) Then
                                Defaults()
                                Return False
                            End If
                        Case "PARTIZIONI"
                            If Not LoadPartitions(child) Then
                                Defaults()
                                Return False
                            End If
                        Case "MODULIIN"
                            If Not LoadInModules(child) Then
                                Defaults()
                                Return False
                            End If
                        Case "MODULIOUT"
                            If Not LoadOutModules(child) Then
                                Defaults()
                                Return False
                            End If
                        Case "INSERITORI"
                            If Not LoadInseritori(child) Then
                                Defaults()
                                Return False
                            End If
                        Case "MODULIAUDIO"
                            If Not LoadAudioModules(child) Then
                                Defaults()
                                Return False
                            End If
                        Case "MODULIESTERNI"
                            If Not LoadExternalModules(child) Then
                                Defaults()
                                Return False
                            End If
                    End Select
                Next
                ' Reached only after every child was processed; clearing the flag makes later
                ' calls return True immediately.
                NeedLoadVars = False
                LoadVarFromXml = True
            Catch ex As Exception
                ' Any conversion or loader exception ends here: the function returns False, fields
                ' and lists keep whatever was parsed before the failing child, and NeedLoadVars
                ' stays True so a later call parses again.
                Dim s1 As String = ex.Message
            End Try
        End If
    End Function

    ''' <summary>
    ''' Replaces xDoc with the Config.XML found in the given folder, reading only the PLANT Name
    ''' attribute; the other fields wait for LoadVarFromXml. It returns False when the file is
    ''' missing or empty, and when no top-level PLANT element with a Name attribute exists the loop
    ''' ends and the function returns its default False. Exceptions from xDoc.Load, for example on
    ''' malformed XML, are not caught here.
    ''' </summary>
    Public Function Load(fullpath As String) As Boolean
        Dim result As String = String.Empty
        Dim Ok As Boolean = False

        ' Crea la struttura
        xDoc = New Xml.XmlDocument

        ' Verifica se esiste il file Config.xml file
        Dim absPath As String = IO.Path.Combine(fullpath, "Config.XML")
        ' xDoc has already been replaced at this point, so a failed Load still discards the
        ' previous document.
        If Not (IO.File.Exists(absPath)) Then Return False

        ' Apre il documento
        xDoc.Load(absPath)
        If Not xDoc.HasChildNodes Then Return False

        ' Esamina il nodo
        For Each node As Xml.XmlNode In xDoc.ChildNodes
            ' Only top-level nodes are examined; the XML declaration fails the name test, and
            ' ObjectType is "PLANT".
            If node.Name = ObjectType Then
                If Not (node.Attributes("Name") Is Nothing) Then
                    '
                    '   Carica le variabili della centrale
                    '
                    Name = node.Attributes("Name").Value
                    NeedLoadVars = True

                    ' OK
                    Return True
                End If
            End If
        Next

    End Function

    ''' <summary>
    ''' Writes xDoc to a temporary file and then swaps it into place, keeping the old file as a
    ''' backup. Any exception, including a missing xDoc, makes it return False.
    ''' </summary>
    Public Function Save(fullpath As String, Optional nfile As String = "") As Boolean
        Dim Result As String = String.Empty

        Save = False
        Try
            ' Salva xml temporaneo
            LastFolderName = fullpath
            Dim tempFullPathFile As String = IO.Path.Combine(LastFolderName, "Temp.Xml")
            ' The whole document is serialized to Temp.Xml first, so the target file is
            ' overwritten only after serialization has succeeded.
            xDoc.Save(tempFullPathFile)
            If nfile = "" Then
                LastXmlFileName = "Config.XML"
            Else
                LastXmlFileName = nfile
            End If
            ' Example: Save(folder) with no nfile writes folder\Temp.Xml, targets
            ' folder\Config.XML, and after the replace the previous content is in
            ' folder\Config.XML.bck.
            Dim srcFullPathFile As String = IO.Path.Combine(LastFolderName, LastXmlFileName)

            ' Verifica se esiste il file
            If Not (IO.File.Exists(srcFullPathFile)) Then
                ' File.Replace requires the destination to exist, so an empty placeholder is
                ' created on first save; the Using block closes its handle before Replace runs.
                Using IO.File.Create(srcFullPathFile)
                End Using
            End If

            ' Rimpiazza il file
            IO.File.Replace(tempFullPathFile, srcFullPathFile, srcFullPathFile & ".bck")
            ' After the replace, Temp.Xml no longer exists, because File.Replace moves it onto the
            ' target.
            Updated = False

            ' Invalida la struttura perche' non dovrebbe piu cambiare
            NeedLoadVars = True

            ' OK
            Return True

        Catch ex As Exception
            Dim s1 As String = ex.Message
        End Try
    End Function

    ''' <summary>
    ''' Discards the current xDoc and builds a new one with an XML declaration and a PLANT root
    ''' carrying a Name attribute, returning that root so callers can append CENTRALE and its
    ''' children. It changes no fields and does not touch NeedLoadVars.
    ''' </summary>
    Public Function CreateXmlFrame(name As String) As Xml.XmlNode
        ' Crea la struttura
        xDoc = New Xml.XmlDocument

        ' Rimuove tutti i nodi
        xDoc.RemoveAll()

        ' Prima d tutto crea il nodo di dichiarazione e la aggiunge al document
        Dim xDec As Xml.XmlDeclaration
        ' The third argument is the standalone value, written as standalone="no" in the
        ' declaration.
        xDec = xDoc.CreateXmlDeclaration("1.0", "UTF-8", "no")
        xDoc.AppendChild(xDec)

        ' Crea il nodo principale che rappresenta l'oggetto
        Dim xPlant As Xml.XmlNode = xDoc.CreateNode(Xml.XmlNodeType.Element, ObjectType, "")
        ' Load accepts a file only when its PLANT root has this Name attribute.
        Dim xAttr As Xml.XmlAttribute = xDoc.CreateAttribute("Name")
        xAttr.Value = name
        xPlant.Attributes.Append(xAttr)
        ' The declaration was appended first so it precedes the root element, as XML requires.
        xDoc.AppendChild(xPlant)
        Return xPlant
    End Function

    ''' <summary>
    ''' Values match the integers stored in the MODELLO element; UNDEFINED (-1) is the value held
    ''' before any model is read.
    ''' </summary>
    Public Enum Model
        UNDEFINED = -1
        CE64T = 0
        CE16T = 1
        SOLUTION16 = 2
        DEFENDER64 = 3
        DEFENDER12 = 4
        DEFENDER8 = 5
        DEFENDER64T = 6
        DEFENDER_HYBRID = 7
        CE2N = 8
        CT_PRO = 9
        DEFENDER_WEB = 10
        DEFENDER_HYBRID_WEB = 11
    End Enum

    ''' <summary>
    ''' Uses the current Name, for example the one passed to a constructor or read by Load.
    ''' </summary>
    Public Function CreateXmlFrame() As Xml.XmlNode
        CreateXmlFrame = CreateXmlFrame(Name)
    End Function

End Class
