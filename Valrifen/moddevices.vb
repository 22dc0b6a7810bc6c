Imports System.Data.OleDb

''' <summary>
''' Shared by the device windows of the network labs (frmaccesspoint, frmipv4properties,
''' frmdhcpserver). The device tables hold "UA" for a setting not given, as the console does.
''' </summary>
Module moddevices
    ''' <summary>"UA" shows as an empty box.</summary>
    Function fromua(ByVal strvalue As Object) As String
        Return IIf(strvalue = "UA", "", strvalue)
    End Function

    ''' <summary>An empty box is stored as "UA".</summary>
    Function toua(ByVal strvalue As String) As String
        Return IIf(strvalue = "", "UA", strvalue)
    End Function

    ''' <summary>Runs one statement, its "?" placeholders taking values in order.</summary>
    Sub runsql(ByVal strsql As String, ByVal ParamArray values() As Object)
        Dim cmd As New OleDbCommand(strsql, con)
        For Each value As Object In values
            cmd.Parameters.AddWithValue("?", value)
        Next
        cmd.ExecuteNonQuery()
    End Sub
End Module
