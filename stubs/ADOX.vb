' Stand-in for ADOX (Microsoft ADO Ext. for DDL and Security): Catalog.Create makes the empty database
' file named by Data Source in the Jet connection string (as a SQLite file, through Mono.Data.Sqlite)
' and opens it as ActiveConnection, which the program closes with ActiveConnection.Close().
Imports System.IO
Imports System.Data.OleDb
Imports Mono.Data.Sqlite

Namespace Global.ADOX

    Public Class Catalog
        Private mActiveConnection As OleDbConnection

        Public ReadOnly Property ActiveConnection As OleDbConnection
            Get
                Return mActiveConnection
            End Get
        End Property

        Public Function Create(ByVal connectString As String) As Object
            Dim path As String = JetSql.DataSource(connectString)
            If File.Exists(path) Then Throw New Exception("Database already exists.")
            SqliteConnection.CreateFile(path)
            mActiveConnection = New OleDbConnection
            mActiveConnection.ConnectionString = connectString
            mActiveConnection.Open()
            Return mActiveConnection
        End Function
    End Class

End Namespace
