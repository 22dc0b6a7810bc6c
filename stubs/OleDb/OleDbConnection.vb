' Stand-in for the Access/Jet OleDb provider: the project's Jet SQL runs as SQLite through
' Mono.Data.Sqlite (Debian libmono-sqlite4.0-cil) over the system libsqlite3.
' This file: the connection. It opens the file named by "Data Source=" in an Access-style
' connection string as a SQLite database, and first makes that file from the SQL script beside
' it (same name, extension .sql) when the file is absent.
Option Strict On

Imports System.Data.Common
Imports System.IO
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    ''' <summary>
    ''' A DbConnection over one SQLite connection. Both programs compile their own copy of these
    ''' classes, so commands take any DbConnection and reach SQLite through CreateCommand, which
    ''' gives a command of the SQLite connection inside.
    ''' </summary>
    Public Class OleDbConnection
        Inherits DbConnection

        Private mstrconnection As String = ""
        Private msqlite As SqliteConnection

        ''' <summary>Access style, e.g. "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=C:\dir\labsim.mdb".</summary>
        Public Overrides Property ConnectionString As String
            Get
                Return mstrconnection
            End Get
            Set(value As String)
                If State <> ConnectionState.Closed Then Throw New InvalidOperationException("The connection is open.")
                mstrconnection = If(value, "")
            End Set
        End Property

        ''' <summary>The database file, with "\" turned into this platform's separator.</summary>
        Public Overrides ReadOnly Property DataSource As String
            Get
                Dim builder As New DbConnectionStringBuilder()
                builder.ConnectionString = mstrconnection
                Dim objpath As Object = Nothing
                If Not builder.TryGetValue("Data Source", objpath) Then Return ""
                Return CStr(objpath).Replace("\"c, Path.DirectorySeparatorChar)
            End Get
        End Property

        Public Overrides ReadOnly Property Database As String
            Get
                Return ""
            End Get
        End Property

        Public Overrides ReadOnly Property ServerVersion As String
            Get
                Return OpenSqlite().ServerVersion
            End Get
        End Property

        Public Overrides ReadOnly Property State As ConnectionState
            Get
                If msqlite Is Nothing Then Return ConnectionState.Closed
                Return msqlite.State
            End Get
        End Property

        Public Overrides Sub Open()
            If State <> ConnectionState.Closed Then Throw New InvalidOperationException("The connection is already open.")
            Dim strpath As String = DataSource
            If strpath = "" Then Throw New InvalidOperationException("The connection string names no Data Source.")
            If Not File.Exists(strpath) Then CreateFromScript(strpath)
            msqlite = New SqliteConnection(SqliteConnectionString(strpath))
            msqlite.Open()
        End Sub

        Public Overrides Sub Close()
            If msqlite Is Nothing Then Return
            msqlite.Dispose()
            msqlite = Nothing
        End Sub

        Public Overrides Sub ChangeDatabase(databaseName As String)
            Throw New NotSupportedException("A Jet database is one file; open another connection instead.")
        End Sub

        Protected Overrides Function BeginDbTransaction(isolationLevel As IsolationLevel) As DbTransaction
            Return OpenSqlite().BeginTransaction(isolationLevel)
        End Function

        ''' <summary>A command of the SQLite connection inside; it takes SQLite SQL, not Jet.</summary>
        Protected Overrides Function CreateDbCommand() As DbCommand
            Return OpenSqlite().CreateCommand()
        End Function

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then Close()
            MyBase.Dispose(disposing)
        End Sub

        Private Function OpenSqlite() As SqliteConnection
            If State <> ConnectionState.Open Then Throw New InvalidOperationException("The connection is not open.")
            Return msqlite
        End Function

        Private Shared Function SqliteConnectionString(strpath As String) As String
            Dim builder As New SqliteConnectionStringBuilder()
            builder.DataSource = strpath
            builder.Version = 3
            Return builder.ConnectionString
        End Function

        ''' <summary>
        ''' Makes the database file strpath by running the SQLite script beside it (labsim.mdb from
        ''' labsim.sql). A script that fails leaves no file behind, so the next Open tries again.
        ''' </summary>
        Private Shared Sub CreateFromScript(strpath As String)
            Dim strscript As String = Path.ChangeExtension(strpath, ".sql")
            If Not File.Exists(strscript) Then
                Throw New FileNotFoundException("Neither the database nor its script " & strscript & " exists.", strpath)
            End If
            Try
                Using sqlite As New SqliteConnection(SqliteConnectionString(strpath))
                    sqlite.Open()
                    Using cmd As SqliteCommand = sqlite.CreateCommand()
                        ' No disk flush per statement: the file is new, and gone again on failure.
                        cmd.CommandText = "PRAGMA synchronous = OFF"
                        cmd.ExecuteNonQuery()
                        cmd.CommandText = File.ReadAllText(strscript)
                        cmd.ExecuteNonQuery()
                    End Using
                End Using
            Catch
                File.Delete(strpath)
                Throw
            End Try
        End Sub

    End Class

End Namespace
