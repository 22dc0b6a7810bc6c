<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmsendfeedback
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmsendfeedback))
        Me.butsend = New System.Windows.Forms.Button()
        Me.txtbody = New System.Windows.Forms.TextBox()
        Me.txtsubject = New System.Windows.Forms.TextBox()
        Me.txttoadd = New System.Windows.Forms.TextBox()
        Me.txtfromadd = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'butsend
        '
        Me.butsend.BackColor = System.Drawing.SystemColors.Control
        Me.butsend.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butsend.Location = New System.Drawing.Point(471, 268)
        Me.butsend.Name = "butsend"
        Me.butsend.Size = New System.Drawing.Size(86, 29)
        Me.butsend.TabIndex = 15
        Me.butsend.Text = "&Send"
        Me.butsend.UseVisualStyleBackColor = False
        '
        'txtbody
        '
        Me.txtbody.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtbody.Location = New System.Drawing.Point(16, 113)
        Me.txtbody.MaxLength = 200
        Me.txtbody.Multiline = True
        Me.txtbody.Name = "txtbody"
        Me.txtbody.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtbody.Size = New System.Drawing.Size(541, 139)
        Me.txtbody.TabIndex = 14
        '
        'txtsubject
        '
        Me.txtsubject.BackColor = System.Drawing.SystemColors.Window
        Me.txtsubject.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtsubject.Location = New System.Drawing.Point(90, 72)
        Me.txtsubject.Name = "txtsubject"
        Me.txtsubject.ReadOnly = True
        Me.txtsubject.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtsubject.Size = New System.Drawing.Size(463, 22)
        Me.txtsubject.TabIndex = 13
        '
        'txttoadd
        '
        Me.txttoadd.BackColor = System.Drawing.SystemColors.Window
        Me.txttoadd.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txttoadd.Location = New System.Drawing.Point(90, 40)
        Me.txttoadd.Name = "txttoadd"
        Me.txttoadd.ReadOnly = True
        Me.txttoadd.Size = New System.Drawing.Size(463, 22)
        Me.txttoadd.TabIndex = 12
        '
        'txtfromadd
        '
        Me.txtfromadd.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtfromadd.Location = New System.Drawing.Point(90, 12)
        Me.txtfromadd.Name = "txtfromadd"
        Me.txtfromadd.Size = New System.Drawing.Size(463, 22)
        Me.txtfromadd.TabIndex = 11
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(13, 75)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(53, 16)
        Me.Label3.TabIndex = 10
        Me.Label3.Text = "Subject"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(13, 46)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(25, 16)
        Me.Label2.TabIndex = 9
        Me.Label2.Text = "To"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(13, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(39, 16)
        Me.Label1.TabIndex = 8
        Me.Label1.Text = "From"
        '
        'frmsendfeedback
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(577, 309)
        Me.Controls.Add(Me.butsend)
        Me.Controls.Add(Me.txtbody)
        Me.Controls.Add(Me.txtsubject)
        Me.Controls.Add(Me.txttoadd)
        Me.Controls.Add(Me.txtfromadd)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmsendfeedback"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Feedback"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents butsend As System.Windows.Forms.Button
    Friend WithEvents txtbody As System.Windows.Forms.TextBox
    Friend WithEvents txtsubject As System.Windows.Forms.TextBox
    Friend WithEvents txttoadd As System.Windows.Forms.TextBox
    Friend WithEvents txtfromadd As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label

End Class
