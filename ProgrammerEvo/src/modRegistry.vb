Imports System.IO
Imports Microsoft.Win32

Friend Module modRegistry
#Disable Warning IDE1006 ' Naming Styles

    ''' <summary>
    ''' Creates the subkey under pk, or opens it if it already exists; any exception is swallowed
    ''' and Nothing is returned instead, so callers must check the result.
    ''' </summary>
    Public Function TestRegisterKey(ByVal pk As RegistryKey, ByVal key As String) As RegistryKey
        Dim sMsg As String = String.Empty
        Dim rk As RegistryKey = Nothing
        Try
            rk = pk.CreateSubKey(key)
        Catch ex As Exception
            sMsg = ex.Message
        End Try
        Return rk
    End Function

    ''' <summary>
    ''' Builds the per-user folder tree in order Repository, Parametri, Backup, each nested in the
    ''' previous one, and then relocates Log.cfg.
    ''' </summary>
    Public Sub RegisterApplicationIntoRegistry()
        Dim out As String = String.Empty
        Dim folder As String = Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData)
        Dim RepositoryDir As String = folder & "\Programmer Evo\Repository"
        Dim ParamDir As String = RepositoryDir & "\Parametri"
        Dim BackupDir As String = ParamDir & "\Backup"
        Dim LogStd As String = ParamDir & "\Log.cfg"
        Dim LogInAppPath As String = Path.Combine(My.Application.Info.DirectoryPath, "Log.cfg")

        If Not Directory.Exists(RepositoryDir) Then
            Try
                Directory.CreateDirectory(RepositoryDir)
            Catch ex As Exception
                out = ex.Message
                Throw New IOException(out, ex)
            End Try
        End If

        If Not Directory.Exists(ParamDir) Then
            Try
                Directory.CreateDirectory(ParamDir)
            Catch ex As Exception
                out &= ex.Message
                Throw New IOException(out, ex)
            End Try

            ' The .dat files from CE64DRV are copied only on the run that creates Parametri, so an
            ' existing folder is never refilled.
            Dim names As String() = Directory.GetFiles(Path.Combine(My.Application.Info.DirectoryPath, "CE64DRV"), "*.dat")
            For Each name As String In names
                File.Copy(name, ParamDir & "\" & Path.GetFileName(name))
            Next
        End If

        ' A Backup failure only shows a critical message box and setup carries on, unlike the two
        ' folders above, which raise IOException.
        If Not Directory.Exists(BackupDir) Then
            Try
                Directory.CreateDirectory(BackupDir)
            Catch ex As Exception
                out &= ex.Message
                MsgBox(out, MsgBoxStyle.Critical, My.Application.Info.Title)
            End Try
        End If

        ' Log.cfg is moved out of the application folder, not copied, and only when the standard
        ' file is absent.
        If Not File.Exists(LogStd) Then
            If File.Exists(LogInAppPath) Then
                File.Move(LogInAppPath, LogStd)
            End If
        End If

    End Sub

#Enable Warning IDE1006 ' Naming Styles

End Module
