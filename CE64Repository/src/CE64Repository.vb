Imports System.IO

Public Class CE64Repository

    Private Const sPlantFolderPrefix As String = "PSPLANT_"


    ''' <summary>
    ''' Keyed by plant key and kept sorted; entries marked Removed stay here until Save.
    ''' </summary>
    Public listOfPlants As New SortedList(Of String, CE64Plant)

    'restituisce il numero totale di plant
    ReadOnly Property NumOfPlants() As Integer
        Get
            Dim tot As Integer = 0
            For Each kv As KeyValuePair(Of String, CE64Plant) In listOfPlants

                ' Plants marked Removed are not counted.
                If Not kv.Value.Removed Then tot += 1

            Next

            Return tot
        End Get
    End Property

    Private Shared Function GetRepositoryFolder() As String


        'prende la cartella in cui si trovano tutti gli impianti fra 
        '\DocumentModify\CE64Repository\PSPlant_XXX
        Dim plant_folder As String
        'modificato 15/5/14 per utilizzare la cartella %localappdata% che evita problemi di riscrittura cartelle
        plant_folder = Path.Combine(System.Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), "Programmer Sicurezza", "Repository")


        Return plant_folder

    End Function

    Public Shared Sub SuFile(ByVal tracciaMessage As String)

        ' One log file per day, named from the date in dd_MM_yyyy form; entries are appended to
        ' it.
        Using w As StreamWriter = File.AppendText(Path.Combine(GetRepositoryFolder(), "Log__" & DateTime.Now.ToString("dd_MM_yyyy") & ".txt"))
            Log(tracciaMessage, w)
        End Using

    End Sub

    Private Shared Sub Log(ByVal logMessage As String, ByVal w As TextWriter)
        w.Write(vbCrLf & "Log Entry : ")
        w.WriteLine("{0} {1}", System.DateTime.Now.ToLongTimeString(), System.DateTime.Now.ToLongDateString())
        w.WriteLine("  :")
        w.WriteLine("  :{0}", logMessage)

        w.WriteLine("-------------------------------")
    End Sub


    ''' <summary>
    ''' Restituisce il pieno nome della cartella e del nome base dei file di configurazione di 
    ''' un determinato impianto all'interno della cartella Repository
    ''' </summary>
    ''' <param name="plant_key">Il nome dell'impianto da memorizzare</param>
    ''' <param name="folder_name">restituisce il pieno nome della cartella</param>
    ''' <param name="base_file_name">restituisce il nome base dei file di configurazione dell'impianto</param>
    ''' <param name="create_if_not_present">se true crea una nuova cartella</param>
    ''' <returns>false se il nome cartella non e' valido o e' inesistente e non si e' richiesto di crearlo</returns>
    Public Shared Function GetPlantFolderAndFileNames(ByVal plant_key As String, ByRef folder_name As String, ByRef base_file_name As String, ByVal create_if_not_present As Boolean) As Boolean
        Dim plant_found As Boolean = False
        folder_name = GetRepositoryFolder()

        If Not String.IsNullOrEmpty(folder_name) Then
            folder_name = Path.Combine(folder_name, sPlantFolderPrefix & plant_key)

            If Not Directory.Exists(folder_name) Then

                If create_if_not_present Then

                    Directory.CreateDirectory(folder_name)
                    ' A newly created folder has no files yet, so the default base name is used
                    ' and it counts as found.
                    base_file_name = "Config"
                    plant_found = True

                End If

            Else

                'cerco se esiste gia' il file e mi prendo il nome
                Dim config_filenames() As String = Directory.GetFiles(folder_name, "*.XML")

                If config_filenames.Length Then

                    ' Base name is the first XML file's name without folder or extension, e.g.
                    ' "...\PSPLANT_ABC\Config.XML" gives "Config".
                    base_file_name = config_filenames(0).Replace(".XML", "")
                    Dim pos_name As Integer = base_file_name.LastIndexOf(Path.DirectorySeparatorChar)
                    base_file_name = base_file_name.Substring(pos_name + 1, base_file_name.Length - pos_name - 1)
                    plant_found = True

                End If

            End If

        End If

        Return plant_found

    End Function


    'Carica tutti gli impianti presenti sul file XML 
    Public Function Load() As Integer

        'ricarica tutti gli impianti presenti
        listOfPlants.Clear()

        ' Any exception ends loading; plants added before it stay, and their count is returned.
        Try

            Dim plant_folder As String = GetRepositoryFolder()

            If Not String.IsNullOrEmpty(plant_folder) Then

                Dim folders() As String = Directory.GetDirectories(plant_folder, sPlantFolderPrefix & "*.*")

                If folders.Length > 0 Then

                    For Each dir As String In folders

                        ' Key is the folder name with the prefix removed, e.g.
                        ' "...\Repository\PSPLANT_ABC" gives "ABC".
                        Dim key As String = dir.Substring(dir.LastIndexOf(Path.DirectorySeparatorChar) + 1).Replace(sPlantFolderPrefix, String.Empty)
                        Dim actPlant As New CE64Plant(key)

                        ' Only plants whose own Load succeeds are listed.
                        If actPlant.Load(dir) Then

                            listOfPlants.Add(key, actPlant)

                        End If

                    Next

                End If

            End If

        Catch ex As Exception

        End Try

        'torna il numero degli impianti presenti
        Return listOfPlants.Count

    End Function

    'salva tutti gli impianti in un file
    Public Function Save(Optional ByVal cartella As String = "", Optional ByVal nfile As String = "") As Boolean
        Dim i As Integer

        Try

            For i = 0 To listOfPlants.Count - 1

                ' The For bound is evaluated once, so after removals i can pass the shrunk list;
                ' this stops the loop in that case.
                If i >= listOfPlants.Count And cartella = "" Then Exit For

                Dim ifolder As String
                If cartella = "" Then
                    ifolder = GetRepositoryFolder()
                Else
                    ifolder = cartella
                End If

                If String.IsNullOrEmpty(ifolder) Then
                    Return False
                End If


                If cartella = "" Then 'se cartella=""
                    ' With the default repository each plant saves to its own PSPLANT_<key>
                    ' folder; with an explicit cartella every plant saves into that same folder.
                    ifolder = Path.Combine(ifolder, sPlantFolderPrefix & listOfPlants.Values(i).Key)
                End If

                'FROM D1.3 PER BUG DI CARTELLA ELIMINATA IN REPOSITORY MANUALMENTE

                If listOfPlants.Values(i).Removed Then

                    'directory can be deleted manually
                    If cartella = "" And Directory.Exists(ifolder) Then

                        ' Recursive delete removes the plant's own PSPLANT_ folder with all its
                        ' configuration files; an explicit cartella is the caller's and is left.
                        Directory.Delete(ifolder, True)

                    End If

                    ' Removed entries leave the list only here, after their folder is gone;
                    ' stepping i back makes the next pass visit the entry that shifted into slot
                    ' i.
                    listOfPlants.RemoveAt(i)
                    i = i - 1

                ElseIf listOfPlants.Values(i).Updated Then

                    If Not Directory.Exists(ifolder) Then
                        Directory.CreateDirectory(ifolder)
                    End If

                    ' Only plants flagged Updated are written; unchanged ones keep their files as
                    ' they are.
                    listOfPlants.Values(i).Save(ifolder, nfile)

                End If

            Next

            Return True

        Catch ex As Exception

            Return False

        End Try

    End Function

    'aggiunge un impianto alla lista
    Public Function Add(ByVal plant As CE64Plant) As Boolean

        ' A plant with the same key is replaced, not duplicated.
        If listOfPlants.ContainsKey(plant.Key) Then

            listOfPlants.Remove(plant.Key)

        End If

        ' Flagged so the next Save writes it.
        plant.Updated = True

        listOfPlants.Add(plant.Key, plant)
        Return True

    End Function

    'toglie un impianto alla lista
    Public Function Remove(ByVal plant As CE64Plant) As Boolean

        If listOfPlants.ContainsKey(plant.Key) Then

            ' Only marked here; the folder is deleted at the next Save.
            listOfPlants.Item(plant.Key).Removed = True

        End If

        Return True

    End Function

    Public Function Remove(ByVal key As String) As Boolean

        If listOfPlants.ContainsKey(key) Then

            listOfPlants.Item(key).Removed = True

        End If
        Return True

    End Function


    Public Function RemoveFromName(ByVal name As String) As Boolean
        Dim i As Integer

        For i = 0 To listOfPlants.Count - 1

            If listOfPlants.Values(i).Name = name Then

                ' This drops the entry at once without marking it Removed, so the next Save will
                ' not delete its folder. Only the first plant with that name is affected.
                listOfPlants.RemoveAt(i)
                Exit For

            End If

        Next

        Return True

    End Function


    'verifica esistenza dell'impianto con quella chiave
    Public Function Exist(ByVal key As String) As Boolean

        Return listOfPlants.ContainsKey(key)

    End Function

    'torna la chiave dell'impianto se esiste
    Public Function ExistName(ByVal name As String) As String
        Dim i As Integer
        ' An empty string means no plant has that name.
        ExistName = String.Empty 'not existing
        For i = 0 To listOfPlants.Count - 1

            If listOfPlants.Values(i).Name = name Then

                ExistName = listOfPlants.Keys(i)

                Exit Function

            End If

        Next

    End Function

    'ottiene un impianto
    Public Function GetPlant(ByVal key As String) As CE64Plant

        If listOfPlants.ContainsKey(key) Then

            GetPlant = listOfPlants(key)
            ' Variables are reloaded from XML on every fetch.
            GetPlant.LoadVarFromXml("")

        Else

            Return Nothing

        End If

    End Function

    Public Function GetPlantByName(ByVal name As String) As CE64Plant
        Dim aKey As String
        Dim impianto As CE64Plant = Nothing

        aKey = ExistName(name)

        If aKey <> String.Empty Then

            impianto = listOfPlants.Item(aKey)
            impianto.LoadVarFromXml("")

        End If

        Return impianto

    End Function

    ReadOnly Property Plants() As List(Of CE64Plant)
        Get

            Dim li As New List(Of CE64Plant)

            For Each kv As KeyValuePair(Of String, CE64Plant) In listOfPlants

                If Not kv.Value.Removed Then

                    li.Add(kv.Value)

                End If

            Next

            Return li

        End Get
    End Property
End Class
