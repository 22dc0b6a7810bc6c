Imports System.Reflection
Imports MiveMex
Imports Valrifen

''' <summary>
''' The network labs (seed: 8 WAP, 9 WAP1, 10 WAP2): their windows opened as Load Lab opens them,
''' the device windows, the console commands, grading on close and the restore from the answer file.
''' </summary>
Public Class NetworkLabTests
    ''' <summary>A fresh database and lab_ind/lab_type set as Load Lab sets them, then its procto_loadform.</summary>
    Private Function LoadLab(Of T As Form)(ByVal labind As Integer, ByVal labtype As String) As T
        ' Each load starts from a fresh database from TestDb.Fresh, so no earlier test's attempts
        ' or settings reach this one; the lab_conf folder is made so code that keeps lab files
        ' there finds it, and CreateDirectory does nothing when the folder already exists.
        TestDb.Fresh()
        IO.Directory.CreateDirectory(IO.Path.Combine(App_path(), "lab_conf"))
        ' lab_ind and lab_type are the globals procto_loadform reads to choose the lab and its
        ' window, so they must be set before Reload runs.
        lab_ind = labind
        lab_type = labtype
        Return Reload(Of T)()
    End Function

    ''' <summary>Load Lab's procto_loadform for the lab in lab_ind/lab_type: the window it opens.</summary>
    Private Function Reload(Of T As Form)() As T
        ' procto_loadform is a non-public instance method, so it is reached by reflection on a new
        ' frmviewandloadlab that is never shown; if the method is renamed, GetMethod gives Nothing
        ' and the Invoke fails with a NullReferenceException.
        GetType(frmviewandloadlab).GetMethod("procto_loadform", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(New frmviewandloadlab, Nothing)
        ' Pumps messages before the lookup so that Ui.OpenForm can find the window the call
        ' opened.
        Ui.Pump(100)
        Return Ui.OpenForm(Of T)()
    End Function

    ''' <summary>
    ''' Searches nested containers too and takes the first match; no match throws an index error,
    ''' and a control of another type throws an InvalidCastException.
    ''' </summary>
    Private Function Ctl(Of T As Control)(ByVal f As Form, ByVal name As String) As T
        Return CType(f.Controls.Find(name, True)(0), T)
    End Function

    ''' <summary>A click on the diagram, as the mouse gives it.</summary>
    Private Sub ClickDevice(ByVal console As Form, ByVal x As Integer, ByVal y As Integer)
        ' OnMouseDown is protected, so reflection raises pic1's MouseDown as one left click at (x,
        ' y) in pic1's own coordinates; the tests rely on spots on the diagram, e.g. (130, 10) for
        ' SRV1 and (250, 10) for AP2.
        GetType(Control).GetMethod("OnMouseDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Ctl(Of PictureBox)(console, "pic1"), {New MouseEventArgs(MouseButtons.Left, 1, x, y, 0)})
        Ui.Pump(100)
    End Sub

    ''' <summary>Types a line at the console's prompt and presses Enter; returns what the console printed.</summary>
    Private Function Enter(ByVal console As Form, ByVal line As String) As String
        ' The console's text length before typing marks where the line starts, so the reply can be
        ' cut out afterwards.
        Dim txt = Ctl(Of TextBox)(console, "txtconsole")
        Dim before = txt.Text.Length
        txt.AppendText(line)
        ' OnKeyPress is protected; raising it with character 13 is the Enter key the console's
        ' KeyPress handler acts on.
        GetType(Control).GetMethod("OnKeyPress", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(txt, {New KeyPressEventArgs(ChrW(13))})
        Ui.Pump(50)
        ' Returns only what follows the typed line: with 5 characters before and "ping" typed, the
        ' reply starts at index 9. The handler must therefore leave the earlier text in place.
        Return txt.Text.Substring(before + line.Length)
    End Function

    Private Function LabState(ByVal labind As Integer) As String
        ' Joins the two columns with SQLite's || into "attempted/completed"; "1/0" means the lab
        ' was attempted but not completed.
        Return TestDb.Scalar("select last_attempted || '/' || lab_completed from labex_expln where labind=" & labind).ToString()
    End Function

    ''' <summary>
    ''' One lab per type: 8 WAP opens the access point window on AP1, 9 WAP1 the console with its
    ''' diagram on PC1, 10 WAP2 the command prompt on WS1. CloseAll between loads lets OpenForm find
    ''' the new window rather than the old one.
    ''' </summary>
    <Fact>
    Public Sub EachNetworkLabTypeOpensItsWindow()
        Ui.Run(Sub()
                   Dim ap = LoadLab(Of frmaccesspoint)(8, "WAP")
                   Assert.Equal("frmaccesspoint", ap.Name)
                   Assert.Equal("AP1", deviceused)
                   Ui.CloseAll()
                   Dim console = LoadLab(Of frmconsole1)(9, "WAP1")
                   Assert.Equal("frmconsole1", console.Name)
                   Assert.NotNull(Ctl(Of PictureBox)(console, "pic1").Image)
                   Assert.Equal("PC1", deviceused)
                   Ui.CloseAll()
                   Dim prompt = LoadLab(Of Frmcmdprompt)(10, "WAP2")
                   Assert.Equal("Frmcmdprompt", prompt.Name)
                   Assert.Equal("WS1", deviceused)
                   Ui.CloseAll()
               End Sub)
    End Sub

    ''' <summary>
    ''' Clicks on the WAP1 diagram open one device window each, and each window's OK writes its
    ''' fields to that device's table.
    ''' </summary>
    <Fact>
    Public Sub EachDeviceWindowStoresItsDevice()
        Ui.Run(Sub()
                   Dim console = LoadLab(Of frmconsole1)(9, "WAP1")
                   ClickDevice(console, 130, 10)
                   Dim server = Ui.OpenForm(Of frmdhcpserver)()
                   Assert.Equal("SRV1", deviceused)
                   Ctl(Of TextBox)(server, "txtservipadd").Text = "192.168.1.5"
                   Ctl(Of TextBox)(server, "txtname").Text = "dhcp"
                   Ctl(Of Button)(server, "butok").PerformClick()
                   ' The row's qid is the loaded lab's lab_ind, 9, and its hostname is the device
                   ' the click chose.
                   Assert.Equal("192.168.1.5", TestDb.Scalar("select servipadd from dhcpserver_tbl where hostname='SRV1' and qid=9"))
                   Assert.Equal("dhcp", TestDb.Scalar("select sername from dhcp_userlogin"))
                   ClickDevice(console, 10, 10)
                   Dim ipv4 = Ui.OpenForm(Of frmipv4properties)()
                   Ctl(Of TextBox)(ipv4, "txtprefdns").Text = "8.8.8.8"
                   Ctl(Of Button)(ipv4, "butok").PerformClick()
                   Assert.Equal("8.8.8.8", TestDb.Scalar("select pref_dns from pcipv4prop where hostname='PC1' and interfacetype='Ethernet0'"))
                   ClickDevice(console, 250, 10)
                   Assert.NotNull(Ui.OpenForm(Of frmaccesspoint)())
                   Assert.Equal("AP2", deviceused)
                   Ui.CloseAll()
               End Sub)
    End Sub

    ''' <summary>
    ''' In WAP2 the click at (10, 130) opens the IPv4 properties and also the wireless properties
    ''' for WPC1.
    ''' </summary>
    <Fact>
    Public Sub WirelessPcAlsoGetsItsWirelessProperties()
        Ui.Run(Sub()
                   Dim prompt = LoadLab(Of Frmcmdprompt)(10, "WAP2")
                   ClickDevice(prompt, 10, 130)
                   Assert.NotNull(Ui.OpenForm(Of frmipv4properties)())
                   For Each netname In {"CorpNet", "CorpNet2"}
                       ' The first pass uses the wireless window the click opened; OK closes it,
                       ' so the second pass makes and shows a new one.
                       Dim wireless = If(Ui.OpenForm(Of frmwirelessnetworkprop)(), New frmwirelessnetworkprop)
                       wireless.Show()
                       Ctl(Of TextBox)(wireless, "txtnetname").Text = netname
                       Ctl(Of ComboBox)(wireless, "cmbencryption").SelectedItem = "WPA2 - PSK"
                       Ctl(Of TextBox)(wireless, "txtweppassword").Text = "pass1"
                       Ctl(Of Button)(wireless, "butok").PerformClick()
                       Assert.False(wireless.IsHandleCreated)  ' OK takes the window down
                   Next
                   Assert.Equal(10, lab_ind)
                   ' ExecuteScalar gives the first row's first value, and the test expects the
                   ' second save's values there.
                   Assert.Equal("CorpNet2/pass1", TestDb.Scalar("select netname || '/' || passwd from pcwirelessconf where hostname='WPC1' and qid=10"))
                   ' A first empty Enter brings up the prompt before any command is typed.
                   Enter(prompt, "")
                   Enter(prompt, "ip address 192.168.1.20 255.255.255.0")
                   Dim ipconfig = Enter(prompt, "ipconfig /all")
                   Assert.Contains("Wireless LAN adapter", ipconfig)
                   Assert.Contains("IPv4 Address ..................: 192.168.1.20", ipconfig)
                   Ui.CloseAll()
               End Sub)
    End Sub

    <Fact>
    Public Sub ConsoleCommandsAnswer()
        Ui.Run(Sub()
                   Dim console = LoadLab(Of frmconsole1)(9, "WAP1")
                   TestDb.Scalar("insert into dhcpserver_tbl(servipadd,servsubnetmask,hostname,qid) values('192.168.1.5','255.255.255.0','SRV1',9)")
                   Assert.EndsWith(vbCrLf & "PC1:", Enter(console, ""))
                   ' An accepted command answers with two line breaks and the prompt "PC1:" again,
                   ' nothing else.
                   Assert.Equal(vbCrLf & vbCrLf & "PC1:", Enter(console, "ip address 192.168.1.10 255.255.255.0"))
                   Assert.Equal(vbCrLf & vbCrLf & "PC1:", Enter(console, "ip default-gateway 192.168.1.1"))
                   ' "ip address" with only the address and no mask is refused as an unknown
                   ' command.
                   Assert.Contains("command not found", Enter(console, "ip address 192.168.1.10"))
                   ' The octet 300 is out of range, which the console reports instead of setting
                   ' the address.
                   Assert.Contains("Invalid IP address", Enter(console, "ip address 192.168.1.300 255.255.255.0"))
                   ' Under Mono the Enter key leaves a bare line feed after the prompt, so a typed command stands before it.
                   Dim ipconfig = Enter(console, "ipconfig /all" & vbLf)
                   Assert.Contains("IPv4 Address ..................: 192.168.1.10", ipconfig)
                   Assert.Contains("Default Gateway ...............: 192.168.1.1", ipconfig)
                   Assert.Contains("DHCP Server ...................: 192.168.1.5", ipconfig)
                   Assert.Contains("Success rate is 100 percent", Enter(console, "ping 192.168.1.5"))
                   Assert.Contains("Destination unreachable", Enter(console, "ping 10.0.0.5"))
                   ' Enter in a console the learner has emptied.
                   Ctl(Of TextBox)(console, "txtconsole").Text = ""
                   ' With the text emptied, the cut starts at 0 and the whole console text is the
                   ' reply.
                   Assert.Contains("command not found", Enter(console, ""))
                   Ui.CloseAll()
               End Sub)
    End Sub

    ''' <summary>
    ''' The first session sets the gateway to .254 and closing grades it as attempted, not
    ''' completed; the second sets only the gateway to .1 yet completes, so the address typed in the
    ''' first session must still hold after the reload.
    ''' </summary>
    <Fact>
    Public Sub ConsoleLabIsGradedOnClose()
        Ui.Run(Sub()
                   Dim console = LoadLab(Of frmconsole1)(9, "WAP1")
                   Enter(console, "")
                   Enter(console, "ip address 192.168.1.10 255.255.255.0")
                   Enter(console, "ip default-gateway 192.168.1.254")
                   console.Close()
                   Assert.Equal("1/0", LabState(9))
                   ' Closing the lab window leaves the frm_load_labs flag False.
                   Assert.False(frm_load_labs)
                   console = Reload(Of frmconsole1)()
                   Enter(console, "")
                   Enter(console, "ip default-gateway 192.168.1.1")
                   console.Close()
                   Assert.Equal("1/1", LabState(9))
               End Sub)
    End Sub

    <Fact>
    Public Sub CommandPromptLabIsGradedOnClose()
        Ui.Run(Sub()
                   Dim prompt = LoadLab(Of Frmcmdprompt)(10, "WAP2")
                   ClickDevice(prompt, 10, 130)
                   Dim wireless = Ui.OpenForm(Of frmwirelessnetworkprop)()
                   Ctl(Of TextBox)(wireless, "txtnetname").Text = "CorpNet"
                   Ctl(Of ComboBox)(wireless, "cmbencryption").SelectedItem = "WPA2 - PSK"
                   Ctl(Of TextBox)(wireless, "txtweppassword").Text = "pass1"
                   Ctl(Of Button)(wireless, "butok").PerformClick()
                   Dim ipv4 = Ui.OpenForm(Of frmipv4properties)()
                   Ctl(Of TextBox)(ipv4, "txtipadd").Text = "192.168.1.20"
                   Ctl(Of TextBox)(ipv4, "txtsubnetmask").Text = "255.255.255.0"
                   Ctl(Of Button)(ipv4, "butok").PerformClick()
                   prompt.Close()
                   Assert.Equal("1/1", LabState(10))
                   Ui.CloseAll()
               End Sub)
    End Sub

    ''' <summary>
    ''' A filled access point form saved and then closed grades lab 8 as completed; the same
    ''' settings must then come back from the lab's file.
    ''' </summary>
    <Fact>
    Public Sub AccessPointLabIsGradedAndRestoredFromItsFile()
        Ui.Run(Sub()
                   Dim ap = LoadLab(Of frmaccesspoint)(8, "WAP")
                   Ctl(Of TextBox)(ap, "txtlocalip").Text = "192.168.1.1"
                   Ctl(Of TextBox)(ap, "txtlocalmask").Text = "255.255.255.0"
                   Ctl(Of TextBox)(ap, "txtdhcpstart").Text = "192.168.1.100"
                   Ctl(Of TextBox)(ap, "txtmaxusers").Text = "50"
                   Ctl(Of TextBox)(ap, "txtssid").Text = "CorpNet"
                   Ctl(Of RadioButton)(ap, "rbbroadcastoff").Checked = True
                   Ctl(Of ComboBox)(ap, "cmbsecmode").SelectedItem = "WPA2 Personal"
                   Ctl(Of TextBox)(ap, "txtseckey").Text = "Secure2024"
                   Ctl(Of RadioButton)(ap, "rbpermit").Checked = True
                   Ctl(Of DataGridView)(ap, "dgvmac").Rows.Add("00:1A:2B:3C:4D:5E", "PC1")
                   Ctl(Of Button)(ap, "butsave").PerformClick()
                   Ctl(Of Button)(ap, "butclose").PerformClick()
                   Assert.Equal("1/1", LabState(8))
                   ' A new labs window empties the device tables (frmlabs_Load); the lab's file refills them.
                   Type.GetType("Valrifen.Modsavelabs, Valrifen-demo").GetMethod("delete_wirelesstabledet").Invoke(Nothing, Nothing)
                   ap = Reload(Of frmaccesspoint)()
                   Assert.Equal("CorpNet", Ctl(Of TextBox)(ap, "txtssid").Text)
                   Assert.Equal("192.168.1.100", Ctl(Of TextBox)(ap, "txtdhcpstart").Text)
                   Assert.Equal("WPA2 Personal", Ctl(Of ComboBox)(ap, "cmbsecmode").Text)
                   Assert.True(Ctl(Of RadioButton)(ap, "rbpermit").Checked)
                   Assert.Equal("00:1A:2B:3C:4D:5E", Ctl(Of DataGridView)(ap, "dgvmac").Rows(0).Cells(0).Value)
                   ' Seven waptypeques rows of lab 8 are marked successful by the answers given
                   ' above.
                   Assert.Equal(7L, TestDb.Scalar("select count(*) from waptypeques where labind=8 and labsuccess=1"))
                   Ui.CloseAll()
               End Sub)
    End Sub
End Class
