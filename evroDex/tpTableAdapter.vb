Imports Mono.Data.Sqlite

''' <summary>
''' What the typed table adapters share. The Access (Jet) files are stood in for by SQLite files
''' of the same names: Connection keeps the Jet-form string the program sets (by default the
''' adapter's My.Settings connection string) and is opened on the file its Data Source names,
''' with Windows separators and relative to the program's folder, as Windows would open it. A
''' missing file is an error, as it is for Jet. Every value goes in as a parameter.
''' </summary>
Public MustInherit Class tpTableAdapter
    Inherits System.ComponentModel.Component

    Private _connection As SqliteConnection
    Private ReadOnly _settingName As String

    Protected Sub New(ByVal settingName As String)
        _settingName = settingName
    End Sub

    Public Property Connection() As SqliteConnection
        Get
            If _connection Is Nothing Then
                _connection = New SqliteConnection(CStr(My.Settings(_settingName)))
            End If
            Return _connection
        End Get
        Set(ByVal value As SqliteConnection)
            _connection = value
        End Set
    End Property

    ''' <summary>
    ''' The SQLite form of a Jet-form connection string: only its Data Source counts.
    ''' </summary>
    Public Shared Function SqliteConnectionString(ByVal jetConnectionString As String) As String
        Dim builder As New System.Data.Common.DbConnectionStringBuilder()
        builder.ConnectionString = jetConnectionString
        Dim fileName As String = CStr(builder("Data Source")).Replace("\", "/")
        If Not IO.Path.IsPathRooted(fileName) Then
            fileName = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, fileName)
        End If
        Return "Data Source=" & fileName & ";FailIfMissing=True;Default Timeout=10"
    End Function

    Private Function NewCommand(ByVal sql As String, ByVal values() As Object) As SqliteCommand
        Connection.ConnectionString = SqliteConnectionString(Connection.ConnectionString)
        Dim command As New SqliteCommand(sql, Connection)
        For Each value As Object In values
            command.Parameters.Add(New SqliteParameter() With {.Value = If(value Is Nothing, DBNull.Value, value)})
        Next
        Return command
    End Function

    ''' <summary>
    ''' Clears the table and fills it with the rows the query returns; the columns the table does
    ''' not declare are added from the query.
    ''' </summary>
    Protected Function FillBy(ByVal dataTable As DataTable, ByVal sql As String, ByVal ParamArray values() As Object) As Integer
        dataTable.Clear()
        Using adapter As New SqliteDataAdapter(NewCommand(sql, values))
            Return adapter.Fill(dataTable)
        End Using
    End Function

    ''' <summary>
    ''' The first column of the first row, or Nothing where there is no row or the value is Null.
    ''' </summary>
    Protected Function ScalarQuery(ByVal sql As String, ByVal ParamArray values() As Object) As Object
        Dim value As Object = Run(sql, values, Function(command) command.ExecuteScalar())
        If IsDBNull(value) Then Return Nothing
        Return value
    End Function

    ''' <summary>
    ''' Runs an INSERT, UPDATE or DELETE and returns the number of rows it touched.
    ''' </summary>
    Protected Function NonQuery(ByVal sql As String, ByVal ParamArray values() As Object) As Integer
        Return Run(sql, values, Function(command) command.ExecuteNonQuery())
    End Function

    Private Function Run(Of T)(ByVal sql As String, ByVal values() As Object, ByVal work As Func(Of SqliteCommand, T)) As T
        Using command As SqliteCommand = NewCommand(sql, values)
            Connection.Open()
            Try
                Return work(command)
            Finally
                Connection.Close()
            End Try
        End Using
    End Function

    ''' <summary>
    ''' Saves the table's added, changed and deleted rows to the named table, keyed on its
    ''' primary key.
    ''' </summary>
    Protected Function UpdateTable(ByVal dataTable As DataTable, ByVal tableName As String) As Integer
        Using adapter As New SqliteDataAdapter(NewCommand("SELECT * FROM " & tableName, New Object() {})), _
              builder As New SqliteCommandBuilder(adapter)
            builder.ConflictOption = ConflictOption.OverwriteChanges
            Return adapter.Update(dataTable)
        End Using
    End Function

End Class
