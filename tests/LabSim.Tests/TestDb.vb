Imports MiveMex

''' <summary>Gives each test a fresh database, made anew from the script beside the programs.</summary>
Public Module TestDb
    ' The tests' database and answer files are removed from the output folder when the run ends,
    ' so that the programs started from it next show none of the tests' attempts.
    Sub New()
        Dim folder = IO.Path.GetDirectoryName(GetType(TestDb).Assembly.Location)
        AddHandler AppDomain.CurrentDomain.ProcessExit, Sub()
                                                            IO.File.Delete(IO.Path.Combine(folder, "labsim.mdb"))
                                                            For Each file In IO.Directory.GetFiles(IO.Path.Combine(folder, "lab_conf"), "aplus_*")
                                                                IO.File.Delete(file)
                                                            Next
                                                        End Sub
    End Sub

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
