<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmmode
    Inherits System.Windows.Forms.Form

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

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lbluser = New System.Windows.Forms.Label()
        Me.lstques = New System.Windows.Forms.ListBox()
        Me.rdoexam = New System.Windows.Forms.RadioButton()
        Me.rdoprevreport = New System.Windows.Forms.RadioButton()
        Me.txtreport = New System.Windows.Forms.TextBox()
        Me.butstart = New System.Windows.Forms.Button()
        Me.butshowans = New System.Windows.Forms.Button()
        Me.butback = New System.Windows.Forms.Button()
        Me.butexit = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lbluser
        '
        Me.lbluser.Location = New System.Drawing.Point(12, 9)
        Me.lbluser.Name = "lbluser"
        Me.lbluser.Size = New System.Drawing.Size(360, 20)
        '
        'lstques
        '
        Me.lstques.Location = New System.Drawing.Point(12, 35)
        Me.lstques.Name = "lstques"
        Me.lstques.Size = New System.Drawing.Size(360, 160)
        Me.lstques.TabIndex = 0
        '
        'rdoexam
        '
        Me.rdoexam.Checked = True
        Me.rdoexam.Location = New System.Drawing.Point(12, 200)
        Me.rdoexam.Name = "rdoexam"
        Me.rdoexam.Size = New System.Drawing.Size(150, 22)
        Me.rdoexam.TabIndex = 1
        Me.rdoexam.Text = "Exam mode"
        '
        'rdoprevreport
        '
        Me.rdoprevreport.Location = New System.Drawing.Point(170, 200)
        Me.rdoprevreport.Name = "rdoprevreport"
        Me.rdoprevreport.Size = New System.Drawing.Size(150, 22)
        Me.rdoprevreport.TabIndex = 2
        Me.rdoprevreport.Text = "Previous report"
        Me.rdoprevreport.Visible = False
        '
        'txtreport
        '
        Me.txtreport.Location = New System.Drawing.Point(12, 228)
        Me.txtreport.Multiline = True
        Me.txtreport.Name = "txtreport"
        Me.txtreport.ReadOnly = True
        Me.txtreport.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtreport.Size = New System.Drawing.Size(360, 110)
        Me.txtreport.Visible = False
        '
        'butstart
        '
        Me.butstart.Location = New System.Drawing.Point(12, 345)
        Me.butstart.Name = "butstart"
        Me.butstart.Size = New System.Drawing.Size(85, 30)
        Me.butstart.TabIndex = 3
        Me.butstart.Text = "&Start"
        '
        'butshowans
        '
        Me.butshowans.Location = New System.Drawing.Point(103, 345)
        Me.butshowans.Name = "butshowans"
        Me.butshowans.Size = New System.Drawing.Size(85, 30)
        Me.butshowans.TabIndex = 4
        Me.butshowans.Text = "Show &Answer"
        '
        'butback
        '
        Me.butback.Location = New System.Drawing.Point(194, 345)
        Me.butback.Name = "butback"
        Me.butback.Size = New System.Drawing.Size(85, 30)
        Me.butback.TabIndex = 5
        Me.butback.Text = "&Back"
        '
        'butexit
        '
        Me.butexit.Location = New System.Drawing.Point(287, 345)
        Me.butexit.Name = "butexit"
        Me.butexit.Size = New System.Drawing.Size(85, 30)
        Me.butexit.TabIndex = 6
        Me.butexit.Text = "E&xit"
        '
        'frmmode
        '
        Me.ClientSize = New System.Drawing.Size(384, 387)
        Me.Controls.Add(Me.lbluser)
        Me.Controls.Add(Me.lstques)
        Me.Controls.Add(Me.rdoexam)
        Me.Controls.Add(Me.rdoprevreport)
        Me.Controls.Add(Me.txtreport)
        Me.Controls.Add(Me.butstart)
        Me.Controls.Add(Me.butshowans)
        Me.Controls.Add(Me.butback)
        Me.Controls.Add(Me.butexit)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "frmmode"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Exam Mode"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
    Friend WithEvents lbluser As System.Windows.Forms.Label
    Friend WithEvents lstques As System.Windows.Forms.ListBox
    Friend WithEvents rdoexam As System.Windows.Forms.RadioButton
    Friend WithEvents rdoprevreport As System.Windows.Forms.RadioButton
    Friend WithEvents txtreport As System.Windows.Forms.TextBox
    Friend WithEvents butstart As System.Windows.Forms.Button
    Friend WithEvents butshowans As System.Windows.Forms.Button
    Friend WithEvents butback As System.Windows.Forms.Button
    Friend WithEvents butexit As System.Windows.Forms.Button
End Class
