<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmdhcpserver
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.grpserver = New System.Windows.Forms.GroupBox()
        Me.lblservipadd = New System.Windows.Forms.Label()
        Me.txtservipadd = New System.Windows.Forms.TextBox()
        Me.lblservmask = New System.Windows.Forms.Label()
        Me.txtservmask = New System.Windows.Forms.TextBox()
        Me.lblservgateway = New System.Windows.Forms.Label()
        Me.txtservgateway = New System.Windows.Forms.TextBox()
        Me.grpscope = New System.Windows.Forms.GroupBox()
        Me.lblstartadd = New System.Windows.Forms.Label()
        Me.txtstartadd = New System.Windows.Forms.TextBox()
        Me.lblendadd = New System.Windows.Forms.Label()
        Me.txtendadd = New System.Windows.Forms.TextBox()
        Me.lblscopemask = New System.Windows.Forms.Label()
        Me.txtscopemask = New System.Windows.Forms.TextBox()
        Me.lblscopegateway = New System.Windows.Forms.Label()
        Me.txtscopegateway = New System.Windows.Forms.TextBox()
        Me.lbldns1 = New System.Windows.Forms.Label()
        Me.txtdns1 = New System.Windows.Forms.TextBox()
        Me.lbldns2 = New System.Windows.Forms.Label()
        Me.txtdns2 = New System.Windows.Forms.TextBox()
        Me.grplogin = New System.Windows.Forms.GroupBox()
        Me.lblname = New System.Windows.Forms.Label()
        Me.txtname = New System.Windows.Forms.TextBox()
        Me.lblusername = New System.Windows.Forms.Label()
        Me.txtusername = New System.Windows.Forms.TextBox()
        Me.lblpassword = New System.Windows.Forms.Label()
        Me.txtpassword = New System.Windows.Forms.TextBox()
        Me.butok = New System.Windows.Forms.Button()
        Me.butcancel = New System.Windows.Forms.Button()
        Me.grpserver.SuspendLayout()
        Me.grpscope.SuspendLayout()
        Me.grplogin.SuspendLayout()
        Me.SuspendLayout()
        '
        'grpserver
        '
        Me.grpserver.Controls.Add(Me.txtservgateway)
        Me.grpserver.Controls.Add(Me.lblservgateway)
        Me.grpserver.Controls.Add(Me.txtservmask)
        Me.grpserver.Controls.Add(Me.lblservmask)
        Me.grpserver.Controls.Add(Me.txtservipadd)
        Me.grpserver.Controls.Add(Me.lblservipadd)
        Me.grpserver.Location = New System.Drawing.Point(12, 12)
        Me.grpserver.Name = "grpserver"
        Me.grpserver.Size = New System.Drawing.Size(316, 106)
        Me.grpserver.TabIndex = 0
        Me.grpserver.TabStop = False
        Me.grpserver.Text = "Server"
        '
        'lblservipadd
        '
        Me.lblservipadd.Location = New System.Drawing.Point(12, 23)
        Me.lblservipadd.Name = "lblservipadd"
        Me.lblservipadd.AutoSize = True
        Me.lblservipadd.Size = New System.Drawing.Size(100, 13)
        Me.lblservipadd.TabIndex = 0
        Me.lblservipadd.Text = "IP address:"
        '
        'txtservipadd
        '
        Me.txtservipadd.Location = New System.Drawing.Point(150, 20)
        Me.txtservipadd.Name = "txtservipadd"
        Me.txtservipadd.Size = New System.Drawing.Size(150, 20)
        Me.txtservipadd.TabIndex = 1
        '
        'lblservmask
        '
        Me.lblservmask.Location = New System.Drawing.Point(12, 49)
        Me.lblservmask.Name = "lblservmask"
        Me.lblservmask.AutoSize = True
        Me.lblservmask.Size = New System.Drawing.Size(100, 13)
        Me.lblservmask.TabIndex = 2
        Me.lblservmask.Text = "Subnet mask:"
        '
        'txtservmask
        '
        Me.txtservmask.Location = New System.Drawing.Point(150, 46)
        Me.txtservmask.Name = "txtservmask"
        Me.txtservmask.Size = New System.Drawing.Size(150, 20)
        Me.txtservmask.TabIndex = 3
        '
        'lblservgateway
        '
        Me.lblservgateway.Location = New System.Drawing.Point(12, 75)
        Me.lblservgateway.Name = "lblservgateway"
        Me.lblservgateway.AutoSize = True
        Me.lblservgateway.Size = New System.Drawing.Size(100, 13)
        Me.lblservgateway.TabIndex = 4
        Me.lblservgateway.Text = "Default gateway:"
        '
        'txtservgateway
        '
        Me.txtservgateway.Location = New System.Drawing.Point(150, 72)
        Me.txtservgateway.Name = "txtservgateway"
        Me.txtservgateway.Size = New System.Drawing.Size(150, 20)
        Me.txtservgateway.TabIndex = 5
        '
        'grpscope
        '
        Me.grpscope.Controls.Add(Me.txtdns2)
        Me.grpscope.Controls.Add(Me.lbldns2)
        Me.grpscope.Controls.Add(Me.txtdns1)
        Me.grpscope.Controls.Add(Me.lbldns1)
        Me.grpscope.Controls.Add(Me.txtscopegateway)
        Me.grpscope.Controls.Add(Me.lblscopegateway)
        Me.grpscope.Controls.Add(Me.txtscopemask)
        Me.grpscope.Controls.Add(Me.lblscopemask)
        Me.grpscope.Controls.Add(Me.txtendadd)
        Me.grpscope.Controls.Add(Me.lblendadd)
        Me.grpscope.Controls.Add(Me.txtstartadd)
        Me.grpscope.Controls.Add(Me.lblstartadd)
        Me.grpscope.Location = New System.Drawing.Point(12, 124)
        Me.grpscope.Name = "grpscope"
        Me.grpscope.Size = New System.Drawing.Size(316, 184)
        Me.grpscope.TabIndex = 1
        Me.grpscope.TabStop = False
        Me.grpscope.Text = "DHCP Scope"
        '
        'lblstartadd
        '
        Me.lblstartadd.Location = New System.Drawing.Point(12, 23)
        Me.lblstartadd.Name = "lblstartadd"
        Me.lblstartadd.AutoSize = True
        Me.lblstartadd.Size = New System.Drawing.Size(100, 13)
        Me.lblstartadd.TabIndex = 0
        Me.lblstartadd.Text = "Start IP address:"
        '
        'txtstartadd
        '
        Me.txtstartadd.Location = New System.Drawing.Point(150, 20)
        Me.txtstartadd.Name = "txtstartadd"
        Me.txtstartadd.Size = New System.Drawing.Size(150, 20)
        Me.txtstartadd.TabIndex = 1
        '
        'lblendadd
        '
        Me.lblendadd.Location = New System.Drawing.Point(12, 49)
        Me.lblendadd.Name = "lblendadd"
        Me.lblendadd.AutoSize = True
        Me.lblendadd.Size = New System.Drawing.Size(100, 13)
        Me.lblendadd.TabIndex = 2
        Me.lblendadd.Text = "End IP address:"
        '
        'txtendadd
        '
        Me.txtendadd.Location = New System.Drawing.Point(150, 46)
        Me.txtendadd.Name = "txtendadd"
        Me.txtendadd.Size = New System.Drawing.Size(150, 20)
        Me.txtendadd.TabIndex = 3
        '
        'lblscopemask
        '
        Me.lblscopemask.Location = New System.Drawing.Point(12, 75)
        Me.lblscopemask.Name = "lblscopemask"
        Me.lblscopemask.AutoSize = True
        Me.lblscopemask.Size = New System.Drawing.Size(100, 13)
        Me.lblscopemask.TabIndex = 4
        Me.lblscopemask.Text = "Subnet mask:"
        '
        'txtscopemask
        '
        Me.txtscopemask.Location = New System.Drawing.Point(150, 72)
        Me.txtscopemask.Name = "txtscopemask"
        Me.txtscopemask.Size = New System.Drawing.Size(150, 20)
        Me.txtscopemask.TabIndex = 5
        '
        'lblscopegateway
        '
        Me.lblscopegateway.Location = New System.Drawing.Point(12, 101)
        Me.lblscopegateway.Name = "lblscopegateway"
        Me.lblscopegateway.AutoSize = True
        Me.lblscopegateway.Size = New System.Drawing.Size(100, 13)
        Me.lblscopegateway.TabIndex = 6
        Me.lblscopegateway.Text = "Default gateway:"
        '
        'txtscopegateway
        '
        Me.txtscopegateway.Location = New System.Drawing.Point(150, 98)
        Me.txtscopegateway.Name = "txtscopegateway"
        Me.txtscopegateway.Size = New System.Drawing.Size(150, 20)
        Me.txtscopegateway.TabIndex = 7
        '
        'lbldns1
        '
        Me.lbldns1.Location = New System.Drawing.Point(12, 127)
        Me.lbldns1.Name = "lbldns1"
        Me.lbldns1.AutoSize = True
        Me.lbldns1.Size = New System.Drawing.Size(100, 13)
        Me.lbldns1.TabIndex = 8
        Me.lbldns1.Text = "DNS server 1:"
        '
        'txtdns1
        '
        Me.txtdns1.Location = New System.Drawing.Point(150, 124)
        Me.txtdns1.Name = "txtdns1"
        Me.txtdns1.Size = New System.Drawing.Size(150, 20)
        Me.txtdns1.TabIndex = 9
        '
        'lbldns2
        '
        Me.lbldns2.Location = New System.Drawing.Point(12, 153)
        Me.lbldns2.Name = "lbldns2"
        Me.lbldns2.AutoSize = True
        Me.lbldns2.Size = New System.Drawing.Size(100, 13)
        Me.lbldns2.TabIndex = 10
        Me.lbldns2.Text = "DNS server 2:"
        '
        'txtdns2
        '
        Me.txtdns2.Location = New System.Drawing.Point(150, 150)
        Me.txtdns2.Name = "txtdns2"
        Me.txtdns2.Size = New System.Drawing.Size(150, 20)
        Me.txtdns2.TabIndex = 11
        '
        'grplogin
        '
        Me.grplogin.Controls.Add(Me.txtpassword)
        Me.grplogin.Controls.Add(Me.lblpassword)
        Me.grplogin.Controls.Add(Me.txtusername)
        Me.grplogin.Controls.Add(Me.lblusername)
        Me.grplogin.Controls.Add(Me.txtname)
        Me.grplogin.Controls.Add(Me.lblname)
        Me.grplogin.Location = New System.Drawing.Point(12, 314)
        Me.grplogin.Name = "grplogin"
        Me.grplogin.Size = New System.Drawing.Size(316, 106)
        Me.grplogin.TabIndex = 2
        Me.grplogin.TabStop = False
        Me.grplogin.Text = "Login"
        '
        'lblname
        '
        Me.lblname.Location = New System.Drawing.Point(12, 23)
        Me.lblname.Name = "lblname"
        Me.lblname.AutoSize = True
        Me.lblname.Size = New System.Drawing.Size(100, 13)
        Me.lblname.TabIndex = 0
        Me.lblname.Text = "Name:"
        '
        'txtname
        '
        Me.txtname.Location = New System.Drawing.Point(150, 20)
        Me.txtname.Name = "txtname"
        Me.txtname.Size = New System.Drawing.Size(150, 20)
        Me.txtname.TabIndex = 1
        '
        'lblusername
        '
        Me.lblusername.Location = New System.Drawing.Point(12, 49)
        Me.lblusername.Name = "lblusername"
        Me.lblusername.AutoSize = True
        Me.lblusername.Size = New System.Drawing.Size(100, 13)
        Me.lblusername.TabIndex = 2
        Me.lblusername.Text = "User name:"
        '
        'txtusername
        '
        Me.txtusername.Location = New System.Drawing.Point(150, 46)
        Me.txtusername.Name = "txtusername"
        Me.txtusername.Size = New System.Drawing.Size(150, 20)
        Me.txtusername.TabIndex = 3
        '
        'lblpassword
        '
        Me.lblpassword.Location = New System.Drawing.Point(12, 75)
        Me.lblpassword.Name = "lblpassword"
        Me.lblpassword.AutoSize = True
        Me.lblpassword.Size = New System.Drawing.Size(100, 13)
        Me.lblpassword.TabIndex = 4
        Me.lblpassword.Text = "Password:"
        '
        'txtpassword
        '
        Me.txtpassword.Location = New System.Drawing.Point(150, 72)
        Me.txtpassword.Name = "txtpassword"
        Me.txtpassword.Size = New System.Drawing.Size(150, 20)
        Me.txtpassword.TabIndex = 5
        Me.txtpassword.UseSystemPasswordChar = True
        '
        'butok
        '
        Me.butok.Location = New System.Drawing.Point(172, 430)
        Me.butok.Name = "butok"
        Me.butok.Size = New System.Drawing.Size(75, 23)
        Me.butok.TabIndex = 3
        Me.butok.Text = "OK"
        Me.butok.UseVisualStyleBackColor = True
        '
        'butcancel
        '
        Me.butcancel.Location = New System.Drawing.Point(253, 430)
        Me.butcancel.Name = "butcancel"
        Me.butcancel.Size = New System.Drawing.Size(75, 23)
        Me.butcancel.TabIndex = 4
        Me.butcancel.Text = "Cancel"
        Me.butcancel.UseVisualStyleBackColor = True
        '
        'frmdhcpserver
        '
        Me.AcceptButton = Me.butok
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.butcancel
        Me.ClientSize = New System.Drawing.Size(340, 465)
        Me.Controls.Add(Me.butcancel)
        Me.Controls.Add(Me.butok)
        Me.Controls.Add(Me.grplogin)
        Me.Controls.Add(Me.grpscope)
        Me.Controls.Add(Me.grpserver)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmdhcpserver"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "DHCP Server"
        Me.grpserver.ResumeLayout(False)
        Me.grpserver.PerformLayout()
        Me.grpscope.ResumeLayout(False)
        Me.grpscope.PerformLayout()
        Me.grplogin.ResumeLayout(False)
        Me.grplogin.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents grpserver As System.Windows.Forms.GroupBox
    Friend WithEvents lblservipadd As System.Windows.Forms.Label
    Friend WithEvents txtservipadd As System.Windows.Forms.TextBox
    Friend WithEvents lblservmask As System.Windows.Forms.Label
    Friend WithEvents txtservmask As System.Windows.Forms.TextBox
    Friend WithEvents lblservgateway As System.Windows.Forms.Label
    Friend WithEvents txtservgateway As System.Windows.Forms.TextBox
    Friend WithEvents grpscope As System.Windows.Forms.GroupBox
    Friend WithEvents lblstartadd As System.Windows.Forms.Label
    Friend WithEvents txtstartadd As System.Windows.Forms.TextBox
    Friend WithEvents lblendadd As System.Windows.Forms.Label
    Friend WithEvents txtendadd As System.Windows.Forms.TextBox
    Friend WithEvents lblscopemask As System.Windows.Forms.Label
    Friend WithEvents txtscopemask As System.Windows.Forms.TextBox
    Friend WithEvents lblscopegateway As System.Windows.Forms.Label
    Friend WithEvents txtscopegateway As System.Windows.Forms.TextBox
    Friend WithEvents lbldns1 As System.Windows.Forms.Label
    Friend WithEvents txtdns1 As System.Windows.Forms.TextBox
    Friend WithEvents lbldns2 As System.Windows.Forms.Label
    Friend WithEvents txtdns2 As System.Windows.Forms.TextBox
    Friend WithEvents grplogin As System.Windows.Forms.GroupBox
    Friend WithEvents lblname As System.Windows.Forms.Label
    Friend WithEvents txtname As System.Windows.Forms.TextBox
    Friend WithEvents lblusername As System.Windows.Forms.Label
    Friend WithEvents txtusername As System.Windows.Forms.TextBox
    Friend WithEvents lblpassword As System.Windows.Forms.Label
    Friend WithEvents txtpassword As System.Windows.Forms.TextBox
    Friend WithEvents butok As System.Windows.Forms.Button
    Friend WithEvents butcancel As System.Windows.Forms.Button
End Class
