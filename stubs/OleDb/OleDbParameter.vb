' Stand-in for the Access/Jet OleDb provider: the project's Jet SQL runs as SQLite through
' Mono.Data.Sqlite (Debian libmono-sqlite4.0-cil) over the system libsqlite3.
' This file: a command's parameters. As with Jet, they fill the "?" marks in the order they
' were added; the names ("@qid", "?") are kept but not used.
Option Strict On

Imports System.Collections.Generic

Namespace Global.System.Data.OleDb

    Public Class OleDbParameter

        Public Sub New(parameterName As String, value As Object)
            Me.ParameterName = parameterName
            Me.Value = value
        End Sub

        Public Property ParameterName As String

        Public Property Value As Object

    End Class

    Public Class OleDbParameterCollection

        Private ReadOnly mitems As New List(Of OleDbParameter)

        Public Function AddWithValue(parameterName As String, value As Object) As OleDbParameter
            Dim param As New OleDbParameter(parameterName, value)
            mitems.Add(param)
            Return param
        End Function

        Friend ReadOnly Property Items As List(Of OleDbParameter)
            Get
                Return mitems
            End Get
        End Property

    End Class

End Namespace
