<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmconsole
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmconsole))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.panelpic = New System.Windows.Forms.Panel()
        Me.pic1 = New System.Windows.Forms.PictureBox()
        Me.paneltextbox = New System.Windows.Forms.Panel()
        Me.txtconsole = New System.Windows.Forms.TextBox()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.panelpic.SuspendLayout()
        CType(Me.pic1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.paneltextbox.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 52.71566!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 47.28434!))
        Me.TableLayoutPanel1.Controls.Add(Me.panelpic, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.paneltextbox, 1, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(748, 587)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'panelpic
        '
        Me.panelpic.AutoScroll = True
        Me.panelpic.BackColor = System.Drawing.SystemColors.Window
        Me.panelpic.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panelpic.Controls.Add(Me.pic1)
        Me.panelpic.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panelpic.Location = New System.Drawing.Point(3, 3)
        Me.panelpic.Name = "panelpic"
        Me.panelpic.Size = New System.Drawing.Size(388, 581)
        Me.panelpic.TabIndex = 0
        '
        'pic1
        '
        Me.pic1.Location = New System.Drawing.Point(10, 18)
        Me.pic1.Name = "pic1"
        Me.pic1.Size = New System.Drawing.Size(337, 387)
        Me.pic1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pic1.TabIndex = 0
        Me.pic1.TabStop = False
        '
        'paneltextbox
        '
        Me.paneltextbox.AutoScroll = True
        Me.paneltextbox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.paneltextbox.Controls.Add(Me.txtconsole)
        Me.paneltextbox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.paneltextbox.Location = New System.Drawing.Point(397, 3)
        Me.paneltextbox.Name = "paneltextbox"
        Me.paneltextbox.Size = New System.Drawing.Size(348, 581)
        Me.paneltextbox.TabIndex = 1
        '
        'txtconsole
        '
        Me.txtconsole.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtconsole.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtconsole.Location = New System.Drawing.Point(0, 0)
        Me.txtconsole.Multiline = True
        Me.txtconsole.Name = "txtconsole"
        Me.txtconsole.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtconsole.Size = New System.Drawing.Size(346, 579)
        Me.txtconsole.TabIndex = 0
        '
        'frmconsole
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(748, 587)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(764, 625)
        Me.Name = "frmconsole"
        Me.Text = "Console"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.panelpic.ResumeLayout(False)
        Me.panelpic.PerformLayout()
        CType(Me.pic1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.paneltextbox.ResumeLayout(False)
        Me.paneltextbox.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents panelpic As System.Windows.Forms.Panel
    Friend WithEvents paneltextbox As System.Windows.Forms.Panel
    Friend WithEvents pic1 As System.Windows.Forms.PictureBox
    Friend WithEvents txtconsole As System.Windows.Forms.TextBox
End Class
