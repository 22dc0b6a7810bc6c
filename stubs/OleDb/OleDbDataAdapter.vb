' Stand-in for the Access/Jet OleDb provider: the project's Jet SQL runs as SQLite through
' Mono.Data.Sqlite (Debian libmono-sqlite4.0-cil) over the system libsqlite3.
' This file: the data adapter, which only fills a DataTable from its select command.
Option Strict On

Namespace Global.System.Data.OleDb

    Public Class OleDbDataAdapter
        Implements IDisposable

        Private ReadOnly mselect As OleDbCommand

        Public Sub New(selectCommand As OleDbCommand)
            mselect = selectCommand
        End Sub

        ''' <summary>
        ''' Adds the select's rows to table, as unchanged rows, first adding the columns it lacks
        ''' (named and typed as the result's). Gives the number of rows added.
        ''' </summary>
        Public Function Fill(table As DataTable) As Integer
            Dim reader As OleDbDataReader = mselect.ExecuteReader()
            Dim ordinals(reader.FieldCount - 1) As Integer
            For intcol As Integer = 0 To reader.FieldCount - 1
                Dim strname As String = reader.GetName(intcol)
                If Not table.Columns.Contains(strname) Then table.Columns.Add(strname, reader.GetFieldType(intcol))
                ordinals(intcol) = table.Columns.IndexOf(strname)
            Next
            Dim intcount As Integer = 0
            table.BeginLoadData()
            Do While reader.Read()
                Dim values(table.Columns.Count - 1) As Object
                For intcol As Integer = 0 To ordinals.Length - 1
                    values(ordinals(intcol)) = reader(intcol)
                Next
                table.LoadDataRow(values, True)
                intcount += 1
            Loop
            table.EndLoadData()
            reader.Close()
            Return intcount
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub

    End Class

End Namespace
