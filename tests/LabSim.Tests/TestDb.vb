Imports MiveMex

''' <summary>Gives each test a fresh database, made anew from the script beside the programs.</summary>
Public Module TestDb
    Public Sub Fresh()
        If con.State = Data.ConnectionState.Open Then con.Close()
        IO.File.Delete(IO.Path.Combine(App_path(), "labsim.mdb"))
        procto_accdatabase()
    End Sub
End Module
