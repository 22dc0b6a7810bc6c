' Stand-in for the Access/Jet OleDb provider: the project's Jet SQL runs as SQLite through
' Mono.Data.Sqlite (Debian libmono-sqlite4.0-cil) over the system libsqlite3.
' This file: the command. It rewrites its Jet SQL for SQLite, binds the "?" parameters in the
' order they were added, and runs on whatever DbConnection it is given (in Valrifen, MiveMex's
' con, a connection class of the other program's copy).
Option Strict On

Imports System.Data.Common

Namespace Global.System.Data.OleDb

    Public Class OleDbCommand
        Implements IDisposable

        Private ReadOnly mparameters As New OleDbParameterCollection()

        Public Sub New()
        End Sub

        Public Sub New(cmdText As String, connection As DbConnection)
            CommandText = cmdText
            Me.Connection = connection
        End Sub

        ''' <summary>Jet SQL, as the project writes it.</summary>
        Public Property CommandText As String = ""

        Public Property Connection As DbConnection

        ''' <summary>Bound to the "?" marks by position; their names are ignored.</summary>
        Public ReadOnly Property Parameters As OleDbParameterCollection
            Get
                Return mparameters
            End Get
        End Property

        ''' <summary>Runs any statement, a select too, and gives the rows changed.</summary>
        Public Function ExecuteNonQuery() As Integer
            Using cmd As DbCommand = ToSqliteCommand()
                Return cmd.ExecuteNonQuery()
            End Using
        End Function

        ''' <summary>
        ''' Runs the statement and reads its whole result at once, so nothing is left pending on
        ''' the connection: the caller may update or delete the rows it is still reading.
        ''' </summary>
        Public Function ExecuteReader() As OleDbDataReader
            Using cmd As DbCommand = ToSqliteCommand()
                Using reader As DbDataReader = cmd.ExecuteReader()
                    Return OleDbDataReader.ReadAll(reader)
                End Using
            End Using
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub

        Private Function ToSqliteCommand() As DbCommand
            If Connection Is Nothing Then Throw New InvalidOperationException("The command has no Connection.")
            Dim cmd As DbCommand = Connection.CreateCommand()
            cmd.CommandText = JetDialect.ToSqlite(CommandText)
            For Each param As OleDbParameter In mparameters.Items
                Dim sqliteparam As DbParameter = cmd.CreateParameter()
                sqliteparam.Value = JetDialect.ToSqliteValue(param.Value)
                cmd.Parameters.Add(sqliteparam)
            Next
            Return cmd
        End Function

    End Class

End Namespace
