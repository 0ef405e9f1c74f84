' Stand-in for the Jet OLE DB provider (Microsoft.Jet.OLEDB.4.0) behind System.Data.OleDb, which
' can't be had off Windows: the OleDb members that the program calls, compiled into the program and
' handing on to SQLite through Mono.Data.Sqlite, so eRLDB.mdb is a SQLite file. It acts as Jet does
' for this program: the Data Source path may hold backslashes, a missing database file is an error,
' and text written into a date column is stored as a date read in the current culture.
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Public Class OleDbConnection
        Implements IDisposable

        Friend ReadOnly Sqlite As SqliteConnection

        Public Sub New(ByVal connectionString As String)
            Sqlite = New SqliteConnection("Data Source=" & DataSource(connectionString) & ";FailIfMissing=True")
        End Sub

        ''' <summary>
        ''' The file that the Jet connection string names, with "\" read as the path separator.
        ''' </summary>
        Friend Shared Function DataSource(ByVal connectionString As String) As String
            Return Regex.Match(connectionString, "Data Source=([^;]*)", RegexOptions.IgnoreCase).Groups(1).Value.Trim().Replace("\"c, "/"c)
        End Function

        Public ReadOnly Property State() As ConnectionState
            Get
                Return Sqlite.State
            End Get
        End Property

        Public Sub Open()
            Sqlite.Open()
        End Sub

        Public Sub Close()
            Sqlite.Close()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Sqlite.Dispose()
        End Sub
    End Class

    Public Class OleDbCommand
        Implements IDisposable

        Friend ReadOnly Sqlite As SqliteCommand
        Public CommandType As CommandType = CommandType.Text

        Public Sub New(ByVal commandText As String, ByVal connection As OleDbConnection)
            Sqlite = New SqliteCommand(commandText, connection.Sqlite)
        End Sub

        Public ReadOnly Property Parameters() As SqliteParameterCollection
            Get
                Return Sqlite.Parameters
            End Get
        End Property

        Public Function ExecuteNonQuery() As Integer
            ExecuteNonQuery = Sqlite.ExecuteNonQuery()
            StoreDates()
        End Function

        Public Function ExecuteScalar() As Object
            Return Sqlite.ExecuteScalar()
        End Function

        Public Function ExecuteReader() As SqliteDataReader
            Return Sqlite.ExecuteReader()
        End Function

        ''' <summary>
        ''' Jet turns text written into a Date/Time column into a date; SQLite keeps the text. So after
        ''' an INSERT or UPDATE, text in the table's DATETIME columns that is not yet in the ISO form
        ''' is read as a date in the current culture ("3/5/2024", Now.ToString) and written back in
        ''' that form, which sorts by time and which Mono.Data.Sqlite reads back as a Date.
        ''' </summary>
        Private Sub StoreDates()
            Dim target As Match = Regex.Match(Sqlite.CommandText, "^\s*(INSERT\s+INTO|UPDATE)\s+\[?(\w+)", RegexOptions.IgnoreCase)
            If Not target.Success Then Return
            Dim table As String = target.Groups(2).Value
            Dim dateColumns As New List(Of String)
            Using info As New SqliteCommand("PRAGMA table_info([" & table & "])", Sqlite.Connection)
                Using reader As SqliteDataReader = info.ExecuteReader()
                    While reader.Read()
                        If String.Equals(reader("type").ToString, "DATETIME", StringComparison.OrdinalIgnoreCase) Then dateColumns.Add(reader("name").ToString)
                    End While
                End Using
            End Using
            For Each column As String In dateColumns
                Dim texts As New Dictionary(Of Long, String)
                Using find As New SqliteCommand("SELECT rowid, CAST([" & column & "] AS TEXT) FROM [" & table & "] WHERE typeof([" & column & "]) = 'text' AND [" & column & "] NOT GLOB '[0-9][0-9][0-9][0-9]-*'", Sqlite.Connection)
                    Using reader As SqliteDataReader = find.ExecuteReader()
                        While reader.Read()
                            texts.Add(reader.GetInt64(0), reader.GetString(1))
                        End While
                    End Using
                End Using
                For Each row As KeyValuePair(Of Long, String) In texts
                    Using store As New SqliteCommand("UPDATE [" & table & "] SET [" & column & "] = @date WHERE rowid = @row", Sqlite.Connection)
                        store.Parameters.AddWithValue("@date", Date.Parse(row.Value).ToString("yyyy-MM-dd HH:mm:ss"))
                        store.Parameters.AddWithValue("@row", row.Key)
                        store.ExecuteNonQuery()
                    End Using
                Next
            Next
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Sqlite.Dispose()
        End Sub
    End Class

    Public Class OleDbDataAdapter
        Implements IDisposable

        Private ReadOnly Sqlite As SqliteDataAdapter

        Public Sub New(ByVal selectCommandText As String, ByVal selectConnection As OleDbConnection)
            Sqlite = New SqliteDataAdapter(selectCommandText, selectConnection.Sqlite)
        End Sub

        Public Function Fill(ByVal dataSet As DataSet, ByVal srcTable As String) As Integer
            Return Sqlite.Fill(dataSet, srcTable)
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
            Sqlite.Dispose()
        End Sub
    End Class
End Namespace
