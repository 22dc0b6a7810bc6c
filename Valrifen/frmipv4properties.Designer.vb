<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmipv4properties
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
        Me.lblinfo = New System.Windows.Forms.Label()
        Me.grpip = New System.Windows.Forms.GroupBox()
        Me.rbautoip = New System.Windows.Forms.RadioButton()
        Me.rbstaticip = New System.Windows.Forms.RadioButton()
        Me.lblipadd = New System.Windows.Forms.Label()
        Me.txtipadd = New System.Windows.Forms.TextBox()
        Me.lblsubnetmask = New System.Windows.Forms.Label()
        Me.txtsubnetmask = New System.Windows.Forms.TextBox()
        Me.lbldefgateway = New System.Windows.Forms.Label()
        Me.txtdefgateway = New System.Windows.Forms.TextBox()
        Me.grpdns = New System.Windows.Forms.GroupBox()
        Me.rbautodns = New System.Windows.Forms.RadioButton()
        Me.rbstaticdns = New System.Windows.Forms.RadioButton()
        Me.lblprefdns = New System.Windows.Forms.Label()
        Me.txtprefdns = New System.Windows.Forms.TextBox()
        Me.lblaltdns = New System.Windows.Forms.Label()
        Me.txtaltdns = New System.Windows.Forms.TextBox()
        Me.butok = New System.Windows.Forms.Button()
        Me.butcancel = New System.Windows.Forms.Button()
        Me.grpip.SuspendLayout()
        Me.grpdns.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblinfo
        '
        Me.lblinfo.Location = New System.Drawing.Point(12, 12)
        Me.lblinfo.Name = "lblinfo"
        Me.lblinfo.Size = New System.Drawing.Size(376, 40)
        Me.lblinfo.TabIndex = 0
        Me.lblinfo.Text = "You can get IP settings assigned automatically if your network supports this capability. Otherwise, you need to ask your network administrator for the appropriate IP settings."
        '
        'grpip
        '
        Me.grpip.Controls.Add(Me.txtdefgateway)
        Me.grpip.Controls.Add(Me.lbldefgateway)
        Me.grpip.Controls.Add(Me.txtsubnetmask)
        Me.grpip.Controls.Add(Me.lblsubnetmask)
        Me.grpip.Controls.Add(Me.txtipadd)
        Me.grpip.Controls.Add(Me.lblipadd)
        Me.grpip.Controls.Add(Me.rbstaticip)
        Me.grpip.Controls.Add(Me.rbautoip)
        Me.grpip.Location = New System.Drawing.Point(12, 58)
        Me.grpip.Name = "grpip"
        Me.grpip.Size = New System.Drawing.Size(376, 152)
        Me.grpip.TabIndex = 1
        Me.grpip.TabStop = False
        '
        'rbautoip
        '
        Me.rbautoip.Location = New System.Drawing.Point(10, 16)
        Me.rbautoip.Name = "rbautoip"
        Me.rbautoip.AutoSize = True
        Me.rbautoip.Size = New System.Drawing.Size(199, 17)
        Me.rbautoip.TabIndex = 0
        Me.rbautoip.TabStop = True
        Me.rbautoip.Text = "Obtain an IP address automatically"
        Me.rbautoip.UseVisualStyleBackColor = True
        '
        'rbstaticip
        '
        Me.rbstaticip.Location = New System.Drawing.Point(10, 40)
        Me.rbstaticip.Name = "rbstaticip"
        Me.rbstaticip.AutoSize = True
        Me.rbstaticip.Size = New System.Drawing.Size(166, 17)
        Me.rbstaticip.TabIndex = 1
        Me.rbstaticip.TabStop = True
        Me.rbstaticip.Text = "Use the following IP address:"
        Me.rbstaticip.UseVisualStyleBackColor = True
        '
        'lblipadd
        '
        Me.lblipadd.Location = New System.Drawing.Point(26, 70)
        Me.lblipadd.Name = "lblipadd"
        Me.lblipadd.AutoSize = True
        Me.lblipadd.Size = New System.Drawing.Size(60, 13)
        Me.lblipadd.TabIndex = 2
        Me.lblipadd.Text = "IP address:"
        '
        'txtipadd
        '
        Me.txtipadd.Location = New System.Drawing.Point(200, 67)
        Me.txtipadd.Name = "txtipadd"
        Me.txtipadd.Size = New System.Drawing.Size(160, 20)
        Me.txtipadd.TabIndex = 3
        '
        'lblsubnetmask
        '
        Me.lblsubnetmask.Location = New System.Drawing.Point(26, 96)
        Me.lblsubnetmask.Name = "lblsubnetmask"
        Me.lblsubnetmask.AutoSize = True
        Me.lblsubnetmask.Size = New System.Drawing.Size(72, 13)
        Me.lblsubnetmask.TabIndex = 4
        Me.lblsubnetmask.Text = "Subnet mask:"
        '
        'txtsubnetmask
        '
        Me.txtsubnetmask.Location = New System.Drawing.Point(200, 93)
        Me.txtsubnetmask.Name = "txtsubnetmask"
        Me.txtsubnetmask.Size = New System.Drawing.Size(160, 20)
        Me.txtsubnetmask.TabIndex = 5
        '
        'lbldefgateway
        '
        Me.lbldefgateway.Location = New System.Drawing.Point(26, 122)
        Me.lbldefgateway.Name = "lbldefgateway"
        Me.lbldefgateway.AutoSize = True
        Me.lbldefgateway.Size = New System.Drawing.Size(88, 13)
        Me.lbldefgateway.TabIndex = 6
        Me.lbldefgateway.Text = "Default gateway:"
        '
        'txtdefgateway
        '
        Me.txtdefgateway.Location = New System.Drawing.Point(200, 119)
        Me.txtdefgateway.Name = "txtdefgateway"
        Me.txtdefgateway.Size = New System.Drawing.Size(160, 20)
        Me.txtdefgateway.TabIndex = 7
        '
        'grpdns
        '
        Me.grpdns.Controls.Add(Me.txtaltdns)
        Me.grpdns.Controls.Add(Me.lblaltdns)
        Me.grpdns.Controls.Add(Me.txtprefdns)
        Me.grpdns.Controls.Add(Me.lblprefdns)
        Me.grpdns.Controls.Add(Me.rbstaticdns)
        Me.grpdns.Controls.Add(Me.rbautodns)
        Me.grpdns.Location = New System.Drawing.Point(12, 218)
        Me.grpdns.Name = "grpdns"
        Me.grpdns.Size = New System.Drawing.Size(376, 126)
        Me.grpdns.TabIndex = 2
        Me.grpdns.TabStop = False
        '
        'rbautodns
        '
        Me.rbautodns.Location = New System.Drawing.Point(10, 16)
        Me.rbautodns.Name = "rbautodns"
        Me.rbautodns.AutoSize = True
        Me.rbautodns.Size = New System.Drawing.Size(222, 17)
        Me.rbautodns.TabIndex = 0
        Me.rbautodns.TabStop = True
        Me.rbautodns.Text = "Obtain DNS server address automatically"
        Me.rbautodns.UseVisualStyleBackColor = True
        '
        'rbstaticdns
        '
        Me.rbstaticdns.Location = New System.Drawing.Point(10, 40)
        Me.rbstaticdns.Name = "rbstaticdns"
        Me.rbstaticdns.AutoSize = True
        Me.rbstaticdns.Size = New System.Drawing.Size(216, 17)
        Me.rbstaticdns.TabIndex = 1
        Me.rbstaticdns.TabStop = True
        Me.rbstaticdns.Text = "Use the following DNS server addresses:"
        Me.rbstaticdns.UseVisualStyleBackColor = True
        '
        'lblprefdns
        '
        Me.lblprefdns.Location = New System.Drawing.Point(26, 70)
        Me.lblprefdns.Name = "lblprefdns"
        Me.lblprefdns.AutoSize = True
        Me.lblprefdns.Size = New System.Drawing.Size(111, 13)
        Me.lblprefdns.TabIndex = 2
        Me.lblprefdns.Text = "Preferred DNS server:"
        '
        'txtprefdns
        '
        Me.txtprefdns.Location = New System.Drawing.Point(200, 67)
        Me.txtprefdns.Name = "txtprefdns"
        Me.txtprefdns.Size = New System.Drawing.Size(160, 20)
        Me.txtprefdns.TabIndex = 3
        '
        'lblaltdns
        '
        Me.lblaltdns.Location = New System.Drawing.Point(26, 96)
        Me.lblaltdns.Name = "lblaltdns"
        Me.lblaltdns.AutoSize = True
        Me.lblaltdns.Size = New System.Drawing.Size(110, 13)
        Me.lblaltdns.TabIndex = 4
        Me.lblaltdns.Text = "Alternate DNS server:"
        '
        'txtaltdns
        '
        Me.txtaltdns.Location = New System.Drawing.Point(200, 93)
        Me.txtaltdns.Name = "txtaltdns"
        Me.txtaltdns.Size = New System.Drawing.Size(160, 20)
        Me.txtaltdns.TabIndex = 5
        '
        'butok
        '
        Me.butok.Location = New System.Drawing.Point(232, 356)
        Me.butok.Name = "butok"
        Me.butok.Size = New System.Drawing.Size(75, 23)
        Me.butok.TabIndex = 3
        Me.butok.Text = "OK"
        Me.butok.UseVisualStyleBackColor = True
        '
        'butcancel
        '
        Me.butcancel.Location = New System.Drawing.Point(313, 356)
        Me.butcancel.Name = "butcancel"
        Me.butcancel.Size = New System.Drawing.Size(75, 23)
        Me.butcancel.TabIndex = 4
        Me.butcancel.Text = "Cancel"
        Me.butcancel.UseVisualStyleBackColor = True
        '
        'frmipv4properties
        '
        Me.AcceptButton = Me.butok
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.butcancel
        Me.ClientSize = New System.Drawing.Size(400, 391)
        Me.Controls.Add(Me.butcancel)
        Me.Controls.Add(Me.butok)
        Me.Controls.Add(Me.grpdns)
        Me.Controls.Add(Me.grpip)
        Me.Controls.Add(Me.lblinfo)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmipv4properties"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Internet Protocol Version 4 (TCP/IPv4) Properties"
        Me.grpip.ResumeLayout(False)
        Me.grpip.PerformLayout()
        Me.grpdns.ResumeLayout(False)
        Me.grpdns.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblinfo As System.Windows.Forms.Label
    Friend WithEvents grpip As System.Windows.Forms.GroupBox
    Friend WithEvents rbautoip As System.Windows.Forms.RadioButton
    Friend WithEvents rbstaticip As System.Windows.Forms.RadioButton
    Friend WithEvents lblipadd As System.Windows.Forms.Label
    Friend WithEvents txtipadd As System.Windows.Forms.TextBox
    Friend WithEvents lblsubnetmask As System.Windows.Forms.Label
    Friend WithEvents txtsubnetmask As System.Windows.Forms.TextBox
    Friend WithEvents lbldefgateway As System.Windows.Forms.Label
    Friend WithEvents txtdefgateway As System.Windows.Forms.TextBox
    Friend WithEvents grpdns As System.Windows.Forms.GroupBox
    Friend WithEvents rbautodns As System.Windows.Forms.RadioButton
    Friend WithEvents rbstaticdns As System.Windows.Forms.RadioButton
    Friend WithEvents lblprefdns As System.Windows.Forms.Label
    Friend WithEvents txtprefdns As System.Windows.Forms.TextBox
    Friend WithEvents lblaltdns As System.Windows.Forms.Label
    Friend WithEvents txtaltdns As System.Windows.Forms.TextBox
    Friend WithEvents butok As System.Windows.Forms.Button
    Friend WithEvents butcancel As System.Windows.Forms.Button
End Class
