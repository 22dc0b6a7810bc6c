Imports System.Data.OleDb

''' <summary>
''' The globals and shared routines of both programs. MiveMex's files use them unqualified;
''' Valrifen references MiveMex and calls them as modroutsim.X or unqualified.
''' </summary>
Public Module modroutsim
    ' The one database connection of the process, opened by procto_accdatabase.
    Public con As New OleDbConnection
    ' The signed-in user (MiveMex's command line).
    Public gstrsuser As String = ""
    ' The sim question that a sim form shows.
    Public gintqid As Integer
    ' Set while a sim question is open, or its correct answer is shown.
    Public gblnsim3clk As Boolean
    Public blnsim3showansclk As Boolean
    ' Results view and review mode: the sims read answers but write none.
    Public gblnResOpen As Boolean
    Public gblnrevbutclk As Boolean
    ' Update download: the link read from netsims.xml and the file that frmdownload saved.
    Public DownloadedFileLink As String = ""
    Public DwLink As String = ""

    ' Valrifen's lab state: the lab loaded in the simulator (labs-sim.txt index, title, type)
    ' and the section of the lab last clicked.
    Public lab_ind As Integer
    Public lab_name As String = ""
    Public lab_type As String = ""
    Public strparentnode As String = ""
    ' Set while a lab window is loaded; the manual (frmlabs) is open; a lab is bookmarked.
    Public frm_load_labs As Boolean
    Public blnlabmanual As Boolean
    Public strlabbookmark As String = ""
    ' Set while a lab window shows the verified answers.
    Public gblnverify As Boolean
    ' Network labs: the device being configured, and the name and category of the clicked device.
    Public deviceused As String = ""
    Public devicename As String = ""
    Public devicecat As String = ""
    ' Drag-and-drop labels shared by Modsavelabs and the lab windows.
    Public lbldragtype2ans() As Label
    Public lbldragans() As Label
    Public lblimgdragques() As Label

    ''' <summary>The folder of the programs and their data files.</summary>
    Public Function App_path() As String
        Return My.Application.Info.DirectoryPath
    End Function

    ''' <summary>Valrifen's working folder, where the lab manual is decrypted.</summary>
    Public Function app_path1() As String
        Return Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & "\labsimulatorforA+"
    End Function

    ''' <summary>Opens con on the database beside the programs.</summary>
    Public Sub procto_accdatabase()
        If con.State = ConnectionState.Open Then Exit Sub
        con.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & App_path() & "\labsim.mdb"
        con.Open()
    End Sub

    ''' <summary>
    ''' Turns one value of a layout file into a SQL literal for a column of the given type
    ''' (GetFieldType(i).ToString): text is quoted, numbers stay as they are.
    ''' </summary>
    Public Function configstr(ByVal strval As String, ByVal strtype As String) As String
        If strtype = "System.String" Then
            Return "'" & Replace(strval, "'", "''") & "'"
        End If
        If Trim(strval) = "" Then Return "Null"
        Return strval
    End Function
End Module
