' Gives the program one shared OLE DB connection to a password-protected Jet database in the
' Database folder beside the executable. Queries are read through it into DataTables. DBConnection
' builds that connection lazily and opens it only for the length of each fill, leaving it closed
' afterwards if it was closed before. DbRecordset wraps one SELECT statement. It creates an
' adapter from DBConnection, gives it insert, update and delete commands from a command builder,
' and loads the rows once. Edits made to its Table are written back through UpdateData.
Imports System.Data
Imports System.Data.OleDb
Imports System.IO
Imports System.Windows.Forms

Friend Class DBConnection
    Private Shared _connection As OleDbConnection = Nothing
    Private Shared _password As String
    Private Shared _DBName As String
    ''' <summary>
    ''' If the database file is missing, the getter returns Nothing and _connection stays Nothing,
    ''' so every later access checks the file again; callers must test for Nothing.
    ''' </summary>
    Public Shared Property Connection() As OleDbConnection
        Get
            If _connection Is Nothing Then
                'get your connection
                _DBName = System.IO.Path.Combine(Application.StartupPath, "Database\CE64TRPT.mdb")
                _password = "<DB_PASSWORD>"
                If (System.IO.File.Exists(DBName)) Then
                    Dim str As String = String.Format("Provider=Microsoft.Jet.OLEDB.4.0;Jet OLEDB:Database Password=<DB_PASSWORD>;Data Source={0}", DBName)
                    _connection = New OleDbConnection(str)
                End If
            End If
            Return _connection
        End Get
        Set(ByVal value As OleDbConnection)
            _connection = value
        End Set
    End Property
    Public Shared ReadOnly Property Password() As String
        Get
            Return _password
        End Get
    End Property
    Public Shared ReadOnly Property DBName() As String
        Get
            Return _DBName
        End Get
    End Property
    ''' <summary>
    ''' The adapter holds only a select command tied to the shared connection; it does not open the
    ''' connection itself.
    ''' </summary>
    Public Shared Function GetDataAdapter(ByVal sqlSelect As String) As OleDbDataAdapter
        Dim adapter As OleDbDataAdapter
        adapter = New OleDbDataAdapter
        adapter.SelectCommand = New OleDbCommand(sqlSelect, DBConnection.Connection)

        Return adapter
    End Function

    ''' <summary>
    ''' Returns a table even on failure: empty if there is no connection, or however much was filled
    ''' before an error, which is shown in a message box.
    ''' </summary>
    Public Shared Function GetDataView(ByVal command As OleDbCommand) As DataTable
        Dim adapter As OleDbDataAdapter = New OleDbDataAdapter
        adapter.SelectCommand = command
        Dim Table As DataTable = New DataTable
        If Not Connection Is Nothing Then
            ' The state is captured before opening so the Finally block closes the connection only
            ' if this call opened it, leaving a caller's open connection untouched.
            Dim openState As ConnectionState = Connection.State
            Try
                If Not openState.Equals(ConnectionState.Open) Then Connection.Open()
                adapter.Fill(Table)
            Catch ex As System.Exception
                MessageBox.Show(ex.Message, "GetDataView", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Finally
                If Not openState.Equals(ConnectionState.Open) Then Connection.Close()
            End Try
        End If
        Return Table
    End Function

    ''' <summary>
    ''' Opens and closes the connection once as a probe; any exception is shown and the result stays
    ''' False.
    ''' </summary>
    Public Shared Function TestConnection() As Boolean
        Dim bResult As Boolean = False
        If (Connection Is Nothing = False) Then
            Try
                Connection.Open()
                If Connection.State = ConnectionState.Open Then bResult = True
                Connection.Close()
            Catch ex As Exception
                MessageBox.Show(ex.Message, "DB Connection error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If
        Return bResult
    End Function

End Class



''' <summary>
''' Wraps one SELECT: the constructor builds the adapter and loads Table once, and changes made to
''' Table go back to the database through UpdateData.
''' </summary>
Public Class DbRecordset
    Private m_SqlSelect As String

    Private m_Adapter As OleDbDataAdapter
    Private m_Table As DataTable
    Public ReadOnly Property Adapter() As OleDbDataAdapter
        Get
            Return m_Adapter
        End Get
    End Property
    Public ReadOnly Property Table() As DataTable
        Get
            Return m_Table
        End Get
    End Property
    ''' <summary>
    ''' Only changed rows are sent; GetChanges returns Nothing when there are none, so nothing is
    ''' written. On any error the local edits are discarded and the table is reloaded from the
    ''' database.
    ''' </summary>
    Public Sub UpdateData()
        If Not (m_Adapter Is Nothing) Then
            If Not (m_Table Is Nothing) Then
                Try
                    Dim changes As DataTable
                    changes = m_Table.GetChanges
                    If Not (changes Is Nothing) Then
                        m_Adapter.Update(changes)
                        m_Table.AcceptChanges()
                    End If
                Catch ex As Exception
                    m_Table.RejectChanges()
                    MessageBox.Show(ex.ToString)
                    m_Adapter.Fill(m_Table)
                End Try
            End If
        End If
    End Sub
    ''' <summary>
    ''' Rows are only marked Deleted; the database is not touched until UpdateData is called.
    ''' </summary>
    Public Sub ClearAllData()
        For Each rr As DataRow In m_Table.Select
            rr.Delete()
        Next
    End Sub
    Public Sub New(ByVal sql As String)
        Me.SqlSelect = sql
    End Sub

    ''' <summary>
    ''' Only the first assignment builds the adapter and loads the table; once m_Adapter exists,
    ''' later assignments just store the text.
    ''' </summary>
    Private Property SqlSelect() As String
        Get
            Return m_SqlSelect
        End Get
        Set(ByVal Value As String)
            m_SqlSelect = Value
            If m_Adapter Is Nothing Then
                BuildAdapter()
                If Not (m_Adapter Is Nothing) Then FillTable()
            End If
        End Set
    End Property
    Private Sub BuildAdapter()
        m_Adapter = DBConnection.GetDataAdapter(m_SqlSelect)
        Me.SetFixedCommands(m_Adapter)
    End Sub

    ''' <summary>
    ''' The command builder works on a second adapter with the same SELECT, and its three commands
    ''' are then copied onto the adapter that was passed in.
    ''' </summary>
    Private Sub SetFixedCommands(ByRef adapter As OleDbDataAdapter)
        Dim ad As OleDbDataAdapter = DBConnection.GetDataAdapter(m_SqlSelect)
        Dim Builder As OleDbCommandBuilder = New OleDbCommandBuilder(ad)
        ad.UpdateCommand = Builder.GetUpdateCommand
        ad.DeleteCommand = Builder.GetDeleteCommand
        ad.InsertCommand = Builder.GetInsertCommand
        ' The greedy pattern takes everything from the first "[" to the last "]". For "SELECT *
        ' FROM [My Table]" it matches "[My Table]", so each bare My Table in the generated
        ' commands is rewritten with its brackets.
        If adapter.SelectCommand.CommandText.Contains("[") Then
            Dim iniName, replaceName As String
            Dim regex As System.Text.RegularExpressions.Regex = New System.Text.RegularExpressions.Regex("\[.*\]")
            Dim match As System.Text.RegularExpressions.Match
            match = regex.Match(ad.SelectCommand.CommandText)
            If match.Length > 0 Then
                replaceName = match.Value
                iniName = replaceName.Substring(1, replaceName.Length - 2)
                ad.UpdateCommand.CommandText = ad.UpdateCommand.CommandText.Replace(iniName, replaceName)
                ad.DeleteCommand.CommandText = ad.DeleteCommand.CommandText.Replace(iniName, replaceName)
                ad.InsertCommand.CommandText = ad.InsertCommand.CommandText.Replace(iniName, replaceName)
            End If
        End If
        adapter.InsertCommand = ad.InsertCommand
        adapter.UpdateCommand = ad.UpdateCommand
        adapter.DeleteCommand = ad.DeleteCommand
    End Sub

    ''' <summary>
    ''' A new DataTable is created on each call, and the connection is opened only for the fill and
    ''' closed again only if it was closed before.
    ''' </summary>
    Private Sub FillTable()
        m_Table = New DataTable
        If Not DBConnection.Connection Is Nothing Then
            Dim openState As ConnectionState = DBConnection.Connection.State
            Try
                If Not openState.Equals(ConnectionState.Open) Then DBConnection.Connection.Open()
                m_Adapter.Fill(m_Table)
            Catch ex As System.Exception
                MessageBox.Show(ex.Message, "DbRecordset.FillTable <" & m_SqlSelect & ">", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Finally
                If Not openState.Equals(ConnectionState.Open) Then DBConnection.Connection.Close()
            End Try
        End If
    End Sub

End Class
