<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmwirelessnetworkprop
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmwirelessnetworkprop))
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.txtssidname = New System.Windows.Forms.TextBox()
        Me.txtnetname = New System.Windows.Forms.TextBox()
        Me.chk3 = New System.Windows.Forms.CheckBox()
        Me.chk2 = New System.Windows.Forms.CheckBox()
        Me.chk1 = New System.Windows.Forms.CheckBox()
        Me.lblallusers = New System.Windows.Forms.Label()
        Me.lblnetava = New System.Windows.Forms.Label()
        Me.lblnettype1 = New System.Windows.Forms.Label()
        Me.lblnettype = New System.Windows.Forms.Label()
        Me.lblssid = New System.Windows.Forms.Label()
        Me.lblname = New System.Windows.Forms.Label()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.txtweppassword = New System.Windows.Forms.TextBox()
        Me.lblweppassword = New System.Windows.Forms.Label()
        Me.cmbencryption = New System.Windows.Forms.ComboBox()
        Me.lblencryption = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.butcancel = New System.Windows.Forms.Button()
        Me.butok = New System.Windows.Forms.Button()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Location = New System.Drawing.Point(9, 14)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(374, 380)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.Panel1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(366, 354)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Connection"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.txtssidname)
        Me.Panel1.Controls.Add(Me.txtnetname)
        Me.Panel1.Controls.Add(Me.chk3)
        Me.Panel1.Controls.Add(Me.chk2)
        Me.Panel1.Controls.Add(Me.chk1)
        Me.Panel1.Controls.Add(Me.lblallusers)
        Me.Panel1.Controls.Add(Me.lblnetava)
        Me.Panel1.Controls.Add(Me.lblnettype1)
        Me.Panel1.Controls.Add(Me.lblnettype)
        Me.Panel1.Controls.Add(Me.lblssid)
        Me.Panel1.Controls.Add(Me.lblname)
        Me.Panel1.Location = New System.Drawing.Point(9, 14)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(347, 326)
        Me.Panel1.TabIndex = 0
        '
        'txtssidname
        '
        Me.txtssidname.Location = New System.Drawing.Point(134, 51)
        Me.txtssidname.Name = "txtssidname"
        Me.txtssidname.Size = New System.Drawing.Size(152, 20)
        Me.txtssidname.TabIndex = 12
        '
        'txtnetname
        '
        Me.txtnetname.Location = New System.Drawing.Point(134, 23)
        Me.txtnetname.Name = "txtnetname"
        Me.txtnetname.Size = New System.Drawing.Size(153, 20)
        Me.txtnetname.TabIndex = 11
        '
        'chk3
        '
        Me.chk3.AutoSize = True
        Me.chk3.Checked = True
        Me.chk3.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk3.Location = New System.Drawing.Point(17, 214)
        Me.chk3.Name = "chk3"
        Me.chk3.Size = New System.Drawing.Size(328, 17)
        Me.chk3.TabIndex = 10
        Me.chk3.Text = "Connect even if the network is not broadcasting its name (SSID)"
        Me.chk3.UseVisualStyleBackColor = True
        '
        'chk2
        '
        Me.chk2.AutoSize = True
        Me.chk2.Location = New System.Drawing.Point(17, 191)
        Me.chk2.Name = "chk2"
        Me.chk2.Size = New System.Drawing.Size(252, 17)
        Me.chk2.TabIndex = 9
        Me.chk2.Text = "Connect to a more preferred network if available"
        Me.chk2.UseVisualStyleBackColor = True
        '
        'chk1
        '
        Me.chk1.AutoSize = True
        Me.chk1.Checked = True
        Me.chk1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk1.Location = New System.Drawing.Point(17, 168)
        Me.chk1.Name = "chk1"
        Me.chk1.Size = New System.Drawing.Size(270, 17)
        Me.chk1.TabIndex = 8
        Me.chk1.Text = "Connect automatically when this network is in range"
        Me.chk1.UseVisualStyleBackColor = True
        '
        'lblallusers
        '
        Me.lblallusers.AutoSize = True
        Me.lblallusers.Location = New System.Drawing.Point(132, 117)
        Me.lblallusers.Name = "lblallusers"
        Me.lblallusers.Size = New System.Drawing.Size(49, 13)
        Me.lblallusers.TabIndex = 7
        Me.lblallusers.Text = "All users:"
        '
        'lblnetava
        '
        Me.lblnetava.AutoSize = True
        Me.lblnetava.Location = New System.Drawing.Point(14, 117)
        Me.lblnetava.Name = "lblnetava"
        Me.lblnetava.Size = New System.Drawing.Size(101, 13)
        Me.lblnetava.TabIndex = 6
        Me.lblnetava.Text = "Network availability:"
        '
        'lblnettype1
        '
        Me.lblnettype1.AutoSize = True
        Me.lblnettype1.Location = New System.Drawing.Point(132, 84)
        Me.lblnettype1.Name = "lblnettype1"
        Me.lblnettype1.Size = New System.Drawing.Size(68, 13)
        Me.lblnettype1.TabIndex = 5
        Me.lblnettype1.Text = "Access point"
        '
        'lblnettype
        '
        Me.lblnettype.AutoSize = True
        Me.lblnettype.Location = New System.Drawing.Point(14, 84)
        Me.lblnettype.Name = "lblnettype"
        Me.lblnettype.Size = New System.Drawing.Size(73, 13)
        Me.lblnettype.TabIndex = 4
        Me.lblnettype.Text = "Network type:"
        '
        'lblssid
        '
        Me.lblssid.AutoSize = True
        Me.lblssid.Location = New System.Drawing.Point(14, 54)
        Me.lblssid.Name = "lblssid"
        Me.lblssid.Size = New System.Drawing.Size(35, 13)
        Me.lblssid.TabIndex = 2
        Me.lblssid.Text = "SSID:"
        '
        'lblname
        '
        Me.lblname.AutoSize = True
        Me.lblname.Location = New System.Drawing.Point(14, 26)
        Me.lblname.Name = "lblname"
        Me.lblname.Size = New System.Drawing.Size(38, 13)
        Me.lblname.TabIndex = 0
        Me.lblname.Text = "Name:"
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.Panel3)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(366, 354)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Security"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.SystemColors.Window
        Me.Panel3.Controls.Add(Me.txtweppassword)
        Me.Panel3.Controls.Add(Me.lblweppassword)
        Me.Panel3.Controls.Add(Me.cmbencryption)
        Me.Panel3.Controls.Add(Me.lblencryption)
        Me.Panel3.Location = New System.Drawing.Point(6, 6)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(354, 234)
        Me.Panel3.TabIndex = 1
        '
        'txtweppassword
        '
        Me.txtweppassword.Location = New System.Drawing.Point(95, 54)
        Me.txtweppassword.Name = "txtweppassword"
        Me.txtweppassword.Size = New System.Drawing.Size(156, 20)
        Me.txtweppassword.TabIndex = 9
        '
        'lblweppassword
        '
        Me.lblweppassword.AutoSize = True
        Me.lblweppassword.Font = New System.Drawing.Font("Book Antiqua", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblweppassword.Location = New System.Drawing.Point(15, 54)
        Me.lblweppassword.Name = "lblweppassword"
        Me.lblweppassword.Size = New System.Drawing.Size(66, 16)
        Me.lblweppassword.TabIndex = 8
        Me.lblweppassword.Text = "Password :"
        '
        'cmbencryption
        '
        Me.cmbencryption.FormattingEnabled = True
        Me.cmbencryption.Items.AddRange(New Object() {"None", "WEP", "WPA2 - PSK"})
        Me.cmbencryption.Location = New System.Drawing.Point(95, 19)
        Me.cmbencryption.Name = "cmbencryption"
        Me.cmbencryption.Size = New System.Drawing.Size(156, 21)
        Me.cmbencryption.TabIndex = 7
        '
        'lblencryption
        '
        Me.lblencryption.AutoSize = True
        Me.lblencryption.Font = New System.Drawing.Font("Book Antiqua", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblencryption.Location = New System.Drawing.Point(15, 19)
        Me.lblencryption.Name = "lblencryption"
        Me.lblencryption.Size = New System.Drawing.Size(74, 16)
        Me.lblencryption.TabIndex = 6
        Me.lblencryption.Text = "Encryption :"
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.butcancel)
        Me.Panel2.Controls.Add(Me.butok)
        Me.Panel2.Controls.Add(Me.TabControl1)
        Me.Panel2.Location = New System.Drawing.Point(7, 3)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(392, 437)
        Me.Panel2.TabIndex = 1
        '
        'butcancel
        '
        Me.butcancel.Location = New System.Drawing.Point(308, 403)
        Me.butcancel.Name = "butcancel"
        Me.butcancel.Size = New System.Drawing.Size(75, 21)
        Me.butcancel.TabIndex = 2
        Me.butcancel.Text = "Cancel"
        Me.butcancel.UseVisualStyleBackColor = True
        '
        'butok
        '
        Me.butok.Location = New System.Drawing.Point(227, 403)
        Me.butok.Name = "butok"
        Me.butok.Size = New System.Drawing.Size(75, 21)
        Me.butok.TabIndex = 1
        Me.butok.Text = "OK"
        Me.butok.UseVisualStyleBackColor = True
        '
        'frmwirelessnetworkprop
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(406, 448)
        Me.Controls.Add(Me.Panel2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmwirelessnetworkprop"
        Me.ShowIcon = False
        Me.Text = "Wireless Network Properties"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lblname As System.Windows.Forms.Label
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents lblnettype1 As System.Windows.Forms.Label
    Friend WithEvents lblnettype As System.Windows.Forms.Label
    Friend WithEvents lblssid As System.Windows.Forms.Label
    Friend WithEvents lblallusers As System.Windows.Forms.Label
    Friend WithEvents lblnetava As System.Windows.Forms.Label
    Friend WithEvents chk1 As System.Windows.Forms.CheckBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents chk3 As System.Windows.Forms.CheckBox
    Friend WithEvents chk2 As System.Windows.Forms.CheckBox
    Friend WithEvents butcancel As System.Windows.Forms.Button
    Friend WithEvents butok As System.Windows.Forms.Button
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents txtweppassword As System.Windows.Forms.TextBox
    Friend WithEvents lblweppassword As System.Windows.Forms.Label
    Friend WithEvents cmbencryption As System.Windows.Forms.ComboBox
    Friend WithEvents lblencryption As System.Windows.Forms.Label
    Friend WithEvents txtssidname As System.Windows.Forms.TextBox
    Friend WithEvents txtnetname As System.Windows.Forms.TextBox
End Class
