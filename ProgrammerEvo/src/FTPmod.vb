Imports System.Data.OleDb

Public Class FTPmod
    'indirizzo del server
    Dim strPrefix As String = "ftp://"
    Public strServer As String = ""
    Dim strUser As String = GetSetting("CE64T", "FTP", "User", "anonymous")
    Dim strPass As String = GetSetting("CE64T", "FTP", "Password", "")

    Dim strFileClient As String = "C:/"

    Dim strFolderServer As String = "/"

    ''' <summary>
    ''' Raised on every state change; handlers read the new States value from e.EventArgs.
    ''' </summary>
    Public Event Update(ByRef e As UpdateEventArgs)

    Property fileClient() As String
        Get
            Return strFileClient
        End Get
        Set(ByVal value As String)
            strFileClient = value
        End Set
    End Property


    ''' <summary>
    ''' Each upload step has an in-progress, an OK and an error value. UploadProcedure always ends
    ''' by raising ZERO_STATE.
    ''' </summary>
    Enum States
        'Stati relativi alla procedura di upload
        CHECKING_FILE_DIMENSION = 0
        CHECK_FILE_DIMENSION_OK = 1
        CHECK_FILE_DIMENSION_ERROR = 2
        READING_FILE = 3
        READING_FILE_OK = 4
        READING_FILE_ERROR = 5
        REQUEST_UPLOAD_SETTING = 6
        REQUEST_UPLOAD_OK = 7
        REQUEST_UPLOAD_ERROR = 8
        WRITING_ARRAY = 9
        WRITING_ARRAY_OK = 10
        WRITING_ARRAY_ERROR = 11
        ZERO_STATE = 12
    End Enum

    'oggetto necessario ad effettuare la richiesta al server
    Dim clsRequest As Net.FtpWebRequest
    'array di byte contenente il file di fw
    Dim bFile() As Byte
    'strema relativo al file da trasferire al server 
    Dim clsStream As System.IO.Stream

    ''' <summary>
    ''' Holds a States value. Change it only through setCurrentState so that every change raises
    ''' Update.
    ''' </summary>
    Public currentState As Byte
    Private Sub setCurrentState(st As Byte)
        currentState = st
        configureControls()
    End Sub
    Private Sub configureControls()
        Dim e As New UpdateEventArgs
        e.EventArgs = currentState
        RaiseEvent Update(e)
    End Sub
    Dim MAX_DIM_FILE As Long = 1125899906842624
    Dim lenguage As String = "it"

    ''' <summary>
    ''' Each step runs only if the previous one returned True. The first failure stops the chain, so
    ''' handlers see that step's error state followed by ZERO_STATE.
    ''' </summary>
    Public Sub UploadProcedure()
        If checkDimFile() Then
            If readFile() Then
                If defaultSettingUploadRequest() Then
                    If writeArray() Then
                    End If
                End If
            End If
        End If
        setCurrentState(States.ZERO_STATE)
    End Sub
    ''' <summary>
    ''' A missing file or a bad path throws in FileInfo.Length and is reported as
    ''' CHECK_FILE_DIMENSION_ERROR, not rethrown. An empty file passes.
    ''' </summary>
    Private Function checkDimFile() As Boolean
        setCurrentState(States.CHECKING_FILE_DIMENSION)
        Try
            Dim fi As New System.IO.FileInfo(strFileClient)
            Dim len As Long
            len = fi.Length
            If (len <= MAX_DIM_FILE) Then
                setCurrentState(States.CHECK_FILE_DIMENSION_OK)
                Return True
            Else
                setCurrentState(States.CHECK_FILE_DIMENSION_ERROR)
                Return False
            End If
        Catch ex As Exception
            setCurrentState(States.CHECK_FILE_DIMENSION_ERROR)
            Return False
        End Try

    End Function
    ''' <summary>
    ''' scrive il file di fw all'interno dello strema
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function writeArray() As Boolean
        setCurrentState(States.WRITING_ARRAY)
        Try
            clsStream.Write(bFile, 0, bFile.Length)
            clsStream.Close()
            setCurrentState(States.WRITING_ARRAY_OK)
            Return True
        Catch ex As Exception
            clsRequest.Abort()
            setCurrentState(States.WRITING_ARRAY_ERROR)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' legge il file di fw scelto
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function readFile() As Boolean
        ' Loads the whole file into memory at once.
        Try
            setCurrentState(States.READING_FILE)
            bFile = System.IO.File.ReadAllBytes(strFileClient)
            setCurrentState(States.READING_FILE_OK)
            Return True
        Catch ex As Exception
            setCurrentState(States.READING_FILE_ERROR)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' setta l'oggetto clsRequest
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function defaultSettingUploadRequest() As Boolean
        'cerco di scrivere il file di FW all'interno della cartella ftp
        'compongo il path relativo all'eventuale cartella su ftp
        'e carico il flash
        Dim strTarget As String = strPrefix & strServer & strFolderServer & System.IO.Path.GetFileName(strFileClient)
        setCurrentState(States.REQUEST_UPLOAD_SETTING)
        Try
            'modifica 18/09/2009: setto l'oggetto Proxy=Nothing 
            'altrimenti impiega molto tempo in risposta
            clsRequest = Net.WebRequest.Create(strTarget)
            clsRequest.Credentials = New System.Net.NetworkCredential(strUser, strPass)
            clsRequest.Method = System.Net.WebRequestMethods.Ftp.UploadFile
            clsRequest.KeepAlive = False
            clsRequest.Proxy = Nothing
            ' Connection and login happen here, so a wrong server or wrong credentials end in
            ' REQUEST_UPLOAD_ERROR.
            clsStream = clsRequest.GetRequestStream
            setCurrentState(States.REQUEST_UPLOAD_OK)
            Return True
        Catch ex As Exception
            setCurrentState(States.REQUEST_UPLOAD_ERROR)
            Return False
        End Try
    End Function

End Class
