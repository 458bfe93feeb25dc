Option Strict Off
Option Explicit On

Imports System.Globalization
Imports System.Threading
Imports UserCE64T
Imports CE64TDriver
Imports DBManager
Imports CE64Repository
Imports RepositoryBrowser
Imports RemoteInterface
Imports ProgrammerEvo.modCE64
Imports System.Runtime.Remoting
Imports Pelromex.Utils

Module modCE64
    Private pp As Byte
    ''' <summary>
    ''' Retry limit for EEPROM backup reads. BackUpEEPROM_NP adds one to N_Attempt each time a block
    ''' file is missing or has the wrong length, and asks for the same block again while N_Attempt
    ''' is at most this value. The first attempt is therefore followed by up to five retries before
    ''' the backup is given up.
    ''' </summary>
    Public Const NUM_TENTATIVI_UP As Short = 5
    Public Const NUM_TENTATIVI_DN As Short = 5
    ''' <summary>
    ''' Shared retry counter. GestioneRichieste and IniziaInvioCompleto set it to 0 when a complete
    ''' transfer starts. The EEPROM backup step never resets it between blocks, so its retries are
    ''' counted across the whole backup, not per block.
    ''' </summary>
    Public N_Attempt As Short
    ''' <summary>
    ''' One-shot request for the virtual keyboard. The first GestioneRichieste pass in state 0 with
    ''' a panel model other than 15 shows frmTastiera and clears the flag, so the form is not opened
    ''' again on later passes.
    ''' </summary>
    Public TastieraVirtuale As Boolean

    Public N_Famiglia As Byte
    Public OpzioniReport As UInt16    ' Opzioni di reportistica

    Public fmainform As frmMain

    ''' <summary>
    ''' CentraleCorrente is the plant open in the editor. CentraleXScarico receives a complete
    ''' download and is either a new plant or CentraleCorrente itself. CentraleXMonitor is built for
    ''' a monitor download when the form's model differs from the panel's. CentraleXEventi receives
    ''' the names read during event download.
    ''' </summary>
    Public CentraleCorrente As CCentrale
    Public CentraleXEventi As CCentrale
    Public CentraleXMonitor As CCentrale
    Public CentraleXScarico As CCentrale

    Public StatoSessioneCorrente As Short
    ''' <summary>
    ''' Chooses the branch GestioneRichieste takes. 0 dispatches the selected action, 1 and 7 do
    ''' nothing, and 2 to 6 handle a request that did not complete; within that range 6 only resets
    ''' communication, without the failure message.
    ''' </summary>
    Public StatoRichiesta As Short

    ''' <summary>
    ''' Expected length in bytes of the file the driver writes for the current read. GestioneEventi
    ''' and BackUpEEPROM_NP accept a file only when FileLen equals it exactly, so it must be set
    ''' before each read is requested. Main starts it at 0.
    ''' </summary>
    Public LenFileAttesa As Short
    Public NAreaDati As Byte

    Public LastFirwareVersionRead As String

    ''' <summary>
    ''' Win32 PlaySoundA from winmm.dll. The SND_ constants below are its flag values, combined with
    ''' Or into dwFlags.
    ''' </summary>
    Declare Function PlaySound Lib "winmm.dll" Alias "PlaySoundA" (ByVal lpszName As String, ByVal hModule As Integer, ByVal dwFlags As Integer) As Integer

    Public Const SND_ALIAS As Integer = &H10000
    Public Const SND_ALIAS_ID As Integer = &H110000
    Public Const SND_ALIAS_START As Short = 0
    Public Const SND_APPLICATION As Integer = &H80
    Public Const SND_ASYNC As Integer = &H1
    Public Const SND_FILENAME As Integer = &H20000
    Public Const SND_LOOP As Integer = &H8
    Public Const SND_MEMORY As Integer = &H4
    Public Const SND_NODEFAULT As Integer = &H2
    Public Const SND_NOSTOP As Integer = &H10
    Public Const SND_NOWAIT As Integer = &H2000
    Public Const SND_PURGE As Integer = &H40
    Public Const SND_RESERVED As Integer = &HFF000000
    Public Const SND_RESOURCE As Integer = &H40004
    Public Const SND_SYNC As Integer = &H0
    Public Const SND_TYPE_MASK As Integer = &H170007
    Public Const SND_VALID As Integer = &H1F
    Public Const SND_VALIDFLAGS As Integer = &H17F007

    ''' <summary>
    ''' All plants loaded in the program. GestioneRichieste probes it for a free plant number, and
    ''' BloccaChildForm walks it to set editing rights and looks plants up in it by key.
    ''' </summary>
    Public ElencoCentrali As New CCentrali
    Public OperatoreCorrente As New COperatore

    Public USCITA As Boolean
    ''' <summary>
    ''' Raised by GetCommandLineArguments together with LclLanConnectionInfo.Valid, that is, only
    ''' when both a host address and an access code were given.
    ''' </summary>
    Public CodiceOperatoreAttivo As Boolean
    ''' <summary>
    ''' Action code dispatched by GestioneRichieste. 0 means no action, and the step handlers put it
    ''' back to 0 when an operation ends or aborts.
    ''' </summary>
    Public AzioneSelezionata As Short
    ''' <summary>
    ''' Block counter for the 32-block EEPROM file set, formatted with two digits in EEPRnn.dat and
    ''' EEPRDnnn.dat names.
    ''' </summary>
    Public NumeroDaScaricare As Byte
    ''' <summary>
    ''' Block counter for the 512-block EEPROM set. BackUpEEPROM_NP counts it up to 511 and
    ''' RestoreEEPROM_NP counts it down past 0. It names files with three digits, EEPR000.dat to
    ''' EEPR511.dat.
    ''' </summary>
    Public NumeroDaScaricare_int As Short
    Public TipoDaScaricare As Byte

    Public OLD_DRV_PATH As String
    ''' <summary>
    ''' NEW_DRV_PATH and NEW_BCK_PATH are joined to file names by plain concatenation, as in
    ''' NEW_BCK_PATH + "EEPR007.dat". Each must therefore already end with a path separator for the
    ''' files to land inside the folder. The first holds the driver's name and event files, the
    ''' second the EEPROM backup blocks.
    ''' </summary>
    Public NEW_DRV_PATH As String
    Public NEW_BCK_PATH As String
    Public OLD_BCK_PATH As String
    Public DRV_UP_FILE As String
    Public DRV_DN_FILE As String

    Public CopiaDiArea As CArea 'Un'area candidata ad essere copiata
    Public CopiaDiLinea As CLinea
    Public CopiaDiUscita As CUscita
    Public CopiaDiCanale As CCanale
    Public CopiaDiUtente As CUtente
    Public CopiaDiAzione As CAzione
    Public CopiaDiConnessione As CConnessione
    Public CopiaDiTastiera As CTastiera
    Public CopiaDiInseritore As CInseritore
    Public CopiaDiModAudio As CMicrofono
    Public CopiaDiWLDevice As CWLDevice
    Public Falso As New Microsoft.VisualBasic.Compatibility.VB6.FixedLengthString(5)

    ''' <summary>
    ''' Byte length of a plant CRC table. Position 105 passed to IsSameCRC reads indices 104 and
    ''' 105, the last two of 106 bytes.
    ''' </summary>
    Public Const CRCLen As Integer = 106

    ''' <summary>
    ''' Connection settings taken from the command line. GetCommandLineArguments first gives every
    ''' field a default and then overwrites fields from the switches. Valid becomes True only when
    ''' both -o and -c carried a non-empty value, and only then does Main authenticate with
    ''' LocalUser and LocalPassword.
    ''' </summary>
    Public Structure TypeLclLanConnectionInfo

        Public LocalUser As String
        Public LocalPassword As String

        Public HostAddress As String
        Public HostPort As Integer
        Public AuthenticationPort As Integer

        Public AccessCode As String

        ''' <summary>
        ''' Up to six numeric parts from the -i switch, one per dot-separated field. Parts not
        ''' supplied keep their defaults of 127, 0, 0, 1, 0 and 0.
        ''' </summary>
        Public IpAddress1 As UInt16
        Public IpAddress2 As UInt16
        Public IpAddress3 As UInt16
        Public IpAddress4 As UInt16
        Public IpAddress5 As UInt16
        Public IpAddress6 As UInt16

        Public Valid As Boolean

    End Structure

    Public Enum MPEType As Integer
        CT_BUS = 0
        CT_BUS_GSM = 1
        MOD_WL = 2
        MOD_LAN = 3
        CT_BUS_GSM_ONLY = 4
        CT_BUS_FULL = 5
        Unknown = 255
    End Enum
    Public LclLanConnectionInfo As TypeLclLanConnectionInfo

    ''' <summary>
    ''' Object preselected on the command line. -SOT gives TypeOfObject, -SOI gives ObjectId and
    ''' -SOD gives DatabaseName, and ValidateSelectedObject derives ObjectKey from the first two.
    ''' </summary>
    Public Structure TypeLclSelectObj

        Public Valid As Boolean
        Public DatabaseName As String
        Public TypeOfObject As String

        Public ObjectId As String
        ''' <summary>
        ''' One-letter type prefix plus the id padded to at least two digits, for example "L07". It
        ''' stays empty when the type is unknown, or the id is missing or negative.
        ''' </summary>
        Public ObjectKey As String

    End Structure

    Public LclSelectObj As TypeLclSelectObj

    ''' <summary>
    ''' Start-up switches plus runtime flags that track upload and download progress.
    ''' GetCommandLineArguments clears every field before parsing, so no value survives from an
    ''' earlier state.
    ''' </summary>
    Public Structure TypeLclOptions

        Public Connect As Boolean
        Public ExitOnCompletion As Boolean

        Public BackGround As Boolean
        Public VirtualKeyboardMode As Boolean

        ''' <summary>
        ''' Panel model given with -OPN. It is PanelModel.Unknown when the switch is absent or its
        ''' value is not an integer.
        ''' </summary>
        Public CreatePlant As PanelModel

        ''' <summary>
        ''' Process exit code. Main returns it after the main form closes. GestioneRichieste sets it
        ''' to 129 and closes the form when a restore fails in auto-connect mode.
        ''' </summary>
        Public ExitCode As Integer
        Public UploadExecuted As Boolean
        Public UploadInProgress As Boolean
        Public FromSaveBtn As Boolean
        Public FromDownloadBtn As Boolean
        Public DownloadInProgress As Boolean
        Public DownloadFinished As Boolean
        Public AutoConnect As Boolean

    End Structure

    Public LclOptions As TypeLclOptions

    Public riConfiguration As CRemoteInterface

    ''' <summary>
    ''' IPC server channel created by StartRemoteService. It is held in a module field so the
    ''' channel object stays referenced for as long as the process runs.
    ''' </summary>
    Private ipcCh As System.Runtime.Remoting.Channels.Ipc.IpcServerChannel

    ''' <summary>
    ''' Entry point. STAThread puts the UI thread in the single-threaded apartment that Windows
    ''' Forms needs. The language is loaded before the single-instance check so its message is
    ''' localized. The command line is parsed before authentication because the credentials depend
    ''' on it. The main form runs only after successful verification, and the return value is
    ''' LclOptions.ExitCode, 0 unless something set it.
    ''' </summary>
    <STAThread()>
    Public Function Main() As Integer
        Dim RetCode As Integer = 0

        USCITA = False
        LenFileAttesa = 0
        NumeroDaScaricare = 0
        TipoDaScaricare = 0
        CodiceOperatoreAttivo = False
        AzioneSelezionata = 0

        Dim ModuleName As String = Process.GetCurrentProcess().MainModule.ModuleName
        ' GetProcessesByName expects the name without extension, so "X.exe" becomes "X".
        Dim ProcessName As String = System.IO.Path.GetFileNameWithoutExtension(ModuleName)

        Application.EnableVisualStyles()

        ' Language id stored in the registry under CE64T, Settings, Lingua through GetSetting,
        ' with "0" as the default. SetupCultureInfo maps 0 to it-IT.
        IDLingua = CShort(GetSetting("CE64T", "Settings", "Lingua", CStr(0)))
        SetupCultureInfo(IDLingua)

        ' GetProcessesByName also returns this process, so a count above 1 means another copy with
        ' the same executable name is running. The message is shown and End stops this copy before
        ' the registry, the remoting channel or the command line are touched.
        If Process.GetProcessesByName(ProcessName).Length > 1 Then
            MsgBox(GetLocaleString(IDLingua, "str" & CStr(1945)), MsgBoxStyle.Critical, My.Application.Info.Title)
            End
        End If

        modRegistry.RegisterApplicationIntoRegistry()
        ' The remote service starts only after the single-instance check, so a second copy never
        ' tries to open the same IPC port name.
        StartRemoteService()
        GetCommandLineArguments()

        ' fmainform holds the default frmMain instance. Module code reaches the form both through
        ' this field and through frmMain directly, and both refer to the same default instance.
        fmainform = frmMain
        'i limiti del modello della finestra principale finché un impianto non imposta il suo
        AggiornaModello(fmainform.Modello)
        ' frmVerifica gets the same COperatore instance that GestioneRichieste later reads for the
        ' operator level and consent checks.
        frmVerifica.CurrOp = OperatoreCorrente

        ' With a valid LAN connection and a user name from -u, the command-line credentials are
        ' used and the program runs connected. Otherwise whatever the login form's two text boxes
        ' hold is tried, with the operator upper-cased, and the program runs stand-alone. And
        ' evaluates both sides, which works here because LocalUser was initialised to an empty
        ' string.
        If LclLanConnectionInfo.Valid And LclLanConnectionInfo.LocalUser.Length > 0 Then
            frmVerifica.Authenticate(LclLanConnectionInfo.LocalUser, LclLanConnectionInfo.LocalPassword, False)
            fmainform.standAloneMode = False
        Else
            frmVerifica.Authenticate(UCase(frmVerifica.txtOperatore(0).Text), frmVerifica.txtOperatore(1).Text, True)
            fmainform.standAloneMode = True
        End If

        ' When verification fails, the message loop never starts and Main returns the current exit
        ' code at once.
        If frmVerifica.VerOK Then Application.Run(fmainform)

        RetCode = LclOptions.ExitCode
        Return RetCode
    End Function

    ''' <summary>
    ''' Builds LclSelectObj.ObjectKey from the type and id read off the command line. For example,
    ''' -SOTAREA and -SOI3 give prefix "A" and id 3, formatted "00", so ObjectKey becomes "A03". An
    ''' id of 123 yields "A123" because the format only pads. PLANT without -SOI leaves ObjectId
    ''' empty, so the method exits early and ObjectKey stays empty although Valid is True.
    ''' </summary>
    Private Sub ValidateSelectedObject()

        If LclSelectObj.TypeOfObject = String.Empty Then Exit Sub
        If LclSelectObj.ObjectId = String.Empty Then Exit Sub

        Dim TypeOfObjectPrefix As String = ""

        Select Case LclSelectObj.TypeOfObject
            Case "PLANT"
                TypeOfObjectPrefix = "Y"
            Case "AREA"
                TypeOfObjectPrefix = "A"
            Case "AUDIOMODULE"
                TypeOfObjectPrefix = "H"
            Case "EXTERNALMODULE"
                TypeOfObjectPrefix = "W"
            Case "INMODULE"
                TypeOfObjectPrefix = "I"
            Case "INSERITORE"
                TypeOfObjectPrefix = "C"
            Case "KEYBOARD"
                TypeOfObjectPrefix = "T"
            Case "LINE"
                TypeOfObjectPrefix = "L"
            Case "OUTMODULE"
                TypeOfObjectPrefix = "O"
            Case "OUTPUT"
                TypeOfObjectPrefix = "U"
            Case "PARTITION"
                TypeOfObjectPrefix = "P"
            ' Any other type leaves the prefix empty, so no key is built.
            Case Else
        End Select

        If TypeOfObjectPrefix.Length > 0 Then

            Dim ObjectIdValue As Integer = Int(LclSelectObj.ObjectId)

            ' A negative id leaves ObjectKey as it was, which is empty after
            ' GetCommandLineArguments.
            If ObjectIdValue >= 0 Then
                LclSelectObj.ObjectKey = TypeOfObjectPrefix + ObjectIdValue.ToString("00")
            End If
        End If


    End Sub

    ''' <summary>
    ''' Publishes CRemoteInterface over a named IPC channel so other local processes can call it at
    ''' the URI "ConfigurationRemoteInterfaceURI". Singleton mode means one shared server object
    ''' serves every client call. Any exception is caught and dropped, so start-up continues without
    ''' the remote service.
    ''' </summary>
    Private Sub StartRemoteService()

        Try
            Dim propertyMap As Hashtable = New System.Collections.Hashtable()
            propertyMap.Add("portName", "RemoteProgrammerSicurezza")
            ' exclusiveAddressUse False lets the pipe name be opened without exclusive ownership.
            ' secure False turns off channel authentication for this channel.
            propertyMap.Add("exclusiveAddressUse", False)
            propertyMap.Add("secure", False)

            ipcCh = New System.Runtime.Remoting.Channels.Ipc.IpcServerChannel(CType(propertyMap, IDictionary), Nothing)
            ' The False argument means no security is required when the channel is registered,
            ' which matches the channel's own secure setting.
            System.Runtime.Remoting.Channels.ChannelServices.RegisterChannel(ipcCh, False)

            System.Runtime.Remoting.RemotingConfiguration.RegisterWellKnownServiceType(GetType(CRemoteInterface), "ConfigurationRemoteInterfaceURI", System.Runtime.Remoting.WellKnownObjectMode.Singleton)

            Dim nServiceConfigurationTypes() As System.Runtime.Remoting.WellKnownServiceTypeEntry

            nServiceConfigurationTypes = System.Runtime.Remoting.RemotingConfiguration.GetRegisteredWellKnownServiceTypes()

        Catch ex As Exception
            Dim Message As String = ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' Resets every command-line setting to its default, then scans the arguments once. Each
    ''' argument is matched by a case-sensitive prefix: two characters for -o, -i, -p, -t, -c, -u
    ''' and -s, and four for the -SO and -OP switches. The value is taken from the rest of the same
    ''' argument, so "-t50010" sets HostPort to 50010. Unmatched arguments are ignored.
    ''' ValidateSelectedObject runs last because it needs both -SOT and -SOI.
    ''' </summary>
    Private Sub GetCommandLineArguments()

        LclLanConnectionInfo.LocalUser = ""
        LclLanConnectionInfo.LocalPassword = ""

        ' The defaults point at the local host on port 50002. AuthenticationPort stays -1 unless
        ' -p is given.
        LclLanConnectionInfo.HostAddress = "127.0.0.1"
        LclLanConnectionInfo.HostPort = 50002

        LclLanConnectionInfo.AuthenticationPort = -1

        LclLanConnectionInfo.AccessCode = ""

        LclLanConnectionInfo.IpAddress1 = 127
        LclLanConnectionInfo.IpAddress2 = 0
        LclLanConnectionInfo.IpAddress3 = 0
        LclLanConnectionInfo.IpAddress4 = 1
        LclLanConnectionInfo.IpAddress5 = 0
        LclLanConnectionInfo.IpAddress6 = 0

        LclLanConnectionInfo.Valid = False

        LclSelectObj.Valid = False

        LclSelectObj.DatabaseName = String.Empty
        LclSelectObj.ObjectId = String.Empty
        LclSelectObj.ObjectKey = String.Empty
        LclSelectObj.TypeOfObject = String.Empty

        LclOptions.Connect = False
        LclOptions.ExitOnCompletion = False

        LclOptions.BackGround = False
        LclOptions.VirtualKeyboardMode = False

        LclOptions.CreatePlant = Pelromex.Utils.PanelModel.Unknown

        LclOptions.ExitCode = 0
        LclOptions.UploadExecuted = False
        LclOptions.UploadInProgress = False

        LclOptions.FromSaveBtn = False
        LclOptions.FromDownloadBtn = False
        LclOptions.DownloadInProgress = False
        LclOptions.DownloadFinished = False

        LclOptions.AutoConnect = False

        If Environment.GetCommandLineArgs().Length > 1 Then


            Dim ExistHostAddress As Boolean = False
            Dim ExistAccessCode As Boolean = False

            For i As Integer = 1 To Environment.GetCommandLineArgs().Length - 1

                Dim sValue As String = Environment.GetCommandLineArgs().GetValue(i).ToString()


                ' The prefix comparisons are ordinal and case-sensitive. That is what keeps
                ' "-SOT..." out of the "-s" branch and "-OPC" out of the "-o" branch. The
                ' two-letter switches must stay lower case and the four-letter ones upper case for
                ' the order of these tests to hold.
                If sValue.Substring(0, 2) = "-o" Then

                    LclLanConnectionInfo.HostAddress = sValue.Substring(2, sValue.Length - 2)
                    If LclLanConnectionInfo.HostAddress.Length > 0 Then
                        ExistHostAddress = True
                    End If

                ElseIf sValue.Substring(0, 2) = "-i" Then

                    Dim IpAddresses() As String = sValue.Substring(2, sValue.Length - 2).Split(".")

                    If IpAddresses.Length > 0 Then
                        LclLanConnectionInfo.IpAddress1 = Convert.ToUInt16(IpAddresses(0))
                    End If

                    If IpAddresses.Length > 1 Then
                        LclLanConnectionInfo.IpAddress2 = Convert.ToUInt16(IpAddresses(1))
                    End If

                    If IpAddresses.Length > 2 Then
                        LclLanConnectionInfo.IpAddress3 = Convert.ToUInt16(IpAddresses(2))
                    End If

                    If IpAddresses.Length > 3 Then
                        LclLanConnectionInfo.IpAddress4 = Convert.ToUInt16(IpAddresses(3))
                    End If

                    If IpAddresses.Length > 4 Then
                        LclLanConnectionInfo.IpAddress5 = Convert.ToUInt16(IpAddresses(4))
                    End If

                    If IpAddresses.Length > 5 Then
                        LclLanConnectionInfo.IpAddress6 = Convert.ToUInt16(IpAddresses(5))
                    End If

                ElseIf sValue.Substring(0, 2) = "-p" Then
                    ' -p sets the authentication port and -t the host port. Both parse the rest of
                    ' the argument with Convert.ToInt32.
                    LclLanConnectionInfo.AuthenticationPort = Convert.ToInt32(sValue.Substring(2, sValue.Length - 2))
                ElseIf sValue.Substring(0, 2) = "-t" Then
                    LclLanConnectionInfo.HostPort = Convert.ToInt32(sValue.Substring(2, sValue.Length - 2))
                ElseIf sValue.Substring(0, 2) = "-c" Then

                    LclLanConnectionInfo.AccessCode = sValue.Substring(2, sValue.Length - 2)
                    If LclLanConnectionInfo.AccessCode.Length > 0 Then
                        ExistAccessCode = True
                    End If

                ElseIf sValue.Substring(0, 2) = "-u" Then

                    ' When the switch is bare, raising i inside the For body makes the loop skip
                    ' the argument used as the value. "-u" followed by "admin" therefore sets
                    ' LocalUser to "admin" without "admin" being read as a switch.
                    LclLanConnectionInfo.LocalUser = sValue.Substring(2, sValue.Length - 2)
                    'il valore può seguire separato da uno spazio (-u nome)
                    If LclLanConnectionInfo.LocalUser.Length = 0 And i < Environment.GetCommandLineArgs().Length - 1 Then i += 1 : LclLanConnectionInfo.LocalUser = Environment.GetCommandLineArgs().GetValue(i).ToString()

                ElseIf sValue.Substring(0, 2) = "-s" Then

                    ' Same two forms as -u: "-sxyz", or a bare "-s" followed by the value as the
                    ' next argument, which is then skipped.
                    LclLanConnectionInfo.LocalPassword = sValue.Substring(2, sValue.Length - 2)
                    If LclLanConnectionInfo.LocalPassword.Length = 0 And i < Environment.GetCommandLineArgs().Length - 1 Then i += 1 : LclLanConnectionInfo.LocalPassword = Environment.GetCommandLineArgs().GetValue(i).ToString()

                ElseIf sValue.Substring(0, 4) = "-SOT" Then
                    ' A PLANT type alone marks the selection valid, since a whole plant needs no
                    ' id.
                    LclSelectObj.TypeOfObject = sValue.Substring(4, sValue.Length - 4)

                    If LclSelectObj.TypeOfObject = "PLANT" Then
                        LclSelectObj.Valid = True
                    End If

                ElseIf sValue.Substring(0, 4) = "-SOI" Then

                    ' -SOI counts only after a -SOT, so the order of the switches matters: an id
                    ' given before the type is dropped.
                    If LclSelectObj.TypeOfObject <> String.Empty Then
                        LclSelectObj.ObjectId = sValue.Substring(4, sValue.Length - 4)
                        LclSelectObj.Valid = True
                    End If

                ElseIf sValue.Substring(0, 4) = "-SOD" Then

                    LclSelectObj.DatabaseName = sValue.Substring(4, sValue.Length - 4)

                ElseIf sValue.Substring(0, 4) = "-OPC" Then
                    ' -OPC sets both AutoConnect and Connect. GestioneRichieste checks AutoConnect
                    ' to close with an exit code instead of prompting when a restore fails.
                    LclOptions.AutoConnect = True
                    LclOptions.Connect = True
                ElseIf sValue.Substring(0, 4) = "-OPE" Then
                    LclOptions.ExitOnCompletion = True
                ElseIf sValue.Substring(0, 4) = "-OPB" Then
                    LclOptions.BackGround = True

                ElseIf sValue.Substring(0, 4) = "-OPK" Then
                    LclOptions.VirtualKeyboardMode = True
                ElseIf sValue.Substring(0, 4) = "-OPN" Then

                    ' TryParse writes into the enum field, so "-OPN7" selects model 7. A value
                    ' that is not an integer sets the field back to Unknown.
                    If Not Integer.TryParse(sValue.Substring(4, sValue.Length - 4), LclOptions.CreatePlant) Then
                        LclOptions.CreatePlant = Pelromex.Utils.PanelModel.Unknown
                    End If
                Else
                End If
            Next

            ' LAN mode needs both a host address and an access code. Either one alone leaves Valid
            ' False, and CodiceOperatoreAttivo is raised only together with Valid.
            If ExistHostAddress And ExistAccessCode Then
                LclLanConnectionInfo.Valid = True
                CodiceOperatoreAttivo = True
            End If
        End If

        ValidateSelectedObject()
    End Sub
    ''' <summary>
    ''' Moves the current operation on by one step per call, according to StatoRichiesta and
    ''' AzioneSelezionata. In state 0 the action switch runs first, then the complete-upload and
    ''' restore checks in the same call. Complete download, monitor download, EEPROM backup,
    ''' complete upload and restore are each started or advanced here, and every start is preceded
    ''' by the operator rights check.
    ''' </summary>
    Sub GestioneRichieste()

        Select Case StatoRichiesta

            Case 0
                Select Case AzioneSelezionata

                    ' Complete download from the panel. The rights check on a multi-area panel
                    ' needs the first character of the session code to equal the operator's
                    ' Opzioni. On other panels it needs Opzioni to be at most
                    ' OpConsGestioneCentrale. A super-admin always passes, and a failed check
                    ' closes the session and leaves without starting.
                    Case cmScaricoCompleto
                        If SM_Scarico.isScaricoSMRunning = False Then
                            If IsCentraleMultiarea(fmainform.ModelloDaCentrale) Then
                                If Not ((Left(fmainform.CodiceUtenteSessione, 1) = OperatoreCorrente.Opzioni) Or (OperatoreCorrente.Livello = COperatore.CE64TLivelli.OpLivSuperAdmin)) Then
                                    fmainform.AttivaSessione(False)
                                    Exit Sub
                                End If
                            Else
                                If Not ((OperatoreCorrente.Opzioni <= COperatore.CE64TConsensi.OpConsGestioneCentrale) Or (OperatoreCorrente.Livello = COperatore.CE64TLivelli.OpLivSuperAdmin)) Then
                                    fmainform.AttivaSessione(False)
                                    Exit Sub
                                End If
                            End If

                            If DAINVIO = True Then
                                DAINVIO = False
                            End If

                            If frmMain.LclCE64DRv.CE64TDrvStatoConnessione = CE64T_STATO_SCARICO_CENTRALE Then

                                ' Only PanelFamily.DEFENDER panels are downloaded here. Other
                                ' families reach the messages at the end, with a separate message
                                ' when the family value is 255, and the connection is dropped.
                                If GetFamigliaCentrale(fmainform.ModelloDaCentrale) = PanelFamily.DEFENDER Then

                                    ' With no open plant, a new plant object is made to receive
                                    ' the download. Its number is the first candidate, counting up
                                    ' from 1, that ElencoCentrali.Contains does not report. With
                                    ' an empty list it stays 0.
                                    If CentraleCorrente Is Nothing Then

                                        CentraleXScarico = New CCentrale
                                        CentraleXScarico.Numero = 0

                                        If ElencoCentrali.Elenco.Count <> 0 Then
                                            Do
                                                CentraleXScarico.Numero = CentraleXScarico.Numero + 1
                                            Loop While ElencoCentrali.Contains(CentraleXScarico)
                                        End If

                                        CentraleXScarico.IsEvoPlant = True

                                        CentraleXScarico.ModelloCentrale = fmainform.ModelloDaCentrale
                                        ' AggiornaModello runs before CreaStruttura and
                                        ' ImpostaUsciteOnBoard so the module-wide limits already
                                        ' match the panel's model when the structure is built.
                                        AggiornaModello(CByte(CentraleXScarico.ModelloCentrale))
                                        CentraleXScarico.CreaStruttura()
                                        CentraleXScarico.ImpostaUsciteOnBoard()
                                        N_Attempt = 0
                                        SM_Scarico.IniziaScaricoCompletoSM()

                                        DumpCRC(CentraleXScarico.CodiceCRC)

                                    Else
                                        ' An open plant that is not an Evo plant is never
                                        ' overwritten. A fresh plant is created exactly as in the
                                        ' branch above.
                                        If CentraleCorrente.IsEvoPlant = False Then

                                            CentraleXScarico = New CCentrale
                                            CentraleXScarico.Numero = 0

                                            If ElencoCentrali.Elenco.Count <> 0 Then
                                                Do
                                                    CentraleXScarico.Numero = CentraleXScarico.Numero + 1
                                                Loop While ElencoCentrali.Contains(CentraleXScarico)
                                            End If

                                            CentraleXScarico.IsEvoPlant = True

                                            CentraleXScarico.ModelloCentrale = fmainform.ModelloDaCentrale
                                            AggiornaModello(CByte(CentraleXScarico.ModelloCentrale))
                                            CentraleXScarico.CreaStruttura()
                                            CentraleXScarico.ImpostaUsciteOnBoard()
                                            N_Attempt = 0
                                            SM_Scarico.IniziaScaricoCompletoSM()

                                            DumpCRC(CentraleXScarico.CodiceCRC)

                                        Else
                                            'In alcuni casi di mancata risposta del driver
                                            'la variabile CentraleXScarico può puntare ad una centrale
                                            'diversa da quella sulla cui scheda si sta lavorando.
                                            CentraleXScarico = CentraleCorrente

                                            ' The open plant is reused only when its model equals
                                            ' the one the panel reports. A mismatch shows a
                                            ' message, resets communication and disconnects
                                            ' without downloading.
                                            If CentraleXScarico.ModelloCentrale = fmainform.ModelloDaCentrale Then
                                                N_Attempt = 0

                                                'presetta la variabile VerificaModuli a false
                                                VerificaModuli = False

                                                'avvia lo scarico completo
                                                SM_Scarico.IniziaScaricoCompletoSM()
                                            Else
                                                MsgBox(GetLocaleString(IDLingua, "str1611"), MsgBoxStyle.OkOnly, My.Application.Info.Title)
                                                frmMain.ResetComunicazione()
                                                frmMain.Connetti(False)
                                            End If
                                        End If
                                    End If
                                Else
                                    If CInt(GetFamigliaCentrale(fmainform.ModelloDaCentrale)) = 255 Then
                                        MsgBox(GetLocaleString(IDLingua, "str8122"), MsgBoxStyle.OkOnly, My.Application.Info.Title)
                                    Else
                                        MsgBox(GetLocaleString(IDLingua, "str1611"), MsgBoxStyle.OkOnly, My.Application.Info.Title)
                                    End If
                                    frmMain.ResetComunicazione()
                                    frmMain.Connetti(False)
                                End If
                            End If
                        Else

                            ' The download state machine is already running, so this call only
                            ' advances it one step, after clearing forceScarico.
                            fmainform.LclCE64DRv.forceScarico = False

                            Select Case GetFamigliaCentrale(fmainform.ModelloDaCentrale)
                                Case PanelFamily.DEFENDER
                                    SM_Scarico.ScaricoCompletoSM()
                                Case PanelFamily.CE64
                                Case Else
                            End Select
                        End If

                    ' Action code 3 only advances a download that is already running, and only
                    ' while the driver is in the panel-download state; it never starts one.
                    Case 3
                        If frmMain.LclCE64DRv.CE64TDrvStatoConnessione = CE64T_STATO_SCARICO_CENTRALE Then

                            Select Case GetFamigliaCentrale(fmainform.ModelloDaCentrale)
                                Case PanelFamily.DEFENDER
                                    SM_Scarico.ScaricoCompletoSM()
                                Case PanelFamily.CE64
                                Case Else
                            End Select
                        End If

                    ' EEPROM backup. On each call BackUpEEPROM_NP checks the block just read and
                    ' asks for the next one.
                    Case cmBackupEEPROM
                        fmainform.LclCE64DRv.forceScarico = False

                        Select Case GetFamigliaCentrale(fmainform.ModelloDaCentrale)
                            Case PanelFamily.DEFENDER
                                BackUpEEPROM_NP()
                            Case PanelFamily.CE64
                            Case Else
                        End Select

                    ' Monitor download. It uses the same rights check as the complete download,
                    ' but a failure also clears the pending upward request and the selected
                    ' action, so nothing is retried.
                    Case cmScaricoMonitor
                        If (IsCentraleMultiarea(fmainform.ModelloDaCentrale)) Then
                            If Not ((Left(fmainform.CodiceUtenteSessione, 1) = OperatoreCorrente.Opzioni) Or (OperatoreCorrente.Livello = COperatore.CE64TLivelli.OpLivSuperAdmin)) Then
                                fmainform.AttivaSessione(False)
                                fmainform.ReqDaEvadereUp = CE64TDriver.CE64TDrv.OpCodeConst.Ce64TDrvNoneReq
                                AzioneSelezionata = 0
                                Exit Sub
                            End If
                        Else
                            If Not ((OperatoreCorrente.Opzioni <= COperatore.CE64TConsensi.OpConsGestioneCentrale) Or (OperatoreCorrente.Livello = COperatore.CE64TLivelli.OpLivSuperAdmin)) Then
                                fmainform.AttivaSessione(False)
                                fmainform.ReqDaEvadereUp = CE64TDriver.CE64TDrv.OpCodeConst.Ce64TDrvNoneReq
                                AzioneSelezionata = 0
                                Exit Sub
                            End If
                        End If

                        ' forceScarico is raised here while the driver is in the panel-download
                        ' state, and the branch below runs only while the flag is set.
                        If frmMain.LclCE64DRv.CE64TDrvStatoConnessione = CE64T_STATO_SCARICO_CENTRALE Then
                            fmainform.LclCE64DRv.forceScarico = True
                        End If

                        If fmainform.LclCE64DRv.forceScarico Then

                            Select Case GetFamigliaCentrale(fmainform.ModelloDaCentrale)

                                Case PanelFamily.DEFENDER

                                    ' When the main form's model already equals the panel's, the
                                    ' running download is advanced. Otherwise AggiornaModello
                                    ' first switches the form to the panel's model, so the value
                                    ' read back from fmainform.Modello is the panel's model. The
                                    ' new structure drops its on-board lines, and the download is
                                    ' started and stepped once in the same call.
                                    If CInt(fmainform.Modello) = fmainform.ModelloDaCentrale Then
                                        SM_Scarico.ScaricoCompletoSM()
                                    Else

                                        CentraleXMonitor = Nothing
                                        AggiornaModello(CInt(fmainform.ModelloDaCentrale))

                                        CentraleXMonitor = New CCentrale
                                        CentraleXMonitor.ModelloCentrale = CInt(fmainform.Modello)

                                        CentraleXMonitor.CreaStruttura()
                                        CentraleXMonitor.EliminaLineeOnBoard()

                                        SM_Scarico.IniziaScaricoCompletoSM()
                                        SM_Scarico.ScaricoCompletoSM()

                                    End If

                                Case PanelFamily.CE64

                                Case Else

                            End Select
                        End If

                    Case Else


                End Select

                If (fmainform.ModelloDaCentrale <> 15) And (TastieraVirtuale = True) Then
                    frmTastiera.Show()
                    TastieraVirtuale = False
                End If

                '******************
                '*** DOWNLOADING ***
                '******************

                If AzioneSelezionata = cmInvioCompleto Then
                    ' Complete upload to the panel, checked after the action switch so it can
                    ' start in the same call. If it is not running yet, the rights check applies,
                    ' with the send ended on failure, and then the model must match before
                    ' IniziaInvioCompleto runs. If it is already running, InvioCompleto advances
                    ' it. Without an open plant nothing happens.
                    If isDownloadRunning() = False Then

                        If (IsCentraleMultiarea(fmainform.ModelloDaCentrale)) Then
                            If Not ((Left(fmainform.CodiceUtenteSessione, 1) = OperatoreCorrente.Opzioni) Or (OperatoreCorrente.Livello = COperatore.CE64TLivelli.OpLivSuperAdmin)) Then
                                fmainform.AttivaSessione(False) : fmainform.EndSendingConfigurationToDevice()
                                Exit Sub
                            End If
                        Else
                            If Not ((OperatoreCorrente.Opzioni <= COperatore.CE64TConsensi.OpConsGestioneCentrale) Or (OperatoreCorrente.Livello = COperatore.CE64TLivelli.OpLivSuperAdmin)) Then
                                fmainform.AttivaSessione(False) : fmainform.EndSendingConfigurationToDevice()
                                Exit Sub
                            End If
                        End If

                        If CentraleCorrente IsNot Nothing Then
                            If CentraleCorrente.ModelloCentrale = fmainform.ModelloDaCentrale Then
                                IniziaInvioCompleto()
                            Else
                                MsgBox(GetLocaleString(IDLingua, "str1611"), MsgBoxStyle.OkOnly, My.Application.Info.Title)
                                frmMain.ResetComunicazione()
                                frmMain.Connetti(False)
                            End If
                        End If
                    Else
                        If CentraleCorrente IsNot Nothing Then
                            InvioCompleto()
                        End If
                    End If
                End If

                '********************************
                '*** CASI DI ABEND OPERATORE ****
                '********************************
                If fmainform.ReqDaEvadereDn <> CE64TDriver.CE64TDrv.OpCodeConst.Ce64TDrvNoneReq Then
                    ' A restore advances only while a downward request is pending. Each call sends
                    ' the next block through RestoreEEPROM.
                    If AzioneSelezionata = cmRestoreEEPROM Then RestoreEEPROM()
                End If

            Case 1, 7

            ' A request did not complete. If a request is still pending and an action is selected,
            ' every state except 6 reports the failure to the form and ends the send. State 6 only
            ' resets communication and re-enables the menus. With no action selected, the request
            ' result is reset as well.
            Case 2 To 6

                If (fmainform.ReqDaEvadereUp <> 0) Or (fmainform.ReqDaEvadereDn <> 0) Then
                    If AzioneSelezionata <> 0 Then

                        If StatoRichiesta <> 6 Then 'Se diverso da upload in corso ed ho ricevuto un Nak

                            fmainform.SendingConfigurationResult(False)
                            fmainform.EndSendingConfigurationToDevice()

                            Select Case (fmainform.FamigliaCentrale)

                                Case PanelFamily.DEFENDER

                                    ' NumeroDaScaricare_int drops by one after each restore block,
                                    ' so 510 means the failure came right after the block numbered
                                    ' 511 was handed over. In auto-connect mode the program then
                                    ' closes with exit code 129 instead of showing a prompt.
                                    If (AzioneSelezionata = cmRestoreEEPROM) And (NumeroDaScaricare_int = 510) Then
                                        If LclOptions.AutoConnect Then
                                            LclOptions.ExitCode = 129
                                            fmainform.Close()
                                        Else
                                            If MsgBox(GetLocaleString(IDLingua, "str1946") + vbCrLf + GetLocaleString(IDLingua, "str1611"), MsgBoxStyle.OkOnly, My.Application.Info.Title) = vbOK Then
                                                frmMain.ResetComunicazione()
                                                fmainform.VisualizzaGaugeBar(False)
                                                fmainform.SetAllMenu(True)
                                                fmainform.ResetRisultatoRichiesta()
                                            End If
                                        End If
                                    Else
                                        ' The second message key comes from the state, so
                                        ' StatoRichiesta 4 gives "str" + 1949, that is "str1949".
                                        If MsgBox(GetLocaleString(IDLingua, "str1946") + vbCrLf + GetLocaleString(IDLingua, "str" + (1945 + StatoRichiesta).ToString()), MsgBoxStyle.OkOnly, My.Application.Info.Title) = vbOK Then
                                            frmMain.ResetComunicazione()
                                            fmainform.VisualizzaGaugeBar(False)
                                            fmainform.SetAllMenu(True)
                                            fmainform.ResetRisultatoRichiesta()
                                            fmainform.AttivaSessione(False)
                                        End If
                                    End If
                                Case PanelFamily.CE64

                            End Select
                        Else
                            frmMain.ResetComunicazione()
                            fmainform.VisualizzaGaugeBar(False)
                            fmainform.SetAllMenu(True)
                        End If
                    Else
                        frmMain.ResetComunicazione()
                        fmainform.VisualizzaGaugeBar(False)
                        fmainform.SetAllMenu(True)
                        fmainform.ResetRisultatoRichiesta()
                    End If
                End If

        End Select
    End Sub

    ''' <summary>
    ''' Tells whether the upload state machine is running. Only PanelFamily.DEFENDER is queried;
    ''' every other family gets the Boolean default False.
    ''' </summary>
    Function isDownloadRunning() As Boolean

        Select Case fmainform.FamigliaCentrale

            Case PanelFamily.DEFENDER
                isDownloadRunning = SM_invio.isInvioSMRunning

            Case PanelFamily.CE64

            Case Else
        End Select

    End Function

    ''' <summary>
    ''' Before a complete upload starts, every external module of the open plant is checked.
    ''' Modified refreshes the plant's document window and carries on. Errore refreshes it, clears
    ''' the action, re-enables the menus, calls BloccaChildForm(True) to make the documents editable
    ''' again, and stops. The upload state machine starts only when the loop completes. The window
    ''' is found in frmChildren under the plant number as a string key.
    ''' </summary>
    Sub IniziaInvioCompleto()

        N_Attempt = 0

        Dim Modulo As CModuloEsterno

        Select Case fmainform.FamigliaCentrale

            Case PanelFamily.DEFENDER

                For Each Modulo In CentraleCorrente.ModuliEsterni

                    Select Case Modulo.CheckSetup()

                        Case Check.OK

                        Case Check.Modified
                            With CType(fmainform.frmChildren.Item(CStr(CentraleCorrente.Numero)), frmDocument)
                                .InitTreeCentrale()
                                .InitTreeHardWare()
                                .InitPicDocument()
                            End With

                        Case Check.Errore

                            With CType(fmainform.frmChildren.Item(CStr(CentraleCorrente.Numero)), frmDocument)
                                .InitTreeCentrale()
                                .InitTreeHardWare()
                                .InitPicDocument()
                            End With
                            AzioneSelezionata = 0
                            fmainform.SetAllMenu(True)
                            BloccaChildForm(True)
                            Exit Sub

                    End Select
                Next

                SM_invio.IniziaInvioCompletoSM()

            Case PanelFamily.CE64

        End Select

    End Sub

    Private Sub InvioCompleto()
        SM_invio.InvioCompletoSM()
    End Sub

    ''' <summary>
    ''' Date and time of the next switch from summer to standard time, the last Sunday of October at
    ''' 03:00. It starts at October 31 of the current year and moves to the next year once that
    ''' moment has passed. It then steps back one day at a time, at most six steps, until it lands
    ''' on a Sunday. It uses the local clock.
    ''' </summary>
    Function DataOraSolare() As Date
        'ritorna la data ora del passaggio dal legale al solare
        Dim mese, giorno, ora, Anno As Short

        giorno = 31

        mese = 10
        Anno = Now.Year

        ora = 3

        DataOraSolare = New Date(Anno, mese, giorno, ora, 0, 0)

        If Not (Now < DataOraSolare) Then
            DataOraSolare = DateAdd(DateInterval.Year, 1, DataOraSolare)
        End If

        While Weekday(DataOraSolare) <> vbSunday
            DataOraSolare = DateAdd(DateInterval.Day, -1, DataOraSolare)
        End While

    End Function

    ''' <summary>
    ''' Same method for the switch to summer time: October 31 at 03:00 is replaced by March 31 at
    ''' 02:00, so the result is the last Sunday of March.
    ''' </summary>
    Function DataOraLegale() As Date
        'ritorna la data ora del passaggio dal solare al legale
        Dim mese, giorno, ora, Anno As Short

        giorno = 31

        mese = 3
        Anno = Now.Year

        ora = 2
        DataOraLegale = New Date(Anno, mese, giorno, ora, 0, 0)

        If Not (Now < DataOraLegale) Then
            DataOraLegale = DateAdd(DateInterval.Year, 1, DataOraLegale)
        End If

        While Weekday(DataOraLegale) <> vbSunday
            DataOraLegale = DateAdd(DateInterval.Day, -1, DataOraLegale)
        End While
    End Function

    ''' <summary>
    ''' Event-reading state machine keyed on ReqDaEvadereUp. In ReadEvents, once the driver's file
    ''' exists with the expected length, Parametro1 picks which names file to fetch next through
    ''' ScaricaNomi. When no names are left to fetch, the names are loaded into CentraleXEventi and
    ''' the request moves to ReadEvents2. ReadEvents2 fetches the event file of the selected area
    ''' and fills the frmEventi grid.
    ''' </summary>
    Sub GestioneEventi()
        Dim TypeComp As Byte = 0
        Dim FName As String
        Dim FileToSearch As String = ""
        Dim StringaComp As String = ""

        Select Case fmainform.ReqDaEvadereUp

            Case CE64TDriver.CE64TDrv.OpCodeConst.Ce64TDrvNoneReq

            Case CE64TDriver.CE64TDrv.OpCodeConst.CE64TDrvReadEvents

                TypeComp = 0

                FName = fmainform.NomeFile

                If System.IO.File.Exists(FName) Then
                    ' A length mismatch issues the same read request again, so a short file is
                    ' read again on the next call. A missing file ends the operation and restores
                    ' the menus.
                    If FileLen(FName) = LenFileAttesa Then

                        Select Case fmainform.Parametro1

                            Case CE64TDriver.CE64TDrv.TipoDaScaricare.ComposizioneGenerale
                                FileToSearch = NEW_DRV_PATH + "NomiUAT.dat"
                                TypeComp = 1
                            Case CE64TDriver.CE64TDrv.TipoDaScaricare.ModuliEterni
                                FileToSearch = NEW_DRV_PATH + "NomiParca.dat"
                                TypeComp = 2
                            Case CE64TDriver.CE64TDrv.TipoDaScaricare.ConfigurazioneMultiarea
                                FileToSearch = NEW_DRV_PATH + "NomiCoModIn.dat"
                                TypeComp = 3
                            Case CE64TDriver.CE64TDrv.TipoDaScaricare.ConnessioniInternet
                                FileToSearch = NEW_DRV_PATH + "NomiConn.dat"
                                TypeComp = 4
                            Case CE64TDriver.CE64TDrv.TipoDaScaricare.ResidualiEProgrammazioni
                                FileToSearch = NEW_DRV_PATH + "NomiAltro.dat"
                                TypeComp = 5
                            Case CE64TDriver.CE64TDrv.TipoDaScaricare.Utenti
                                FileToSearch = NEW_DRV_PATH + "NomiGenUsr.dat"
                                TypeComp = 6
                            ' Value 6, and any value not listed, leaves TypeComp at 0, which
                            ' switches to reading events.
                            Case 6
                                TypeComp = 0
                        End Select

                        If TypeComp > 0 Then

                            ' The caption key comes from TypeComp, so TypeComp 3 uses "str" +
                            ' 1645, that is "str1645".
                            StringaComp = GetLocaleString(IDLingua, "str" + (1642 + TypeComp).ToString)
                            fmainform.ScriviCaption(StringaComp)

                            fmainform.ScaricaNomi(TypeComp, FileToSearch, StringaComp)
                        Else
                            CentraleXEventi.LeggiNomi(CRC)
                            StringaComp = GetLocaleString(IDLingua, "str1664")
                            fmainform.ScriviCaption(StringaComp)

                            fmainform.ReqDaEvadereUp = CE64TDriver.CE64TDrv.OpCodeConst.CE64TDrvReadEvents2
                        End If
                    Else
                        fmainform.ReqDaEvadereUp = CE64TDriver.CE64TDrv.OpCodeConst.CE64TDrvReadEvents

                    End If

                Else
                    AzioneSelezionata = 0
                    fmainform.ReqDaEvadereUp = CE64TDriver.CE64TDrv.OpCodeConst.Ce64TDrvNoneReq
                    fmainform.AbilitaMenu()
                    fmainform.SetAllMenu(True)
                End If

            Case CE64TDriver.CE64TDrv.OpCodeConst.CE64TDrvReadEvents2

                fmainform.VisualizzaGaugeBar(True)
                fmainform.prgBarGauge1.Maximum = 1

                ' Event files are kept per area. frmEventi.EvArea counts from zero, so the driver
                ' file for EvArea 0 is built with area 1.
                FileToSearch = DRV_EVNT_FILE(NEW_DRV_PATH, frmEventi.EvArea + 1)

                fmainform.ScaricaEventi(FileToSearch)

                If System.IO.File.Exists(FileToSearch) Then
                    ' If the file exists but its length differs, nothing changes: the request
                    ' stays ReadEvents2 and the next call asks ScaricaEventi for it again.
                    If FileLen(FileToSearch) = LenFileAttesa Then

                        StringaComp = GetLocaleString(IDLingua, "str1664")

                        fmainform.lblGauge1.Text = StringaComp

                        fmainform.ScriviCaption(StringaComp)

                        fmainform.prgBarGauge1.Value = 1

                        ' frmEventi is shown only when it is not already Disponibile, so an open
                        ' grid is refilled in place.
                        If Not frmEventi.Disponibile Then
                            frmEventi.Show()
                        End If

                        '-------------------------------------
                        ' Visualizza il risultato nella grid
                        '-------------------------------------
                        frmEventi.RiempiGrigliaEventi()
                        fmainform.VisualizzaGaugeBar(False)
                        AzioneSelezionata = 0
                        fmainform.ReqDaEvadereUp = CE64TDriver.CE64TDrv.OpCodeConst.Ce64TDrvNoneReq

                        fmainform.AbilitaMenu()
                        fmainform.SetAllMenu(True)
                    End If
                Else
                    AzioneSelezionata = 0
                    fmainform.ReqDaEvadereUp = CE64TDriver.CE64TDrv.OpCodeConst.Ce64TDrvNoneReq

                    fmainform.AbilitaMenu()
                    fmainform.SetAllMenu(True)
                End If
            Case Else

        End Select

    End Sub
    Private Sub BackUpEEPROM()
        Dim TypeComp As Byte
        Dim FName As String
        Dim StringaComp As String = ""

        TypeComp = 0

        Select Case fmainform.ReqDaEvadereUp

            Case CE64TDriver.CE64TDrv.OpCodeConst.Ce64TDrvNoneReq

            Case CE64TDriver.CE64TDrv.OpCodeConst.CE64TDrvReadEEPROM

                FName = fmainform.NomeFile

                If System.IO.File.Exists(FName) Then
                    If FileLen(FName) = LenFileAttesa Then
                        If NumeroDaScaricare < 31 Then
                            NumeroDaScaricare = NumeroDaScaricare + 1
                            StringaComp = GetLocaleString(IDLingua, "str1902") & " (" & Format(NumeroDaScaricare, "00") & ") ..."
                            fmainform.ScriviCaption(StringaComp)
                            FName = (NEW_BCK_PATH + "EEPR" + Format(NumeroDaScaricare, "00") + ".dat")
                            fmainform.ConfBackUp(NumeroDaScaricare, FName, StringaComp)
                            AzioneSelezionata = cmBackupEEPROM
                        Else
                            AzioneSelezionata = 0
                            fmainform.ReqDaEvadereUp = CE64TDriver.CE64TDrv.OpCodeConst.Ce64TDrvNoneReq
                            fmainform.SetAllMenu(True)
                            fmainform.VisualizzaGaugeBar(False)
                            fmainform.RipristinaDaIcona()
                        End If
                    Else
                        N_Attempt = N_Attempt + 1

                        If N_Attempt <= NUM_TENTATIVI_UP Then
                            AzioneSelezionata = cmBackupEEPROM
                            fmainform.lblGauge1.Text = StringaComp
                            fmainform.ReqDaEvadereUp = CE64TDriver.CE64TDrv.OpCodeConst.CE64TDrvReadEEPROM
                        Else
                            fmainform.VisualizzaGaugeBar(False)
                            fmainform.ApriScaricato(False)
                        End If
                    End If
                Else
                    N_Attempt = N_Attempt + 1

                    If N_Attempt <= NUM_TENTATIVI_UP Then
                        AzioneSelezionata = cmBackupEEPROM
                        fmainform.lblGauge1.Text = StringaComp
                        fmainform.ReqDaEvadereUp = CE64TDriver.CE64TDrv.OpCodeConst.CE64TDrvReadEEPROM
                    Else
                        fmainform.VisualizzaGaugeBar(False)
                        fmainform.ApriScaricato(False)
                    End If
                End If

        End Select

    End Sub
    ''' <summary>
    ''' Reads the panel EEPROM as 512 block files, EEPR000.dat to EEPR511.dat, one block per call.
    ''' When the block just written has the expected length, the counter advances and ConfBackUpNP
    ''' requests the next block into its own file. For example, counter 41 with a good file becomes
    ''' 42 and requests EEPR042.dat. After block 511 the backup ends and the menus return.
    ''' </summary>
    Private Sub BackUpEEPROM_NP()
        Dim TypeComp As Byte
        Dim FName As String
        Dim StringaComp As String = ""

        TypeComp = 0

        Select Case fmainform.ReqDaEvadereUp

            Case CE64TDriver.CE64TDrv.OpCodeConst.Ce64TDrvNoneReq

            Case CE64TDriver.CE64TDrv.OpCodeConst.CE64TDrvReadEEPROM_NP

                FName = fmainform.NomeFile

                If System.IO.File.Exists(FName) Then
                    If FileLen(FName) = LenFileAttesa Then
                        ' Only counter values below 511 request another block, so the last file
                        ' asked for is EEPR511.dat.
                        If NumeroDaScaricare_int < 511 Then
                            NumeroDaScaricare_int = NumeroDaScaricare_int + 1
                            StringaComp = GetLocaleString(IDLingua, "str1902") & " (" & Format(NumeroDaScaricare_int, "000") & ") ..."
                            fmainform.ScriviCaption(StringaComp)
                            FName = (NEW_BCK_PATH + "EEPR" + Format(NumeroDaScaricare_int, "000") + ".dat")
                            fmainform.ConfBackUpNP(NumeroDaScaricare_int, FName, StringaComp)
                            AzioneSelezionata = cmBackupEEPROM
                        Else
                            AzioneSelezionata = 0
                            fmainform.ReqDaEvadereUp = CE64TDriver.CE64TDrv.OpCodeConst.Ce64TDrvNoneReq
                            fmainform.SetAllMenu(True)
                            fmainform.VisualizzaGaugeBar(False)
                            fmainform.RipristinaDaIcona()
                        End If
                    Else
                        ' On a bad length or a missing file, the same block is requested again
                        ' while N_Attempt stays within NUM_TENTATIVI_UP. StringaComp is still
                        ' empty on this path, so the gauge label is cleared. Past the limit the
                        ' gauge is hidden and ApriScaricato(False) is called.
                        N_Attempt = N_Attempt + 1

                        If N_Attempt <= NUM_TENTATIVI_UP Then
                            AzioneSelezionata = cmBackupEEPROM
                            fmainform.lblGauge1.Text = StringaComp
                            fmainform.ReqDaEvadereUp = CE64TDriver.CE64TDrv.OpCodeConst.CE64TDrvReadEEPROM_NP
                        Else
                            fmainform.VisualizzaGaugeBar(False)
                            fmainform.ApriScaricato(False)
                        End If
                    End If
                Else
                    N_Attempt = N_Attempt + 1

                    If N_Attempt <= NUM_TENTATIVI_UP Then
                        AzioneSelezionata = cmBackupEEPROM
                        fmainform.lblGauge1.Text = StringaComp
                        fmainform.ReqDaEvadereUp = CE64TDriver.CE64TDrv.OpCodeConst.CE64TDrvReadEEPROM_NP
                    Else
                        fmainform.VisualizzaGaugeBar(False)
                        fmainform.ApriScaricato(False)
                    End If
                End If

        End Select

    End Sub

    ''' <summary>
    ''' Turns the backed-up block EEPRnn.dat into EEPRDnnn.dat. The source holds a 16-bit length at
    ''' position 1 and a type byte at position 3. The bytes from position 3 up to length + 2 are
    ''' copied to positions 1 onward, which drops the two-byte length field: with a length of 10,
    ''' positions 3 to 12 become 1 to 10. The function returns the new file name, or "" when the
    ''' check fails. File numbers 7 and 8 are fixed and must be free when it is called.
    ''' </summary>
    Function ScriviFileEEPROM() As String

        Dim BytInd As Short
        Dim TipoFile As Byte
        Dim BytGet As Byte
        Dim IniEnd As Short
        Dim FName1 As String
        Dim FName As String

        ScriviFileEEPROM = ""

        'File scaricato dalla centrale
        FName1 = NEW_BCK_PATH + "EEPR" + Format(NumeroDaScaricare, "00") + ".dat"
        'Create the file  "EEPRDN 00".dat
        FName = NEW_BCK_PATH + "EEPRDn" + Format(NumeroDaScaricare, "00") + ".dat"
        ' Any earlier output is deleted first, so after a failed type check no EEPRDn file from a
        ' previous run remains under that name.
        If System.IO.File.Exists(FName) Then
            Kill(FName)
        End If

        FileOpen(7, FName1, OpenMode.Binary)

        If Err.Number = 0 Then
            FileGet(7, BytInd, 1)
            FileGet(7, TipoFile, 3)

            ' A type byte other than &H14 closes the source and returns "", without creating the
            ' output file.
            If TipoFile <> &H14 Then
                FileClose(7)
                Exit Function
            End If

            If System.IO.File.Exists(FName) Then
                Kill(FName)
            End If
            FileOpen(8, FName, OpenMode.Binary)

            If Err.Number = 0 Then
                For IniEnd = 3 To BytInd + 2
                    FileGet(7, BytGet, IniEnd)
                    FilePut(8, BytGet, IniEnd - 2)
                Next

                ScriviFileEEPROM = FName
            Else
                FileClose(8)
                Kill(FName)
            End If

            FileClose(7)
            FileClose(8)

        Else
            FileClose(7)
            Kill(FName1)
        End If
    End Function

    ''' <summary>
    ''' Same conversion for the 512-block set. It uses three-digit names from NumeroDaScaricare_int
    ''' and needs the type byte &amp;H87 at position 3 instead.
    ''' </summary>
    Function ScriviFileEEPROMNP() As String

        Dim BytInd As Short
        Dim TipoFile As Byte
        Dim BytGet As Byte
        Dim IniEnd As Short
        Dim FName1 As String
        Dim FName As String

        ScriviFileEEPROMNP = ""

        'File scaricato dalla centrale
        FName1 = NEW_BCK_PATH + "EEPR" + Format(NumeroDaScaricare_int, "000") + ".dat"
        'Create the file  "EEPRDN 000".dat
        FName = NEW_BCK_PATH + "EEPRDn" + Format(NumeroDaScaricare_int, "000") + ".dat"

        If System.IO.File.Exists(FName) Then
            Kill(FName)
        End If
        'si possono fare direttamente il rinnominamento senza codifica, generando un file duplicato identico a dat e fileDN.dat

        FileOpen(7, FName1, OpenMode.Binary)

        If Err.Number = 0 Then
            FileGet(7, BytInd, 1)
            FileGet(7, TipoFile, 3)

            ' A type byte other than &H87 returns "", and RestoreEEPROM_NP then stops the restore.
            If TipoFile <> &H87 Then
                FileClose(7)
                Exit Function
            End If

            If System.IO.File.Exists(FName) Then
                Kill(FName)
            End If
            FileOpen(8, FName, OpenMode.Binary)

            If Err.Number = 0 Then
                For IniEnd = 3 To BytInd + 2
                    FileGet(7, BytGet, IniEnd)
                    FilePut(8, BytGet, IniEnd - 2)
                Next

                ScriviFileEEPROMNP = FName
            Else
                FileClose(8)
                Kill(FName)
            End If

            FileClose(7)
            FileClose(8)

        Else
            FileClose(7)
            Kill(FName1)
        End If
    End Function
    ''' <summary>
    ''' Restores always go through the 512-block routine.
    ''' </summary>
    Private Sub RestoreEEPROM()
        RestoreEEPROM_NP()
    End Sub
    Private Sub RestoreEEPROM_VP()
        Dim TypeComp As Byte
        Dim FName As String
        Dim StringaComp As String = ""

        TypeComp = 0

        Select Case fmainform.ReqDaEvadereDn

            Case CE64TDriver.CE64TDrv.OpCodeConst.Ce64TDrvNoneReq

            Case CE64TDriver.CE64TDrv.OpCodeConst.CE64TDrvReadEEPROM
                If NumeroDaScaricare < 32 Then
                    FName = ScriviFileEEPROM()
                    If FName <> "" Then
                        StringaComp = GetLocaleString(IDLingua, "str1903") & " (" & Format(NumeroDaScaricare, "00") & ") ..."
                        fmainform.ScriviCaption(StringaComp)
                        fmainform.ConfRestore(NumeroDaScaricare, FName, StringaComp)
                        NumeroDaScaricare = NumeroDaScaricare + 1
                        AzioneSelezionata = cmRestoreEEPROM
                    Else
                        AzioneSelezionata = 0
                        fmainform.SetAllMenu(True)
                        fmainform.ReqDaEvadereDn = CE64TDriver.CE64TDrv.OpCodeConst.Ce64TDrvNoneReq
                        fmainform.VisualizzaGaugeBar(False)

                    End If
                Else
                    AzioneSelezionata = 0
                    fmainform.SetAllMenu(True)
                    fmainform.ReqDaEvadereDn = CE64TDriver.CE64TDrv.OpCodeConst.Ce64TDrvNoneReq
                    fmainform.VisualizzaGaugeBar(False)
                    fmainform.RipristinaDaIcona()
                End If

        End Select

    End Sub
    ''' <summary>
    ''' Sends the backup blocks back to the panel in descending order, one per call. The number
    ''' shown counts up, since NumeroFileDn = 511 - counter: block 511 is shown as "000" and block 0
    ''' as "511". Each step converts the block with ScriviFileEEPROMNP, passes it to ConfRestoreNP
    ''' and lowers the counter. After block 0 the counter is -1, NumeroFileDn becomes 512, and the
    ''' next call finishes. A failed conversion stops the restore.
    ''' </summary>
    Private Sub RestoreEEPROM_NP()
        Dim TypeComp As Byte
        Dim FName As String
        Dim StringaComp As String = ""

        TypeComp = 0

        Select Case fmainform.ReqDaEvadereDn

            Case CE64TDriver.CE64TDrv.OpCodeConst.Ce64TDrvNoneReq

            Case CE64TDriver.CE64TDrv.OpCodeConst.CE64TDrvReadEEPROM_NP
                Dim NumeroFileDn As Short = 512 - NumeroDaScaricare_int - 1
                If NumeroFileDn < 512 Then
                    FName = ScriviFileEEPROMNP()
                    If FName <> "" Then
                        StringaComp = GetLocaleString(IDLingua, "str1903") & " (" & Format(NumeroFileDn, "000") & ") ..."
                        fmainform.ScriviCaption(StringaComp)
                        fmainform.ConfRestoreNP(NumeroDaScaricare_int, FName, StringaComp)
                        NumeroDaScaricare_int = NumeroDaScaricare_int - 1
                        AzioneSelezionata = cmRestoreEEPROM
                    Else
                        AzioneSelezionata = 0
                        fmainform.SetAllMenu(True)
                        fmainform.ReqDaEvadereDn = CE64TDriver.CE64TDrv.OpCodeConst.Ce64TDrvNoneReq
                        fmainform.VisualizzaGaugeBar(False)

                    End If
                Else
                    AzioneSelezionata = 0
                    fmainform.SetAllMenu(True)
                    fmainform.ReqDaEvadereDn = CE64TDriver.CE64TDrv.OpCodeConst.Ce64TDrvNoneReq
                    fmainform.VisualizzaGaugeBar(False)
                    fmainform.RipristinaDaIcona()
                End If

        End Select

    End Sub
    ''' <summary>
    ''' OnOff True allows editing and False locks it. Evo plants follow OnOff, while other plants
    ''' are always locked and marked as unmodified. UpDownActivity is set to the opposite of OnOff.
    ''' For each document form, the Name of its tree's root node serves as the plant key. Evo plants
    ''' keep tabs and list enabled and only the two trees follow OnOff; other plants keep the form
    ''' enabled with tabs and list disabled.
    ''' </summary>
    Sub BloccaChildForm(ByVal OnOff As Boolean)
        Dim MyFrm As frmDocument
        Dim Centrale As CCentrale

        For Each Centrale In ElencoCentrali.Elenco
            If Centrale.IsEvoPlant Then
                Centrale.EditEnabled = OnOff
            Else
                Centrale.EditEnabled = False
                Centrale.Modificato = False
            End If
        Next

        UpDownActivity = Not (OnOff)

        fmainform.AbilitaMenu()

        For Each MyFrm In fmainform.frmChildren
            MyFrm.Enabled = OnOff

            ' An exception for one form, such as from a tree with no nodes, is swallowed so the
            ' remaining forms are still handled. That form then keeps Enabled = OnOff.
            Try

                Dim centNumber As String = MyFrm.trvwCentrale.Nodes(0).Name
                Centrale = ElencoCentrali.Elenco.Item(centNumber)

                If Not Centrale Is Nothing Then
                    If Centrale.IsEvoPlant Then
                        MyFrm.TabControlDocuments.Enabled = True
                        MyFrm.lsvwDocument.Enabled = True

                        MyFrm.trvwCentrale.Enabled = OnOff
                        MyFrm.trvwHardWare.Enabled = OnOff

                    Else
                        MyFrm.Enabled = True
                        MyFrm.TabControlDocuments.Enabled = False
                        MyFrm.lsvwDocument.Enabled = False
                    End If
                End If
            Catch ex As Exception
            End Try

        Next

    End Sub

    ''' <summary>
    ''' TreeNodeCollection.Find matches node names without regard to case, and searches child nodes
    ''' when recurse is True. A single hit is returned even if its case differs from key. With
    ''' several hits, only nodes whose Name equals key under the case-sensitive CompareTo are kept,
    ''' and the last one wins. Searching "A1" among nodes "a1" and "A1" therefore yields the "A1"
    ''' node. The result is Nothing when nothing matches.
    ''' </summary>
    Function FindNode(ByVal root As TreeNodeCollection, ByVal key As String, Optional ByVal recurse As Boolean = True) As TreeNode

        Dim i As Integer
        Dim res() As TreeNode

        Dim res_node As TreeNode = Nothing

        res = root.Find(key, recurse)
        If Not res Is Nothing And res.Length <> 0 Then
            If res.Length = 1 Then
                ' tutto ok
                res_node = res(0)
            Else

                ' più risultati
                For i = 0 To (res.Length - 1)
                    If res(i).Name.CompareTo(key) = 0 Then
                        res_node = res(i)
                    End If
                Next

            End If
        End If

        Return res_node
    End Function

    ''' <summary>
    ''' Verifica se è minima versione firmware x la quale è attivo un setup
    ''' </summary>
    ''' <param name="ver1">Setup Version's form. example: function(ver1,ver2) would be pass as function("1.52","1.53")</param>
    ''' <param name="ver2">Firmware's Version. example: function(ver1,ver2) would be pass as function("1.52","1.53")</param>
    ''' <returns>true if ver1 is lower than ver2, false otherwise</returns>
    Function isVersionBelow(ByVal ver1 As String, ByVal ver2 As String) As Boolean

        ' Major and minor parts are taken from both strings. Each string must contain a dot
        ' whenever the majors are equal, because the minor parts are then read.
        Dim sfwVer As String() = ver1.Split(".")
        Dim sDevVer As String() = ver2.Split(".")

        ' A ver2 of "0.0", or one with major "0", always gives False. VB gives And precedence over
        ' Or, so the test reads major1 < major2 Or (major1 = major2 And minor1 < minor2). With
        ' Option Strict Off the string parts are compared as numbers, so ("1.9", "1.10") gives
        ' True.
        If ver2 = "0.0" Or sDevVer(0) = "0" Then

            Return False

        ElseIf Val(sfwVer(0)) < Val(sDevVer(0)) Or sfwVer(0) = Val(sDevVer(0)) And sfwVer(1) < Val(sDevVer(1)) Then

            Return True

        Else

            Return False

        End If


    End Function

    ''' <summary>
    ''' Searches the whole tree recursively through FindNode and does nothing when no node matches.
    ''' </summary>
    Sub RemoveNodeByKey(ByVal tvwCorr As System.Windows.Forms.TreeView, ByVal key As String)
        Dim res_node As TreeNode = FindNode(tvwCorr.Nodes, key)

        If Not res_node Is Nothing Then
            res_node.Remove()
        End If

    End Sub

    ''' <summary>
    ''' Bytes needed to hold size one-bit flags, rounded up: 14 gives 1 + 1 = 2, 64 gives 8, and 0
    ''' gives 0.
    ''' </summary>
    Private Function SizeInBytes(ByVal size As Integer) As Integer
        SizeInBytes = size \ 8 + Math.Min(size Mod 8, 1)
    End Function

    ''' <summary>
    ''' Sets the main form's model and recomputes every module-wide capacity limit from it. The
    ''' model switch gives the lines and outputs. Module counts are ceilings of what is left after
    ''' the on-board lines and outputs. Partitions, users and event sizes depend on the model class,
    ''' and super keys on the open plant's firmware. The _PROTOCOLLO limits are the same for every
    ''' model. GestioneRichieste calls this before CreaStruttura.
    ''' </summary>
    Sub AggiornaModello(ByRef Model As Byte)

        fmainform.Modello = CType(Model, PanelModel)

        Select Case Model
            Case 3, 6, 10

                NMAX_LINEE = 64
                NMAX_USCITE = 32

            Case 7, 11

                NMAX_LINEE = 64
                NMAX_USCITE = 32

            Case 4

                NMAX_LINEE = 12
                NMAX_USCITE = 14

            Case 5

                NMAX_LINEE = 8
                NMAX_USCITE = 14

            Case 12

                NMAX_LINEE = 24
                NMAX_USCITE = 22

            Case 13

                NMAX_LINEE = 32
                NMAX_USCITE = 22

            Case 14

                NMAX_LINEE = 64
                NMAX_USCITE = 32

            Case Else

                NMAX_LINEE = 8
                NMAX_USCITE = 14

        End Select

        ' Ceiling division of the outputs beyond the six on board. Model 12 has 22 - 6 = 16,
        ' giving 4 four-output modules and 2 eight-output modules. Model 4 has 14 - 6 = 8, giving
        ' 2 and 1.
        N_USCITE_ONBOARD = 6
        NMAX_MODULI_4USCITE = (NMAX_USCITE - N_USCITE_ONBOARD) \ 4
        If ((NMAX_USCITE - N_USCITE_ONBOARD) Mod 4) <> 0 Then
            NMAX_MODULI_4USCITE = NMAX_MODULI_4USCITE + 1
        End If

        NMAX_MODULI_8USCITE = (NMAX_USCITE - N_USCITE_ONBOARD) \ 8
        If ((NMAX_USCITE - N_USCITE_ONBOARD) Mod 8) <> 0 Then
            NMAX_MODULI_8USCITE = NMAX_MODULI_8USCITE + 1
        End If

        NMAX_AREE = 1

        ' Either 4 or 8 lines are on board. For example, 64 lines with 8 on board leave 56, giving
        ' 28 two-line, 14 four-line and 7 eight-line modules. With 8 lines and 8 on board every
        ' module count is 0.
        If Has_4_Lines_Onboard(CType(CInt(Model), PanelModel)) Then
            N_LINEE_ONBOARD = 4
        Else
            N_LINEE_ONBOARD = 8
        End If

        NMAX_MODULI_2LINEE = (NMAX_LINEE - N_LINEE_ONBOARD) \ 2
        If ((NMAX_LINEE - N_LINEE_ONBOARD) Mod 2) <> 0 Then
            NMAX_MODULI_2LINEE = NMAX_MODULI_2LINEE + 1
        End If

        NMAX_MODULI_4LINEE = (NMAX_LINEE - N_LINEE_ONBOARD) \ 4
        If ((NMAX_LINEE - N_LINEE_ONBOARD) Mod 4) <> 0 Then
            NMAX_MODULI_4LINEE = NMAX_MODULI_4LINEE + 1
        End If

        NMAX_MODULI_8LINEE = (NMAX_LINEE - N_LINEE_ONBOARD) \ 8
        If ((NMAX_LINEE - N_LINEE_ONBOARD) Mod 8) <> 0 Then
            NMAX_MODULI_8LINEE = NMAX_MODULI_8LINEE + 1
        End If

        ' Base models get 4 partitions, base-pro models 6 and all others 12, and NUM_ORD_PART
        ' follows that value.
        If Is_Base_Model(Model) Then
            NMAX_PARTIZIONI = 4
        Else
            If Is_Base_Pro_Model(Model) Then
                NMAX_PARTIZIONI = 6
            Else
                NMAX_PARTIZIONI = 12
            End If
        End If

        NUM_ORD_PART = NMAX_PARTIZIONI

        If Is_Base_Model(Model) Then
            NMAX_UTENTI = 8
            NMAX_PAC_EV = 50
        Else
            NMAX_UTENTI = 24
            NMAX_PAC_EV = 100
        End If
        NMAX_USCITE_MANUALI = NMAX_USCITE

        NMAX_MODULI_INPUT = 16
        NMAX_MODULI_OUTPUT = 8
        NMAX_INPUT_MODULO = 8
        NMAX_TASTIERE = 8
        NMAX_INPUT_TASTIERA = 2
        NMAX_INSERITORI = 8
        NMAX_SENSIBILITA = 256
        NMAX_AUDIO = 0
        NMAX_EV_SELEZIONATI = 16
        NMAX_EV_CANALE_SEL = 16
        NMAX_FESTE = 32
        NMAX_AZIONI = 40
        NMAX_VOICE_MSG = 16

        NMAX_CANALI = 40
        NMAX_CANALI_AD = 0
        NMAX_CONN = 64
        NMAX_CHIAVI_EL = 64
        NMAX_SERIALS = 242

        NMAX_SUPERTASTI = 4
        ' The open plant's firmware gives 12 super keys when its major part parses to 11 or more,
        ' as "11.2" parses to 11, and 4 otherwise. An unparsable major keeps the 4 set above, and
        ' with no open plant the value is also 4.
        If Not (CentraleCorrente Is Nothing) Then

            Dim FirmWareVersion As String = CentraleCorrente.FirmWare
            Dim MajorVersion As Integer

            If Integer.TryParse(FirmWareVersion.Split(".")(0), MajorVersion) Then
                If MajorVersion >= 11 Then
                    NMAX_SUPERTASTI = 12
                Else
                    NMAX_SUPERTASTI = 4
                End If
            End If
        Else
            NMAX_SUPERTASTI = 4
        End If

        NMAX_LED_TASTIERE = 4

        NMAX_REPORT = 16
        N_TIPI_PARTIZIONI = 7
        N_TIPI_LINEA = 8
        N_TIPI_RFL = 5
        N_OPT_LINEA = 6
        N_OPT_CHIAVE = 8

        NMAX_MPE = 6

        NMAX_AREE_PROTOCOLLO = 8
        NMAX_PARTIZIONI_PROTOCOLLO = 12
        NMAX_LINEE_PROTOCOLLO = 64
        NMAX_UTENTI_PROTOCOLLO = 24
        NMAX_USCITE_PROTOCOLLO = 32
        NMAX_MODULI_INPUT_PROTOCOLLO = 22
        NMAX_MODULI_OUTPUT_PROTOCOLLO = 8
        NMAX_INPUT_MODULO_PROTOCOLLO = 8
        NMAX_TASTIERE_PROTOCOLLO = 8
        NMAX_INPUT_TASTIERA_PROTOCOLLO = 2
        NMAX_INSERITORI_PROTOCOLLO = 16
        NMAX_SENSIBILITA_PROTOCOLLO = 256
        NMAX_AUDIO_PROTOCOLLO = 16
        NMAX_EV_SELEZIONATI_PROTOCOLLO = 16
        NMAX_EV_CANALE_SEL_PROTOCOLLO = 16
        NMAX_FESTE_PROTOCOLLO = 32
        NMAX_AZIONI_PROTOCOLLO = 40
        NMAX_CANALI_PROTOCOLLO = 32
        NMAX_CANALI_AD_PROTOCOLLO = 8
        NMAX_VOICE_MSG_PROTOCOLLO = 16
        NMAX_CONN_PROTOCOLLO = 64
        NMAX_CHIAVI_EL_PROTOCOLLO = 128

        NMAX_SERIALS_PROTOCOLLO = 242
        NMAX_REPORT_PROTOCOLLO = 16
        N_LINEE_ONBOARD_PROTOCOLLO = 8
        N_TIPI_PARTIZIONI_PROTOCOLLO = 7
        N_TIPI_LINEA_PROTOCOLLO = 8
        N_TIPI_RFL_PROTOCOLLO = 5
        N_OPT_LINEA_PROTOCOLLO = 6
        N_OPT_CHIAVE_PROTOCOLLO = 8

        ' Bit-mask widths in bytes through SizeInBytes: 64 lines need 8, 14 outputs need 2, 12
        ' partitions need 2, and 0 audio channels need 0.
        NBYTE_AREE = SizeInBytes(NMAX_AREE)
        NBYTE_LINEE = SizeInBytes(NMAX_LINEE)
        NBYTE_PARTIZIONI = SizeInBytes(NMAX_PARTIZIONI)
        NBYTE_USCITE = SizeInBytes(NMAX_USCITE)
        NBYTE_TASTIERE = SizeInBytes(NMAX_TASTIERE)
        NBYTE_AUDIO = SizeInBytes(NMAX_AUDIO)
        NBYTE_INSERITORI = SizeInBytes(NMAX_INSERITORI)
        NBYTE_SINOTTICI = 0
        NBYTE_INTERNET = 0
        NBYTE_UTENTI = SizeInBytes(NMAX_UTENTI)

    End Sub

    ''' <summary>
    ''' Does nothing when no plant is open.
    ''' </summary>
    Sub SetToBeSend(ByVal True_False As Boolean)
        If CentraleCorrente Is Nothing Then Exit Sub
        CentraleCorrente.SetToBeSent(True_False)
    End Sub
    Private Sub CheckAdmin()

        Dim UsrAdm As CUtente = Nothing

        If Not CentraleCorrente Is Nothing Then
            UsrAdm = CentraleCorrente.Utenti.Item("XTA")
        End If

        If Not UsrAdm Is Nothing Then
            If UsrAdm.Attivo Then
                If CONSENSI_ADMIN <> COperatore.CE64TConsensi.OpConsSuperAdmin Then
                    CONSENSI_ADMIN = COperatore.CE64TConsensi.OpConsSuperAdmin
                    CentraleCorrente.ToBeSent_ENABLE_ADMIN = True
                End If
            End If

            ' Imposta consenso a super amministratore solo n modo tale da non poter contrarne
            ' l'impostazione
            If CONSENSI_ADMIN = COperatore.CE64TConsensi.OpConsSuperAdmin Then
                If UsrAdm.Attivo = False Then
                    UsrAdm.Attivo = True
                End If
            End If
        End If

    End Sub
    Private Sub VerificaCRC(ByVal crc() As Byte)
        Dim ind As Short

        ListStep = Nothing
        ReDim Preserve ListStep(1, 0)
        ListStep(0, 0) = 85

        If IsSameCRC(crc, CentraleXScarico.CodiceCRC, 105) = False Then AddListStep(112, 0, 0, 0)
        If IsSameCRC(crc, CentraleXScarico.CodiceCRC, 79) = False Then AddListStep(12, 0, 0, 0)
        If IsSameCRC(crc, CentraleXScarico.CodiceCRC, 55) = False Then AddListStep(10, 0, 0, 0)
        If IsSameCRC(crc, CentraleXScarico.CodiceCRC, 57) = False Then AddListStep(10, 1, 0, 0)
        If IsSameCRC(crc, CentraleXScarico.CodiceCRC, 63) = False Then AddListStep(10, 2, 0, 0)
        If IsSameCRC(crc, CentraleXScarico.CodiceCRC, 69) = False Then AddListStep(10, 3, 0, 0)
        If IsSameCRC(crc, CentraleXScarico.CodiceCRC, 73) = False Then AddListStep(10, 4, 0, 0)
        If IsSameCRC(crc, CentraleXScarico.CodiceCRC, 75) = False Then AddListStep(10, 5, 0, 0)
        If IsSameCRC(crc, CentraleXScarico.CodiceCRC, 67) = False Then AddListStep(10, 6, 0, 0)

        If IsSameCRC(crc, CentraleXScarico.CodiceCRC, 103) = False Then AddListStep(31, 0, 0, 0)

        For ind = 0 To NMAX_AREE - 1 Step 1
            If IsSameCRC(crc, CentraleXScarico.CodiceCRC, 1 + ind * 2) = False Then AddListStep(1, ind, 0, 0)
        Next ind

        If IsSameCRC(crc, CentraleXScarico.CodiceCRC, 23) = False Then AddListStep(4, 0, 0, 0)
        If IsSameCRC(crc, CentraleXScarico.CodiceCRC, 53) = False Then AddListStep(9, 0, 0, 0)

        If IsSameCRC(crc, CentraleXScarico.CodiceCRC, 81) = False Then AddListStep(13, 0, 0, 0)
        If IsSameCRC(crc, CentraleXScarico.CodiceCRC, 17) = False Then AddListStep(2, 0, 0, 0)

        For ind = 0 To NMAX_USCITE - 1 Step 20
            If IsSameCRC(crc, CentraleXScarico.CodiceCRC, 19 + ind / 10) = False Then AddListStep(3, ind, 0, 0)
        Next ind

        For ind = 0 To NMAX_UTENTI Step 16
            If IsSameCRC(crc, CentraleXScarico.CodiceCRC, 25 + ind / 8) = False Then AddListStep(5, ind, 0, 0)
        Next ind

        If IsSameCRC(crc, CentraleXScarico.CodiceCRC, 51) = False Then AddListStep(8, 2, 0, 0)

        For ind = 0 To NMAX_AZIONI * NMAX_AREE - 1 Step 40
            If IsSameCRC(crc, CentraleXScarico.CodiceCRC, 35 + ind / 20) = False Then AddListStep(27, ind / 40, 0, 0)
        Next ind

        For ind = 0 To (NMAX_CANALI_PROTOCOLLO / 4) - 1 Step 4
            If IsSameCRC(crc, CentraleXScarico.CodiceCRC, 95 + ind / 2) = False Then AddListStep(17, ind, 0, 0)
        Next ind

        For ind = 0 To NMAX_CONN - 1 Step 16
            If IsSameCRC(crc, CentraleXScarico.CodiceCRC, 87 + ind / 8) = False Then AddListStep(16, ind, 0, 0)
        Next ind

    End Sub

    Sub DumpCRC(ByRef crc() As Byte)
        Dim ind As Integer
        Dim i As Integer
        Dim crcstr As String

        crcstr = ""

        For ind = 0 To (crc.Length / 2) - 1
            i = crc(2 * ind) * 256 + crc(2 * ind + 1)
            crcstr = crcstr + " " + i.ToString("X4")
            If (ind + 1) Mod 16 = 0 Then
                crcstr = ""
            End If
        Next ind

    End Sub

    Sub FileDump(ByRef filename As String)
        Dim ind As Integer
        Dim b As Byte
        Dim crcstr As String

        crcstr = ""

        Dim fileNr As Integer = FreeFile()
        FileOpen(fileNr, filename, OpenMode.Binary)

        For ind = 0 To FileLen(filename) - 1
            FileGet(fileNr, b)
            crcstr = crcstr + " " + b.ToString("X2")
            If (ind + 1) Mod 16 = 0 Then
                crcstr = ""
            End If
        Next ind

        FileClose(fileNr)
    End Sub

    ''' <summary>
    ''' Maps the stored language id to a culture: 1000 en-US, 10000 fr-FR, 11000 de-DE, 20000 es-ES,
    ''' 21000 pt-PT and 30000 el-GR. Any other id, including the default 0, stays it-IT. Both the UI
    ''' culture and the formatting culture of the current thread are set, so number and date formats
    ''' follow the language as well. InitLocaleDictionary then loads the strings for the same id.
    ''' </summary>
    Sub SetupCultureInfo(ByVal langId As Integer)

        Dim defaultCulture As String = "it-IT"

        Select Case langId

            Case 1000
                defaultCulture = "en-US"

            Case 10000
                defaultCulture = "fr-FR"

            Case 11000
                defaultCulture = "de-DE"

            Case 20000
                defaultCulture = "es-ES"

            Case 21000
                defaultCulture = "pt-PT"

            Case 30000
                defaultCulture = "el-GR"

        End Select


        Dim culture As CultureInfo = New CultureInfo(defaultCulture)

        Thread.CurrentThread.CurrentUICulture = culture
        Thread.CurrentThread.CurrentCulture = Thread.CurrentThread.CurrentUICulture

        InitLocaleDictionary(langId)

    End Sub

    ''' <summary>
    ''' Verifica se la versione del crc è aggiornata 
    ''' </summary>
    ''' <param name="pos"> posizione che determina l'aggiornamento</param>
    ''' <returns> true se i due byte di crc fino a pos coincidono </returns>
    Function IsSameCRC(ByRef crc1() As Byte, ByRef crc2() As Byte, ByVal pos As Integer) As Boolean
        ' Only the two bytes at indices pos - 1 and pos of each table are compared, so pos 23
        ' checks indices 22 and 23. pos must be at least 1 and less than the length of both
        ' arrays; other values raise an index error.
        Dim byteInd As Integer = pos - 1

        ' è sufficiente controllare i due byte ai quali fa riferimento pos
        If (crc1(byteInd) = crc2(byteInd)) And (crc1(pos) = crc2(pos)) Then
            Return True
        Else
            Return False
        End If

    End Function

End Module
