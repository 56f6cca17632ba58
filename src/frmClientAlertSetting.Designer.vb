<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmClientAlertSetting
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmClientAlertSetting))
        Me.gbDate = New System.Windows.Forms.GroupBox()
        Me.txtcreate1 = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtnumtime1 = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtrem1 = New System.Windows.Forms.TextBox()
        Me.label8 = New System.Windows.Forms.Label()
        Me.txtexpire1 = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtwelcome1 = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.gbCredit = New System.Windows.Forms.GroupBox()
        Me.txtcreate2 = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtnumtime2 = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtrem2 = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtexpire2 = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtwelcome2 = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.cmdclose = New System.Windows.Forms.Button()
        Me.cmdsave = New System.Windows.Forms.Button()
        Me.gbDate.SuspendLayout()
        Me.gbCredit.SuspendLayout()
        Me.SuspendLayout()
        '
        'gbDate
        '
        Me.gbDate.Controls.Add(Me.txtcreate1)
        Me.gbDate.Controls.Add(Me.Label10)
        Me.gbDate.Controls.Add(Me.txtnumtime1)
        Me.gbDate.Controls.Add(Me.Label3)
        Me.gbDate.Controls.Add(Me.txtrem1)
        Me.gbDate.Controls.Add(Me.label8)
        Me.gbDate.Controls.Add(Me.txtexpire1)
        Me.gbDate.Controls.Add(Me.Label1)
        Me.gbDate.Controls.Add(Me.txtwelcome1)
        Me.gbDate.Controls.Add(Me.Label2)
        Me.gbDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbDate.Location = New System.Drawing.Point(12, 7)
        Me.gbDate.Name = "gbDate"
        Me.gbDate.Size = New System.Drawing.Size(880, 262)
        Me.gbDate.TabIndex = 0
        Me.gbDate.TabStop = False
        Me.gbDate.Text = "According to Date"
        '
        'txtcreate1
        '
        Me.txtcreate1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtcreate1.Location = New System.Drawing.Point(147, 20)
        Me.txtcreate1.Multiline = True
        Me.txtcreate1.Name = "txtcreate1"
        Me.txtcreate1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtcreate1.Size = New System.Drawing.Size(718, 56)
        Me.txtcreate1.TabIndex = 1
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Purple
        Me.Label10.Location = New System.Drawing.Point(6, 20)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(138, 15)
        Me.Label10.TabIndex = 62
        Me.Label10.Text = "Client Create Message:"
        '
        'txtnumtime1
        '
        Me.txtnumtime1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtnumtime1.Location = New System.Drawing.Point(147, 233)
        Me.txtnumtime1.Name = "txtnumtime1"
        Me.txtnumtime1.Size = New System.Drawing.Size(129, 21)
        Me.txtnumtime1.TabIndex = 5
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Purple
        Me.Label3.Location = New System.Drawing.Point(70, 233)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(73, 15)
        Me.Label3.TabIndex = 59
        Me.Label3.Text = "No. of Time:"
        '
        'txtrem1
        '
        Me.txtrem1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtrem1.Location = New System.Drawing.Point(147, 206)
        Me.txtrem1.Name = "txtrem1"
        Me.txtrem1.Size = New System.Drawing.Size(129, 21)
        Me.txtrem1.TabIndex = 4
        '
        'label8
        '
        Me.label8.AutoSize = True
        Me.label8.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label8.ForeColor = System.Drawing.Color.Purple
        Me.label8.Location = New System.Drawing.Point(42, 206)
        Me.label8.Name = "label8"
        Me.label8.Size = New System.Drawing.Size(101, 15)
        Me.label8.TabIndex = 57
        Me.label8.Text = "Remaining Days:"
        '
        'txtexpire1
        '
        Me.txtexpire1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtexpire1.Location = New System.Drawing.Point(147, 144)
        Me.txtexpire1.Multiline = True
        Me.txtexpire1.Name = "txtexpire1"
        Me.txtexpire1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtexpire1.Size = New System.Drawing.Size(718, 56)
        Me.txtexpire1.TabIndex = 3
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Purple
        Me.Label1.Location = New System.Drawing.Point(21, 144)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(123, 15)
        Me.Label1.TabIndex = 30
        Me.Label1.Text = "A/C Expire Message:"
        '
        'txtwelcome1
        '
        Me.txtwelcome1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtwelcome1.Location = New System.Drawing.Point(147, 82)
        Me.txtwelcome1.Multiline = True
        Me.txtwelcome1.Name = "txtwelcome1"
        Me.txtwelcome1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtwelcome1.Size = New System.Drawing.Size(718, 56)
        Me.txtwelcome1.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Purple
        Me.Label2.Location = New System.Drawing.Point(23, 82)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(121, 15)
        Me.Label2.TabIndex = 28
        Me.Label2.Text = "Activation Message:"
        '
        'gbCredit
        '
        Me.gbCredit.Controls.Add(Me.txtcreate2)
        Me.gbCredit.Controls.Add(Me.Label9)
        Me.gbCredit.Controls.Add(Me.txtnumtime2)
        Me.gbCredit.Controls.Add(Me.Label4)
        Me.gbCredit.Controls.Add(Me.txtrem2)
        Me.gbCredit.Controls.Add(Me.Label5)
        Me.gbCredit.Controls.Add(Me.txtexpire2)
        Me.gbCredit.Controls.Add(Me.Label6)
        Me.gbCredit.Controls.Add(Me.txtwelcome2)
        Me.gbCredit.Controls.Add(Me.Label7)
        Me.gbCredit.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbCredit.Location = New System.Drawing.Point(12, 275)
        Me.gbCredit.Name = "gbCredit"
        Me.gbCredit.Size = New System.Drawing.Size(880, 264)
        Me.gbCredit.TabIndex = 6
        Me.gbCredit.TabStop = False
        Me.gbCredit.Text = "According to Credit"
        '
        'txtcreate2
        '
        Me.txtcreate2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtcreate2.Location = New System.Drawing.Point(147, 20)
        Me.txtcreate2.Multiline = True
        Me.txtcreate2.Name = "txtcreate2"
        Me.txtcreate2.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtcreate2.Size = New System.Drawing.Size(718, 56)
        Me.txtcreate2.TabIndex = 7
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Purple
        Me.Label9.Location = New System.Drawing.Point(6, 20)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(138, 15)
        Me.Label9.TabIndex = 68
        Me.Label9.Text = "Client Create Message:"
        '
        'txtnumtime2
        '
        Me.txtnumtime2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtnumtime2.Location = New System.Drawing.Point(147, 233)
        Me.txtnumtime2.Name = "txtnumtime2"
        Me.txtnumtime2.Size = New System.Drawing.Size(129, 21)
        Me.txtnumtime2.TabIndex = 11
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Purple
        Me.Label4.Location = New System.Drawing.Point(70, 233)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(73, 15)
        Me.Label4.TabIndex = 67
        Me.Label4.Text = "No. of Time:"
        '
        'txtrem2
        '
        Me.txtrem2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtrem2.Location = New System.Drawing.Point(147, 206)
        Me.txtrem2.Name = "txtrem2"
        Me.txtrem2.Size = New System.Drawing.Size(129, 21)
        Me.txtrem2.TabIndex = 10
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Purple
        Me.Label5.Location = New System.Drawing.Point(36, 206)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(107, 15)
        Me.Label5.TabIndex = 65
        Me.Label5.Text = "Remaining Credit:"
        '
        'txtexpire2
        '
        Me.txtexpire2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtexpire2.Location = New System.Drawing.Point(147, 144)
        Me.txtexpire2.Multiline = True
        Me.txtexpire2.Name = "txtexpire2"
        Me.txtexpire2.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtexpire2.Size = New System.Drawing.Size(718, 56)
        Me.txtexpire2.TabIndex = 9
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Purple
        Me.Label6.Location = New System.Drawing.Point(20, 144)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(123, 15)
        Me.Label6.TabIndex = 62
        Me.Label6.Text = "A/C Expire Message:"
        '
        'txtwelcome2
        '
        Me.txtwelcome2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtwelcome2.Location = New System.Drawing.Point(147, 82)
        Me.txtwelcome2.Multiline = True
        Me.txtwelcome2.Name = "txtwelcome2"
        Me.txtwelcome2.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtwelcome2.Size = New System.Drawing.Size(718, 56)
        Me.txtwelcome2.TabIndex = 8
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Purple
        Me.Label7.Location = New System.Drawing.Point(22, 82)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(121, 15)
        Me.Label7.TabIndex = 60
        Me.Label7.Text = "Activation Message:"
        '
        'cmdclose
        '
        Me.cmdclose.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdclose.ForeColor = System.Drawing.Color.Purple
        Me.cmdclose.Location = New System.Drawing.Point(604, 545)
        Me.cmdclose.Name = "cmdclose"
        Me.cmdclose.Size = New System.Drawing.Size(70, 25)
        Me.cmdclose.TabIndex = 13
        Me.cmdclose.Text = "Close"
        '
        'cmdsave
        '
        Me.cmdsave.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdsave.ForeColor = System.Drawing.Color.Purple
        Me.cmdsave.Location = New System.Drawing.Point(204, 545)
        Me.cmdsave.Name = "cmdsave"
        Me.cmdsave.Size = New System.Drawing.Size(70, 25)
        Me.cmdsave.TabIndex = 12
        Me.cmdsave.Text = "Save"
        '
        'frmClientAlertSetting
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.SeaShell
        Me.ClientSize = New System.Drawing.Size(903, 577)
        Me.Controls.Add(Me.cmdclose)
        Me.Controls.Add(Me.cmdsave)
        Me.Controls.Add(Me.gbCredit)
        Me.Controls.Add(Me.gbDate)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmClientAlertSetting"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Client Notification Setting"
        Me.gbDate.ResumeLayout(False)
        Me.gbDate.PerformLayout()
        Me.gbCredit.ResumeLayout(False)
        Me.gbCredit.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents gbDate As System.Windows.Forms.GroupBox
    Friend WithEvents gbCredit As System.Windows.Forms.GroupBox
    Friend WithEvents txtwelcome1 As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtexpire1 As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Private WithEvents txtnumtime1 As System.Windows.Forms.TextBox
    Private WithEvents Label3 As System.Windows.Forms.Label
    Private WithEvents txtrem1 As System.Windows.Forms.TextBox
    Private WithEvents label8 As System.Windows.Forms.Label
    Private WithEvents txtnumtime2 As System.Windows.Forms.TextBox
    Private WithEvents Label4 As System.Windows.Forms.Label
    Private WithEvents txtrem2 As System.Windows.Forms.TextBox
    Private WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtexpire2 As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtwelcome2 As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents cmdclose As System.Windows.Forms.Button
    Friend WithEvents cmdsave As System.Windows.Forms.Button
    Friend WithEvents txtcreate1 As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtcreate2 As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
End Class
