' Stand-in for System.Data.SqlServerCe, the terminal's database (SQL Server Compact), which is not to
' be had on Linux. It does the work on SQLite through Mono.Data.Sqlite, in the file that "Data Source="
' names, and translates what SQLite reads otherwise.
Imports System.Collections.ObjectModel
Imports System.Data
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace System.Data.SqlServerCe
    Public Enum DbRangeOptions
        Match
    End Enum

    Public Enum DbSeekOptions
        FirstEqual
    End Enum

    Public Class SqlCeEngine
        Private connectionString As String

        Public Sub New(ByVal connectionString As String)
            Me.connectionString = connectionString
        End Sub

        Public Sub CreateDatabase()
            SqliteConnection.CreateFile(SqlCeConnection.FileOf(connectionString))
        End Sub
    End Class

    Public Class SqlCeConnection
        Private file As String
        Friend sqlite As SqliteConnection

        Public Sub New(ByVal connectionString As String)
            file = FileOf(connectionString)
        End Sub

        ' Native SQLite does not see MONO_IOMAP, so the device's backslashes become slashes.
        Friend Shared Function FileOf(ByVal connectionString As String) As String
            Return connectionString.Substring(connectionString.IndexOf("=") + 1).Trim().Replace("\", "/")
        End Function

        Public ReadOnly Property State() As ConnectionState
            Get
                Return If(sqlite Is Nothing, ConnectionState.Closed, ConnectionState.Open)
            End Get
        End Property

        Public Sub Open()
            sqlite = New SqliteConnection("Data Source=" & file)
            sqlite.Open()
        End Sub

        Public Sub Close()
            sqlite.Close()
            sqlite = Nothing
        End Sub

        Public Function CreateCommand() As SqlCeCommand
            Return New SqlCeCommand("", Me)
        End Function
    End Class

    Public Class SqlCeParameter
        Public ParameterName As String
        Public Value As Object

        Public Sub New(ByVal parameterName As String, ByVal value As Object)
            Me.ParameterName = parameterName
            Me.Value = value
        End Sub
    End Class

    Public Class SqlCeParameterCollection
        Inherits Collection(Of SqlCeParameter)

        Public Overloads Function Add(ByVal parameterName As String, ByVal type As SqlDbType, ByVal size As Integer) As SqlCeParameter
            Return Add(parameterName, Nothing)
        End Function

        Public Overloads Function Add(ByVal parameterName As String, ByVal value As Object) As SqlCeParameter
            Dim parameter As New SqlCeParameter(parameterName, value)
            Add(parameter)
            Return parameter
        End Function

        Public Function AddWithValue(ByVal parameterName As String, ByVal value As Object) As SqlCeParameter
            Return Add(parameterName, value)
        End Function
    End Class

    Public Class SqlCeCommand
        Public CommandText As String
        Public CommandType As CommandType = CommandType.Text
        Public Connection As SqlCeConnection
        Public IndexName As String
        Public ReadOnly Parameters As New SqlCeParameterCollection
        Private range() As Object

        Public Sub New()
        End Sub

        Public Sub New(ByVal commandText As String, ByVal connection As SqlCeConnection)
            Me.CommandText = commandText
            Me.Connection = connection
        End Sub

        ' SQLite prepares each statement when it runs.
        Public Sub Prepare()
        End Sub

        Public Sub SetRange(ByVal options As DbRangeOptions, ByVal startData() As Object, ByVal endData() As Object)
            range = startData
        End Sub

        Public Function ExecuteNonQuery() As Integer
            Return ToSqlite().ExecuteNonQuery()
        End Function

        Public Function ExecuteReader() As SqlCeDataReader
            Return ExecuteReader(CommandBehavior.Default)
        End Function

        ' The rows are read into memory so that no SQLite statement stays open: SQL Server Compact lets
        ' another connection write while a reader is unfinished, and the program counts on that.
        Public Function ExecuteReader(ByVal behavior As CommandBehavior) As SqlCeDataReader
            Dim rows As New DataTable
            Using reader As SqliteDataReader = ToSqlite().ExecuteReader()
                For i As Integer = 0 To reader.FieldCount - 1
                    rows.Columns.Add(reader.GetName(i), GetType(Object))
                Next
                Dim values(reader.FieldCount - 1) As Object
                While reader.Read()
                    reader.GetValues(values)
                    rows.Rows.Add(values)
                End While
            End Using
            Return New SqlCeDataReader(rows.CreateDataReader())
        End Function

        Private Function ToSqlite() As SqliteCommand
            Dim command As SqliteCommand = Connection.sqlite.CreateCommand()
            If CommandType = CommandType.TableDirect Then
                ' The rows of the table whose indexed column equals the range's value.
                command.CommandText = "SELECT name FROM pragma_index_info(?)"
                command.Parameters.Add(New SqliteParameter With {.Value = IndexName})
                Dim column As String = command.ExecuteScalar()
                command.Parameters(0).Value = range(0)
                command.CommandText = "SELECT * FROM [" & CommandText & "] WHERE [" & column & "] = ?"
            Else
                ' An IDENTITY column becomes an INTEGER PRIMARY KEY, the one column that SQLite numbers.
                command.CommandText = Regex.Replace(CommandText, "int IDENTITY\(\d+,\d+\) PRIMARY KEY", "INTEGER PRIMARY KEY")
                ' SQLite binds "?" by position only to unnamed parameters, and "@name" by name.
                For Each parameter As SqlCeParameter In Parameters
                    command.Parameters.Add(New SqliteParameter(If(parameter.ParameterName.StartsWith("@"), parameter.ParameterName, Nothing), parameter.Value))
                Next
            End If
            Return command
        End Function
    End Class

    Public Class SqlCeDataReader
        Friend rows As DataTableReader

        Friend Sub New(ByVal rows As DataTableReader)
            Me.rows = rows
        End Sub

        Public Function Read() As Boolean
            Return rows.Read()
        End Function

        Public Sub Close()
            rows.Close()
        End Sub

        Default Public ReadOnly Property Item(ByVal name As String) As Object
            Get
                Return rows(name)
            End Get
        End Property

        ' The range holds only the rows equal to the key, so the reader already stands before the first.
        Public Function Seek(ByVal options As DbSeekOptions, ByVal ParamArray index() As Object) As Boolean
            Return rows.HasRows
        End Function
    End Class

    Public Class SqlCeDataAdapter
        Private selectCommand As SqlCeCommand

        Public Sub New()
        End Sub

        Public Sub New(ByVal selectCommandText As String, ByVal connection As SqlCeConnection)
            selectCommand = New SqlCeCommand(selectCommandText, connection)
        End Sub

        Public Function Fill(ByVal dataTable As DataTable) As Integer
            Dim connection As SqlCeConnection = selectCommand.Connection
            Dim closed As Boolean = connection.State = ConnectionState.Closed
            If closed Then connection.Open()
            Dim before As Integer = dataTable.Rows.Count
            ' Row by row, as DataTable.Load leaves Mono's DataGrid with no rows to edit.
            Dim reader As DataTableReader = selectCommand.ExecuteReader().rows
            While reader.Read()
                Dim row As DataRow = dataTable.NewRow()
                For i As Integer = 0 To reader.FieldCount - 1
                    row(reader.GetName(i)) = reader(i)
                Next
                dataTable.Rows.Add(row)
            End While
            If closed Then connection.Close()
            Return dataTable.Rows.Count - before
        End Function
    End Class
End Namespace
