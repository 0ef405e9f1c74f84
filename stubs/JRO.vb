' Stand-in for JRO (Jet and Replication Objects), whose JetEngine compacts a Jet database: here it
' compacts the SQLite file behind the Jet OLE DB stand-in (stubs/JetOleDb.vb) into the destination
' file with SQLite's VACUUM INTO, which, as Jet does, refuses a destination that already exists.
Namespace Global.JRO

    Public Interface JetEngine
        Sub CompactDatabase(ByVal SourceConnection As String, ByVal Destconnection As String)
    End Interface

    Public Class JetEngineClass
        Implements JetEngine

        Public Sub CompactDatabase(ByVal SourceConnection As String, ByVal Destconnection As String) Implements JetEngine.CompactDatabase
            Using source As New System.Data.OleDb.OleDbConnection(SourceConnection)
                source.Open()
                Using vacuum As New Mono.Data.Sqlite.SqliteCommand("VACUUM INTO @destination", source.Sqlite)
                    vacuum.Parameters.AddWithValue("@destination", System.Data.OleDb.OleDbConnection.DataSource(Destconnection))
                    vacuum.ExecuteNonQuery()
                End Using
            End Using
        End Sub
    End Class
End Namespace
