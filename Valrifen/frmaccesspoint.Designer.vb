<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmaccesspoint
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
        Me.tabsetup = New System.Windows.Forms.TabControl()
        Me.pgsetup = New System.Windows.Forms.TabPage()
        Me.lblconntype = New System.Windows.Forms.Label()
        Me.cmbconntype = New System.Windows.Forms.ComboBox()
        Me.lbldefgateway = New System.Windows.Forms.Label()
        Me.txtdefgateway = New System.Windows.Forms.TextBox()
        Me.lbllocalip = New System.Windows.Forms.Label()
        Me.txtlocalip = New System.Windows.Forms.TextBox()
        Me.lbllocalmask = New System.Windows.Forms.Label()
        Me.txtlocalmask = New System.Windows.Forms.TextBox()
        Me.lbldhcpstart = New System.Windows.Forms.Label()
        Me.txtdhcpstart = New System.Windows.Forms.TextBox()
        Me.lblmaxusers = New System.Windows.Forms.Label()
        Me.txtmaxusers = New System.Windows.Forms.TextBox()
        Me.lblleasetime = New System.Windows.Forms.Label()
        Me.txtleasetime = New System.Windows.Forms.TextBox()
        Me.lbldns1 = New System.Windows.Forms.Label()
        Me.txtdns1 = New System.Windows.Forms.TextBox()
        Me.lbldns2 = New System.Windows.Forms.Label()
        Me.txtdns2 = New System.Windows.Forms.TextBox()
        Me.pgwireless = New System.Windows.Forms.TabPage()
        Me.lblnetmode = New System.Windows.Forms.Label()
        Me.cmbnetmode = New System.Windows.Forms.ComboBox()
        Me.lblssid = New System.Windows.Forms.Label()
        Me.txtssid = New System.Windows.Forms.TextBox()
        Me.lblchannel = New System.Windows.Forms.Label()
        Me.cmbchannel = New System.Windows.Forms.ComboBox()
        Me.lblbroadcast = New System.Windows.Forms.Label()
        Me.pnlbroadcast = New System.Windows.Forms.Panel()
        Me.rbbroadcaston = New System.Windows.Forms.RadioButton()
        Me.rbbroadcastoff = New System.Windows.Forms.RadioButton()
        Me.lblsecmode = New System.Windows.Forms.Label()
        Me.cmbsecmode = New System.Windows.Forms.ComboBox()
        Me.lblseckey = New System.Windows.Forms.Label()
        Me.txtseckey = New System.Windows.Forms.TextBox()
        Me.pgmacfilter = New System.Windows.Forms.TabPage()
        Me.lblfilter = New System.Windows.Forms.Label()
        Me.pnlfilter = New System.Windows.Forms.Panel()
        Me.rbfilteron = New System.Windows.Forms.RadioButton()
        Me.rbfilteroff = New System.Windows.Forms.RadioButton()
        Me.pnlaccess = New System.Windows.Forms.Panel()
        Me.rbprevent = New System.Windows.Forms.RadioButton()
        Me.rbpermit = New System.Windows.Forms.RadioButton()
        Me.dgvmac = New System.Windows.Forms.DataGridView()
        Me.colmac = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colclient = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.butsave = New System.Windows.Forms.Button()
        Me.butclose = New System.Windows.Forms.Button()
        Me.tabsetup.SuspendLayout()
        Me.pgsetup.SuspendLayout()
        Me.pgwireless.SuspendLayout()
        Me.pnlbroadcast.SuspendLayout()
        Me.pgmacfilter.SuspendLayout()
        Me.pnlfilter.SuspendLayout()
        Me.pnlaccess.SuspendLayout()
        CType(Me.dgvmac, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tabsetup
        '
        Me.tabsetup.Controls.Add(Me.pgsetup)
        Me.tabsetup.Controls.Add(Me.pgwireless)
        Me.tabsetup.Controls.Add(Me.pgmacfilter)
        Me.tabsetup.Location = New System.Drawing.Point(12, 12)
        Me.tabsetup.Name = "tabsetup"
        Me.tabsetup.Size = New System.Drawing.Size(440, 330)
        Me.tabsetup.SelectedIndex = 0
        Me.tabsetup.TabIndex = 0
        '
        'pgsetup
        '
        Me.pgsetup.Controls.Add(Me.txtdns2)
        Me.pgsetup.Controls.Add(Me.lbldns2)
        Me.pgsetup.Controls.Add(Me.txtdns1)
        Me.pgsetup.Controls.Add(Me.lbldns1)
        Me.pgsetup.Controls.Add(Me.txtleasetime)
        Me.pgsetup.Controls.Add(Me.lblleasetime)
        Me.pgsetup.Controls.Add(Me.txtmaxusers)
        Me.pgsetup.Controls.Add(Me.lblmaxusers)
        Me.pgsetup.Controls.Add(Me.txtdhcpstart)
        Me.pgsetup.Controls.Add(Me.lbldhcpstart)
        Me.pgsetup.Controls.Add(Me.txtlocalmask)
        Me.pgsetup.Controls.Add(Me.lbllocalmask)
        Me.pgsetup.Controls.Add(Me.txtlocalip)
        Me.pgsetup.Controls.Add(Me.lbllocalip)
        Me.pgsetup.Controls.Add(Me.txtdefgateway)
        Me.pgsetup.Controls.Add(Me.lbldefgateway)
        Me.pgsetup.Controls.Add(Me.cmbconntype)
        Me.pgsetup.Controls.Add(Me.lblconntype)
        Me.pgsetup.Location = New System.Drawing.Point(4, 22)
        Me.pgsetup.Name = "pgsetup"
        Me.pgsetup.Padding = New System.Windows.Forms.Padding(3)
        Me.pgsetup.Size = New System.Drawing.Size(432, 304)
        Me.pgsetup.TabIndex = 0
        Me.pgsetup.Text = "Setup"
        Me.pgsetup.UseVisualStyleBackColor = True
        '
        'lblconntype
        '
        Me.lblconntype.Location = New System.Drawing.Point(16, 17)
        Me.lblconntype.Name = "lblconntype"
        Me.lblconntype.AutoSize = True
        Me.lblconntype.Size = New System.Drawing.Size(120, 13)
        Me.lblconntype.TabIndex = 0
        Me.lblconntype.Text = "Internet Connection Type:"
        '
        'cmbconntype
        '
        Me.cmbconntype.Items.AddRange(New Object() {"Automatic Configuration - DHCP", "Static IP"})
        Me.cmbconntype.Location = New System.Drawing.Point(250, 14)
        Me.cmbconntype.Name = "cmbconntype"
        Me.cmbconntype.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbconntype.FormattingEnabled = True
        Me.cmbconntype.Size = New System.Drawing.Size(160, 20)
        Me.cmbconntype.TabIndex = 1
        '
        'lbldefgateway
        '
        Me.lbldefgateway.Location = New System.Drawing.Point(16, 47)
        Me.lbldefgateway.Name = "lbldefgateway"
        Me.lbldefgateway.AutoSize = True
        Me.lbldefgateway.Size = New System.Drawing.Size(120, 13)
        Me.lbldefgateway.TabIndex = 2
        Me.lbldefgateway.Text = "Default Gateway:"
        '
        'txtdefgateway
        '
        Me.txtdefgateway.Location = New System.Drawing.Point(250, 44)
        Me.txtdefgateway.Name = "txtdefgateway"
        Me.txtdefgateway.Size = New System.Drawing.Size(160, 20)
        Me.txtdefgateway.TabIndex = 3
        '
        'lbllocalip
        '
        Me.lbllocalip.Location = New System.Drawing.Point(16, 87)
        Me.lbllocalip.Name = "lbllocalip"
        Me.lbllocalip.AutoSize = True
        Me.lbllocalip.Size = New System.Drawing.Size(120, 13)
        Me.lbllocalip.TabIndex = 4
        Me.lbllocalip.Text = "Local IP Address:"
        '
        'txtlocalip
        '
        Me.txtlocalip.Location = New System.Drawing.Point(250, 84)
        Me.txtlocalip.Name = "txtlocalip"
        Me.txtlocalip.Size = New System.Drawing.Size(160, 20)
        Me.txtlocalip.TabIndex = 5
        '
        'lbllocalmask
        '
        Me.lbllocalmask.Location = New System.Drawing.Point(16, 113)
        Me.lbllocalmask.Name = "lbllocalmask"
        Me.lbllocalmask.AutoSize = True
        Me.lbllocalmask.Size = New System.Drawing.Size(120, 13)
        Me.lbllocalmask.TabIndex = 6
        Me.lbllocalmask.Text = "Subnet Mask:"
        '
        'txtlocalmask
        '
        Me.txtlocalmask.Location = New System.Drawing.Point(250, 110)
        Me.txtlocalmask.Name = "txtlocalmask"
        Me.txtlocalmask.Size = New System.Drawing.Size(160, 20)
        Me.txtlocalmask.TabIndex = 7
        '
        'lbldhcpstart
        '
        Me.lbldhcpstart.Location = New System.Drawing.Point(16, 153)
        Me.lbldhcpstart.Name = "lbldhcpstart"
        Me.lbldhcpstart.AutoSize = True
        Me.lbldhcpstart.Size = New System.Drawing.Size(120, 13)
        Me.lbldhcpstart.TabIndex = 8
        Me.lbldhcpstart.Text = "Start IP Address:"
        '
        'txtdhcpstart
        '
        Me.txtdhcpstart.Location = New System.Drawing.Point(250, 150)
        Me.txtdhcpstart.Name = "txtdhcpstart"
        Me.txtdhcpstart.Size = New System.Drawing.Size(160, 20)
        Me.txtdhcpstart.TabIndex = 9
        '
        'lblmaxusers
        '
        Me.lblmaxusers.Location = New System.Drawing.Point(16, 179)
        Me.lblmaxusers.Name = "lblmaxusers"
        Me.lblmaxusers.AutoSize = True
        Me.lblmaxusers.Size = New System.Drawing.Size(120, 13)
        Me.lblmaxusers.TabIndex = 10
        Me.lblmaxusers.Text = "Maximum Number of Users:"
        '
        'txtmaxusers
        '
        Me.txtmaxusers.Location = New System.Drawing.Point(250, 176)
        Me.txtmaxusers.Name = "txtmaxusers"
        Me.txtmaxusers.Size = New System.Drawing.Size(160, 20)
        Me.txtmaxusers.TabIndex = 11
        '
        'lblleasetime
        '
        Me.lblleasetime.Location = New System.Drawing.Point(16, 205)
        Me.lblleasetime.Name = "lblleasetime"
        Me.lblleasetime.AutoSize = True
        Me.lblleasetime.Size = New System.Drawing.Size(120, 13)
        Me.lblleasetime.TabIndex = 12
        Me.lblleasetime.Text = "Client Lease Time (minutes, 0 = one day):"
        '
        'txtleasetime
        '
        Me.txtleasetime.Location = New System.Drawing.Point(250, 202)
        Me.txtleasetime.Name = "txtleasetime"
        Me.txtleasetime.Size = New System.Drawing.Size(160, 20)
        Me.txtleasetime.TabIndex = 13
        '
        'lbldns1
        '
        Me.lbldns1.Location = New System.Drawing.Point(16, 231)
        Me.lbldns1.Name = "lbldns1"
        Me.lbldns1.AutoSize = True
        Me.lbldns1.Size = New System.Drawing.Size(120, 13)
        Me.lbldns1.TabIndex = 14
        Me.lbldns1.Text = "Static DNS 1:"
        '
        'txtdns1
        '
        Me.txtdns1.Location = New System.Drawing.Point(250, 228)
        Me.txtdns1.Name = "txtdns1"
        Me.txtdns1.Size = New System.Drawing.Size(160, 20)
        Me.txtdns1.TabIndex = 15
        '
        'lbldns2
        '
        Me.lbldns2.Location = New System.Drawing.Point(16, 257)
        Me.lbldns2.Name = "lbldns2"
        Me.lbldns2.AutoSize = True
        Me.lbldns2.Size = New System.Drawing.Size(120, 13)
        Me.lbldns2.TabIndex = 16
        Me.lbldns2.Text = "Static DNS 2:"
        '
        'txtdns2
        '
        Me.txtdns2.Location = New System.Drawing.Point(250, 254)
        Me.txtdns2.Name = "txtdns2"
        Me.txtdns2.Size = New System.Drawing.Size(160, 20)
        Me.txtdns2.TabIndex = 17
        '
        'pgwireless
        '
        Me.pgwireless.Controls.Add(Me.txtseckey)
        Me.pgwireless.Controls.Add(Me.lblseckey)
        Me.pgwireless.Controls.Add(Me.cmbsecmode)
        Me.pgwireless.Controls.Add(Me.lblsecmode)
        Me.pgwireless.Controls.Add(Me.pnlbroadcast)
        Me.pgwireless.Controls.Add(Me.lblbroadcast)
        Me.pgwireless.Controls.Add(Me.cmbchannel)
        Me.pgwireless.Controls.Add(Me.lblchannel)
        Me.pgwireless.Controls.Add(Me.txtssid)
        Me.pgwireless.Controls.Add(Me.lblssid)
        Me.pgwireless.Controls.Add(Me.cmbnetmode)
        Me.pgwireless.Controls.Add(Me.lblnetmode)
        Me.pgwireless.Location = New System.Drawing.Point(4, 22)
        Me.pgwireless.Name = "pgwireless"
        Me.pgwireless.Padding = New System.Windows.Forms.Padding(3)
        Me.pgwireless.Size = New System.Drawing.Size(432, 304)
        Me.pgwireless.TabIndex = 1
        Me.pgwireless.Text = "Wireless"
        Me.pgwireless.UseVisualStyleBackColor = True
        '
        'lblnetmode
        '
        Me.lblnetmode.Location = New System.Drawing.Point(16, 17)
        Me.lblnetmode.Name = "lblnetmode"
        Me.lblnetmode.AutoSize = True
        Me.lblnetmode.Size = New System.Drawing.Size(120, 13)
        Me.lblnetmode.TabIndex = 0
        Me.lblnetmode.Text = "Network Mode:"
        '
        'cmbnetmode
        '
        Me.cmbnetmode.Items.AddRange(New Object() {"Mixed", "Wireless-B Only", "Wireless-G Only", "Wireless-N Only", "Disabled"})
        Me.cmbnetmode.Location = New System.Drawing.Point(250, 14)
        Me.cmbnetmode.Name = "cmbnetmode"
        Me.cmbnetmode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbnetmode.FormattingEnabled = True
        Me.cmbnetmode.Size = New System.Drawing.Size(160, 20)
        Me.cmbnetmode.TabIndex = 1
        '
        'lblssid
        '
        Me.lblssid.Location = New System.Drawing.Point(16, 43)
        Me.lblssid.Name = "lblssid"
        Me.lblssid.AutoSize = True
        Me.lblssid.Size = New System.Drawing.Size(120, 13)
        Me.lblssid.TabIndex = 2
        Me.lblssid.Text = "Network Name (SSID):"
        '
        'txtssid
        '
        Me.txtssid.Location = New System.Drawing.Point(250, 40)
        Me.txtssid.Name = "txtssid"
        Me.txtssid.Size = New System.Drawing.Size(160, 20)
        Me.txtssid.TabIndex = 3
        '
        'lblchannel
        '
        Me.lblchannel.Location = New System.Drawing.Point(16, 69)
        Me.lblchannel.Name = "lblchannel"
        Me.lblchannel.AutoSize = True
        Me.lblchannel.Size = New System.Drawing.Size(120, 13)
        Me.lblchannel.TabIndex = 4
        Me.lblchannel.Text = "Channel:"
        '
        'cmbchannel
        '
        Me.cmbchannel.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "7", "8", "9", "10", "11"})
        Me.cmbchannel.Location = New System.Drawing.Point(250, 66)
        Me.cmbchannel.Name = "cmbchannel"
        Me.cmbchannel.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbchannel.FormattingEnabled = True
        Me.cmbchannel.Size = New System.Drawing.Size(160, 20)
        Me.cmbchannel.TabIndex = 5
        '
        'lblbroadcast
        '
        Me.lblbroadcast.Location = New System.Drawing.Point(16, 95)
        Me.lblbroadcast.Name = "lblbroadcast"
        Me.lblbroadcast.AutoSize = True
        Me.lblbroadcast.Size = New System.Drawing.Size(120, 13)
        Me.lblbroadcast.TabIndex = 6
        Me.lblbroadcast.Text = "SSID Broadcast:"
        '
        'pnlbroadcast
        '
        Me.pnlbroadcast.Controls.Add(Me.rbbroadcastoff)
        Me.pnlbroadcast.Controls.Add(Me.rbbroadcaston)
        Me.pnlbroadcast.Location = New System.Drawing.Point(250, 90)
        Me.pnlbroadcast.Name = "pnlbroadcast"
        Me.pnlbroadcast.Size = New System.Drawing.Size(170, 24)
        Me.pnlbroadcast.TabIndex = 7
        '
        'rbbroadcaston
        '
        Me.rbbroadcaston.Location = New System.Drawing.Point(0, 3)
        Me.rbbroadcaston.Name = "rbbroadcaston"
        Me.rbbroadcaston.AutoSize = True
        Me.rbbroadcaston.Checked = True
        Me.rbbroadcaston.Size = New System.Drawing.Size(64, 17)
        Me.rbbroadcaston.TabIndex = 0
        Me.rbbroadcaston.TabStop = True
        Me.rbbroadcaston.Text = "Enabled"
        Me.rbbroadcaston.UseVisualStyleBackColor = True
        '
        'rbbroadcastoff
        '
        Me.rbbroadcastoff.Location = New System.Drawing.Point(80, 3)
        Me.rbbroadcastoff.Name = "rbbroadcastoff"
        Me.rbbroadcastoff.AutoSize = True
        Me.rbbroadcastoff.Size = New System.Drawing.Size(66, 17)
        Me.rbbroadcastoff.TabIndex = 1
        Me.rbbroadcastoff.Text = "Disabled"
        Me.rbbroadcastoff.UseVisualStyleBackColor = True
        '
        'lblsecmode
        '
        Me.lblsecmode.Location = New System.Drawing.Point(16, 133)
        Me.lblsecmode.Name = "lblsecmode"
        Me.lblsecmode.AutoSize = True
        Me.lblsecmode.Size = New System.Drawing.Size(120, 13)
        Me.lblsecmode.TabIndex = 8
        Me.lblsecmode.Text = "Security Mode:"
        '
        'cmbsecmode
        '
        Me.cmbsecmode.Items.AddRange(New Object() {"Disabled", "WEP", "WPA Personal", "WPA2 Personal"})
        Me.cmbsecmode.Location = New System.Drawing.Point(250, 130)
        Me.cmbsecmode.Name = "cmbsecmode"
        Me.cmbsecmode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbsecmode.FormattingEnabled = True
        Me.cmbsecmode.Size = New System.Drawing.Size(160, 20)
        Me.cmbsecmode.TabIndex = 9
        '
        'lblseckey
        '
        Me.lblseckey.Location = New System.Drawing.Point(16, 159)
        Me.lblseckey.Name = "lblseckey"
        Me.lblseckey.AutoSize = True
        Me.lblseckey.Size = New System.Drawing.Size(120, 13)
        Me.lblseckey.TabIndex = 10
        Me.lblseckey.Text = "Passphrase / Key:"
        '
        'txtseckey
        '
        Me.txtseckey.Location = New System.Drawing.Point(250, 156)
        Me.txtseckey.Name = "txtseckey"
        Me.txtseckey.Size = New System.Drawing.Size(160, 20)
        Me.txtseckey.TabIndex = 11
        '
        'pgmacfilter
        '
        Me.pgmacfilter.Controls.Add(Me.dgvmac)
        Me.pgmacfilter.Controls.Add(Me.pnlaccess)
        Me.pgmacfilter.Controls.Add(Me.pnlfilter)
        Me.pgmacfilter.Controls.Add(Me.lblfilter)
        Me.pgmacfilter.Location = New System.Drawing.Point(4, 22)
        Me.pgmacfilter.Name = "pgmacfilter"
        Me.pgmacfilter.Padding = New System.Windows.Forms.Padding(3)
        Me.pgmacfilter.Size = New System.Drawing.Size(432, 304)
        Me.pgmacfilter.TabIndex = 2
        Me.pgmacfilter.Text = "MAC Filter"
        Me.pgmacfilter.UseVisualStyleBackColor = True
        '
        'lblfilter
        '
        Me.lblfilter.Location = New System.Drawing.Point(16, 17)
        Me.lblfilter.Name = "lblfilter"
        Me.lblfilter.AutoSize = True
        Me.lblfilter.Size = New System.Drawing.Size(120, 13)
        Me.lblfilter.TabIndex = 0
        Me.lblfilter.Text = "Wireless MAC Filter:"
        '
        'pnlfilter
        '
        Me.pnlfilter.Controls.Add(Me.rbfilteroff)
        Me.pnlfilter.Controls.Add(Me.rbfilteron)
        Me.pnlfilter.Location = New System.Drawing.Point(250, 12)
        Me.pnlfilter.Name = "pnlfilter"
        Me.pnlfilter.Size = New System.Drawing.Size(170, 24)
        Me.pnlfilter.TabIndex = 1
        '
        'rbfilteron
        '
        Me.rbfilteron.Location = New System.Drawing.Point(0, 3)
        Me.rbfilteron.Name = "rbfilteron"
        Me.rbfilteron.AutoSize = True
        Me.rbfilteron.Size = New System.Drawing.Size(64, 17)
        Me.rbfilteron.TabIndex = 0
        Me.rbfilteron.Text = "Enabled"
        Me.rbfilteron.UseVisualStyleBackColor = True
        '
        'rbfilteroff
        '
        Me.rbfilteroff.Location = New System.Drawing.Point(80, 3)
        Me.rbfilteroff.Name = "rbfilteroff"
        Me.rbfilteroff.AutoSize = True
        Me.rbfilteroff.Checked = True
        Me.rbfilteroff.Size = New System.Drawing.Size(66, 17)
        Me.rbfilteroff.TabIndex = 1
        Me.rbfilteroff.TabStop = True
        Me.rbfilteroff.Text = "Disabled"
        Me.rbfilteroff.UseVisualStyleBackColor = True
        '
        'pnlaccess
        '
        Me.pnlaccess.Controls.Add(Me.rbpermit)
        Me.pnlaccess.Controls.Add(Me.rbprevent)
        Me.pnlaccess.Location = New System.Drawing.Point(16, 42)
        Me.pnlaccess.Name = "pnlaccess"
        Me.pnlaccess.Size = New System.Drawing.Size(400, 50)
        Me.pnlaccess.TabIndex = 2
        '
        'rbprevent
        '
        Me.rbprevent.Location = New System.Drawing.Point(0, 3)
        Me.rbprevent.Name = "rbprevent"
        Me.rbprevent.AutoSize = True
        Me.rbprevent.Checked = True
        Me.rbprevent.Size = New System.Drawing.Size(330, 17)
        Me.rbprevent.TabIndex = 0
        Me.rbprevent.TabStop = True
        Me.rbprevent.Text = "Prevent PCs listed below from accessing the wireless network"
        Me.rbprevent.UseVisualStyleBackColor = True
        '
        'rbpermit
        '
        Me.rbpermit.Location = New System.Drawing.Point(0, 26)
        Me.rbpermit.Name = "rbpermit"
        Me.rbpermit.AutoSize = True
        Me.rbpermit.Size = New System.Drawing.Size(300, 17)
        Me.rbpermit.TabIndex = 1
        Me.rbpermit.Text = "Permit PCs listed below to access the wireless network"
        Me.rbpermit.UseVisualStyleBackColor = True
        '
        'dgvmac
        '
        Me.dgvmac.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvmac.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colmac, Me.colclient})
        Me.dgvmac.Location = New System.Drawing.Point(16, 98)
        Me.dgvmac.Name = "dgvmac"
        Me.dgvmac.Size = New System.Drawing.Size(400, 190)
        Me.dgvmac.TabIndex = 3
        '
        'colmac
        '
        Me.colmac.Name = "colmac"
        Me.colmac.HeaderText = "MAC Address"
        Me.colmac.Width = 180
        '
        'colclient
        '
        Me.colclient.Name = "colclient"
        Me.colclient.HeaderText = "Client Name"
        Me.colclient.Width = 160
        '
        'butsave
        '
        Me.butsave.Location = New System.Drawing.Point(296, 350)
        Me.butsave.Name = "butsave"
        Me.butsave.Size = New System.Drawing.Size(75, 23)
        Me.butsave.TabIndex = 1
        Me.butsave.Text = "Save Settings"
        Me.butsave.UseVisualStyleBackColor = True
        '
        'butclose
        '
        Me.butclose.Location = New System.Drawing.Point(377, 350)
        Me.butclose.Name = "butclose"
        Me.butclose.Size = New System.Drawing.Size(75, 23)
        Me.butclose.TabIndex = 2
        Me.butclose.Text = "Close"
        Me.butclose.UseVisualStyleBackColor = True
        '
        'frmaccesspoint
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(464, 385)
        Me.Controls.Add(Me.butclose)
        Me.Controls.Add(Me.butsave)
        Me.Controls.Add(Me.tabsetup)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "frmaccesspoint"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Wireless Access Point"
        CType(Me.dgvmac, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabsetup.ResumeLayout(False)
        Me.pgsetup.ResumeLayout(False)
        Me.pgsetup.PerformLayout()
        Me.pgwireless.ResumeLayout(False)
        Me.pgwireless.PerformLayout()
        Me.pnlbroadcast.ResumeLayout(False)
        Me.pnlbroadcast.PerformLayout()
        Me.pgmacfilter.ResumeLayout(False)
        Me.pgmacfilter.PerformLayout()
        Me.pnlfilter.ResumeLayout(False)
        Me.pnlfilter.PerformLayout()
        Me.pnlaccess.ResumeLayout(False)
        Me.pnlaccess.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tabsetup As System.Windows.Forms.TabControl
    Friend WithEvents pgsetup As System.Windows.Forms.TabPage
    Friend WithEvents lblconntype As System.Windows.Forms.Label
    Friend WithEvents cmbconntype As System.Windows.Forms.ComboBox
    Friend WithEvents lbldefgateway As System.Windows.Forms.Label
    Friend WithEvents txtdefgateway As System.Windows.Forms.TextBox
    Friend WithEvents lbllocalip As System.Windows.Forms.Label
    Friend WithEvents txtlocalip As System.Windows.Forms.TextBox
    Friend WithEvents lbllocalmask As System.Windows.Forms.Label
    Friend WithEvents txtlocalmask As System.Windows.Forms.TextBox
    Friend WithEvents lbldhcpstart As System.Windows.Forms.Label
    Friend WithEvents txtdhcpstart As System.Windows.Forms.TextBox
    Friend WithEvents lblmaxusers As System.Windows.Forms.Label
    Friend WithEvents txtmaxusers As System.Windows.Forms.TextBox
    Friend WithEvents lblleasetime As System.Windows.Forms.Label
    Friend WithEvents txtleasetime As System.Windows.Forms.TextBox
    Friend WithEvents lbldns1 As System.Windows.Forms.Label
    Friend WithEvents txtdns1 As System.Windows.Forms.TextBox
    Friend WithEvents lbldns2 As System.Windows.Forms.Label
    Friend WithEvents txtdns2 As System.Windows.Forms.TextBox
    Friend WithEvents pgwireless As System.Windows.Forms.TabPage
    Friend WithEvents lblnetmode As System.Windows.Forms.Label
    Friend WithEvents cmbnetmode As System.Windows.Forms.ComboBox
    Friend WithEvents lblssid As System.Windows.Forms.Label
    Friend WithEvents txtssid As System.Windows.Forms.TextBox
    Friend WithEvents lblchannel As System.Windows.Forms.Label
    Friend WithEvents cmbchannel As System.Windows.Forms.ComboBox
    Friend WithEvents lblbroadcast As System.Windows.Forms.Label
    Friend WithEvents pnlbroadcast As System.Windows.Forms.Panel
    Friend WithEvents rbbroadcaston As System.Windows.Forms.RadioButton
    Friend WithEvents rbbroadcastoff As System.Windows.Forms.RadioButton
    Friend WithEvents lblsecmode As System.Windows.Forms.Label
    Friend WithEvents cmbsecmode As System.Windows.Forms.ComboBox
    Friend WithEvents lblseckey As System.Windows.Forms.Label
    Friend WithEvents txtseckey As System.Windows.Forms.TextBox
    Friend WithEvents pgmacfilter As System.Windows.Forms.TabPage
    Friend WithEvents lblfilter As System.Windows.Forms.Label
    Friend WithEvents pnlfilter As System.Windows.Forms.Panel
    Friend WithEvents rbfilteron As System.Windows.Forms.RadioButton
    Friend WithEvents rbfilteroff As System.Windows.Forms.RadioButton
    Friend WithEvents pnlaccess As System.Windows.Forms.Panel
    Friend WithEvents rbprevent As System.Windows.Forms.RadioButton
    Friend WithEvents rbpermit As System.Windows.Forms.RadioButton
    Friend WithEvents dgvmac As System.Windows.Forms.DataGridView
    Friend WithEvents colmac As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colclient As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents butsave As System.Windows.Forms.Button
    Friend WithEvents butclose As System.Windows.Forms.Button
End Class
