<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmwindows7features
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
        Me.lblques = New System.Windows.Forms.Label()
        Me.lstdevices = New System.Windows.Forms.ListBox()
        Me.butdriverdetails = New System.Windows.Forms.Button()
        Me.butok = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblques
        '
        Me.lblques.Location = New System.Drawing.Point(12, 9)
        Me.lblques.Name = "lblques"
        Me.lblques.Size = New System.Drawing.Size(336, 30)
        Me.lblques.TabIndex = 0
        '
        'lstdevices
        '
        Me.lstdevices.FormattingEnabled = True
        Me.lstdevices.Items.AddRange(New Object() {"Generic PnP Monitor", "Intel(R) HD Graphics"})
        Me.lstdevices.Location = New System.Drawing.Point(12, 42)
        Me.lstdevices.Name = "lstdevices"
        Me.lstdevices.Size = New System.Drawing.Size(336, 95)
        Me.lstdevices.TabIndex = 1
        '
        'butdriverdetails
        '
        Me.butdriverdetails.Location = New System.Drawing.Point(12, 147)
        Me.butdriverdetails.Name = "butdriverdetails"
        Me.butdriverdetails.Size = New System.Drawing.Size(110, 24)
        Me.butdriverdetails.TabIndex = 2
        Me.butdriverdetails.Text = "&Driver Details..."
        Me.butdriverdetails.UseVisualStyleBackColor = True
        '
        'butok
        '
        Me.butok.Location = New System.Drawing.Point(267, 147)
        Me.butok.Name = "butok"
        Me.butok.Size = New System.Drawing.Size(81, 24)
        Me.butok.TabIndex = 3
        Me.butok.Text = "OK"
        Me.butok.UseVisualStyleBackColor = True
        '
        'frmwindows7features
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(360, 183)
        Me.Controls.Add(Me.butok)
        Me.Controls.Add(Me.butdriverdetails)
        Me.Controls.Add(Me.lstdevices)
        Me.Controls.Add(Me.lblques)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "frmwindows7features"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Device Manager"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblques As System.Windows.Forms.Label
    Friend WithEvents lstdevices As System.Windows.Forms.ListBox
    Friend WithEvents butdriverdetails As System.Windows.Forms.Button
    Friend WithEvents butok As System.Windows.Forms.Button
End Class
