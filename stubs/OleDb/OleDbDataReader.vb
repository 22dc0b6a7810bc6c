' Stand-in for the Access/Jet OleDb provider: the project's Jet SQL runs as SQLite through
' Mono.Data.Sqlite (Debian libmono-sqlite4.0-cil) over the system libsqlite3.
' This file: the reader. It holds the whole result, read at once from SQLite, with each value
' already of its column's type (Boolean for yes/no columns, Integer, Double, String, DBNull).
Option Strict On

Imports System.Collections.Generic
Imports System.Data.Common

Namespace Global.System.Data.OleDb

    Public Class OleDbDataReader
        Implements IDisposable

        Private ReadOnly mnames() As String
        Private ReadOnly mtypes() As Type
        Private mrows As List(Of Object())
        Private mintrow As Integer = -1

        Private Sub New(names() As String, types() As Type, rows As List(Of Object()))
            mnames = names
            mtypes = types
            mrows = rows
        End Sub

        ''' <summary>Reads every row of reader, typed by the columns' declared SQLite types.</summary>
        Friend Shared Function ReadAll(reader As DbDataReader) As OleDbDataReader
            Dim intcount As Integer = reader.FieldCount
            Dim names(intcount - 1) As String
            Dim declared(intcount - 1) As Type
            For intcol As Integer = 0 To intcount - 1
                names(intcol) = reader.GetName(intcol)
                declared(intcol) = JetDialect.TypeOfDeclared(reader.GetDataTypeName(intcol))
            Next
            Dim rows As New List(Of Object())
            Do While reader.Read()
                Dim values(intcount - 1) As Object
                For intcol As Integer = 0 To intcount - 1
                    Dim objvalue As Object = reader.GetValue(intcol)
                    ' Mono.Data.Sqlite reads REAL as Single; read the stored double instead.
                    If TypeOf objvalue Is Single Then objvalue = reader.GetDouble(intcol)
                    values(intcol) = JetDialect.ToColumnValue(objvalue, declared(intcol))
                Next
                rows.Add(values)
            Loop
            ' A column without a declared type takes the type of its first value.
            Dim types(intcount - 1) As Type
            For intcol As Integer = 0 To intcount - 1
                types(intcol) = declared(intcol)
                For Each values As Object() In rows
                    If types(intcol) IsNot Nothing Then Exit For
                    If Not TypeOf values(intcol) Is DBNull Then types(intcol) = values(intcol).GetType()
                Next
                If types(intcol) Is Nothing Then types(intcol) = GetType(Object)
            Next
            Return New OleDbDataReader(names, types, rows)
        End Function

        Public ReadOnly Property FieldCount As Integer
            Get
                Return mnames.Length
            End Get
        End Property

        Public ReadOnly Property HasRows As Boolean
            Get
                Return mrows IsNot Nothing AndAlso mrows.Count > 0
            End Get
        End Property

        Public ReadOnly Property IsClosed As Boolean
            Get
                Return mrows Is Nothing
            End Get
        End Property

        ''' <summary>Moves to the next row; False past the last.</summary>
        Public Function Read() As Boolean
            CheckOpen()
            If mintrow < mrows.Count Then mintrow += 1
            Return mintrow < mrows.Count
        End Function

        Default Public ReadOnly Property Item(ordinal As Integer) As Object
            Get
                CheckOpen()
                If mintrow < 0 OrElse mintrow >= mrows.Count Then
                    Throw New InvalidOperationException("No data exists for the row/column.")
                End If
                Return mrows(mintrow)(ordinal)
            End Get
        End Property

        ''' <summary>The value of the column named name, in any case.</summary>
        Default Public ReadOnly Property Item(name As String) As Object
            Get
                For intcol As Integer = 0 To mnames.Length - 1
                    If String.Equals(mnames(intcol), name, StringComparison.OrdinalIgnoreCase) Then Return Item(intcol)
                Next
                Throw New IndexOutOfRangeException(name)
            End Get
        End Property

        Public Function GetName(ordinal As Integer) As String
            Return mnames(ordinal)
        End Function

        ''' <summary>The column's type, known from its declaration even when there are no rows.</summary>
        Public Function GetFieldType(ordinal As Integer) As Type
            Return mtypes(ordinal)
        End Function

        Public Sub Close()
            mrows = Nothing
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Close()
        End Sub

        Private Sub CheckOpen()
            If mrows Is Nothing Then Throw New InvalidOperationException("The reader is closed.")
        End Sub

    End Class

End Namespace
