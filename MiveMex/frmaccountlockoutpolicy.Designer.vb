<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmaccountlockoutpolicy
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmaccountlockoutpolicy))
        Me.picacclockpolicy = New System.Windows.Forms.PictureBox()
        Me.txtsearch = New System.Windows.Forms.TextBox()
        Me.lsttext = New System.Windows.Forms.ListBox()
        Me.lbllocalsec = New System.Windows.Forms.Label()
        CType(Me.picacclockpolicy, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'picacclockpolicy
        '
        Me.picacclockpolicy.BackColor = System.Drawing.SystemColors.Control
        Me.picacclockpolicy.Location = New System.Drawing.Point(0, 1)
        Me.picacclockpolicy.Name = "picacclockpolicy"
        Me.picacclockpolicy.Size = New System.Drawing.Size(100, 50)
        Me.picacclockpolicy.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picacclockpolicy.TabIndex = 0
        Me.picacclockpolicy.TabStop = False
        '
        'txtsearch
        '
        Me.txtsearch.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtsearch.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtsearch.ForeColor = System.Drawing.SystemColors.ControlDark
        Me.txtsearch.Location = New System.Drawing.Point(279, 174)
        Me.txtsearch.Name = "txtsearch"
        Me.txtsearch.Size = New System.Drawing.Size(197, 22)
        Me.txtsearch.TabIndex = 11
        Me.txtsearch.Text = "Search progarms and files"
        '
        'lsttext
        '
        Me.lsttext.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lsttext.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lsttext.FormattingEnabled = True
        Me.lsttext.ItemHeight = 16
        Me.lsttext.Location = New System.Drawing.Point(463, 12)
        Me.lsttext.Name = "lsttext"
        Me.lsttext.Size = New System.Drawing.Size(242, 144)
        Me.lsttext.TabIndex = 14
        '
        'lbllocalsec
        '
        Me.lbllocalsec.AutoSize = True
        Me.lbllocalsec.BackColor = System.Drawing.SystemColors.Window
        Me.lbllocalsec.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbllocalsec.Location = New System.Drawing.Point(427, 219)
        Me.lbllocalsec.Name = "lbllocalsec"
        Me.lbllocalsec.Size = New System.Drawing.Size(118, 13)
        Me.lbllocalsec.TabIndex = 16
        Me.lbllocalsec.Text = "0 invalid logon attempts"
        '
        'frmaccountlockoutpolicy
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(774, 307)
        Me.Controls.Add(Me.lbllocalsec)
        Me.Controls.Add(Me.lsttext)
        Me.Controls.Add(Me.txtsearch)
        Me.Controls.Add(Me.picacclockpolicy)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmaccountlockoutpolicy"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Account lockout Policies"
        CType(Me.picacclockpolicy, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents picacclockpolicy As System.Windows.Forms.PictureBox
    Friend WithEvents txtsearch As System.Windows.Forms.TextBox
    Friend WithEvents lsttext As System.Windows.Forms.ListBox
    Friend WithEvents lbllocalsec As System.Windows.Forms.Label
End Class
