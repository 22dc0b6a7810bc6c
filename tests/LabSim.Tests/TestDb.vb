Imports MiveMex

''' <summary>Gives each test a fresh database, made anew from the script beside the programs.</summary>
Public Module TestDb
    Public Sub Fresh()
        If con.State = Data.ConnectionState.Open Then con.Close()
        IO.File.Delete(IO.Path.Combine(App_path(), "labsim.mdb"))
        procto_accdatabase()
    End Sub

    ''' <summary>The first value of a query in plain SQLite SQL (tests name no OleDb type: both programs hold one).</summary>
    Public Function Scalar(ByVal sql As String) As Object
        Using cmd = con.CreateCommand()
            cmd.CommandText = sql
            Return cmd.ExecuteScalar()
        End Using
    End Function
End Module
