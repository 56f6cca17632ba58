<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmWebSetting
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmWebSetting))
        Me.txtlength = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtstart = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtline = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.txturl = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.rtbwebdata = New System.Windows.Forms.RichTextBox
        Me.txtvalue = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.cmdtry = New System.Windows.Forms.Button
        Me.cmdok = New System.Windows.Forms.Button
        Me.cmddisplay = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'txtlength
        '
        Me.txtlength.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtlength.Location = New System.Drawing.Point(125, 412)
        Me.txtlength.Name = "txtlength"
        Me.txtlength.Size = New System.Drawing.Size(79, 21)
        Me.txtlength.TabIndex = 104
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Purple
        Me.Label5.Location = New System.Drawing.Point(73, 416)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(49, 15)
        Me.Label5.TabIndex = 108
        Me.Label5.Text = "Length:"
        '
        'txtstart
        '
        Me.txtstart.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtstart.Location = New System.Drawing.Point(125, 387)
        Me.txtstart.Name = "txtstart"
        Me.txtstart.Size = New System.Drawing.Size(79, 21)
        Me.txtstart.TabIndex = 103
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Purple
        Me.Label6.Location = New System.Drawing.Point(84, 391)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(38, 15)
        Me.Label6.TabIndex = 107
        Me.Label6.Text = "Start:"
        '
        'txtline
        '
        Me.txtline.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtline.Location = New System.Drawing.Point(125, 362)
        Me.txtline.Name = "txtline"
        Me.txtline.Size = New System.Drawing.Size(79, 21)
        Me.txtline.TabIndex = 102
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Purple
        Me.Label1.Location = New System.Drawing.Point(88, 366)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(34, 15)
        Me.Label1.TabIndex = 106
        Me.Label1.Text = "Line:"
        '
        'txturl
        '
        Me.txturl.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txturl.Location = New System.Drawing.Point(49, 12)
        Me.txturl.Name = "txturl"
        Me.txturl.Size = New System.Drawing.Size(622, 21)
        Me.txturl.TabIndex = 101
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Purple
        Me.Label2.Location = New System.Drawing.Point(13, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(33, 15)
        Me.Label2.TabIndex = 105
        Me.Label2.Text = "URL:"
        '
        'rtbwebdata
        '
        Me.rtbwebdata.Location = New System.Drawing.Point(12, 39)
        Me.rtbwebdata.Name = "rtbwebdata"
        Me.rtbwebdata.Size = New System.Drawing.Size(678, 292)
        Me.rtbwebdata.TabIndex = 109
        Me.rtbwebdata.Text = ""
        Me.rtbwebdata.WordWrap = False
        '
        'txtvalue
        '
        Me.txtvalue.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtvalue.Location = New System.Drawing.Point(125, 475)
        Me.txtvalue.Name = "txtvalue"
        Me.txtvalue.Size = New System.Drawing.Size(79, 21)
        Me.txtvalue.TabIndex = 110
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Purple
        Me.Label3.Location = New System.Drawing.Point(80, 475)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(42, 15)
        Me.Label3.TabIndex = 111
        Me.Label3.Text = "Value:"
        '
        'cmdtry
        '
        Me.cmdtry.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdtry.ForeColor = System.Drawing.Color.Purple
        Me.cmdtry.Location = New System.Drawing.Point(91, 439)
        Me.cmdtry.Name = "cmdtry"
        Me.cmdtry.Size = New System.Drawing.Size(131, 24)
        Me.cmdtry.TabIndex = 112
        Me.cmdtry.Text = "Try Now"
        '
        'cmdok
        '
        Me.cmdok.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdok.ForeColor = System.Drawing.Color.Purple
        Me.cmdok.Location = New System.Drawing.Point(91, 502)
        Me.cmdok.Name = "cmdok"
        Me.cmdok.Size = New System.Drawing.Size(131, 24)
        Me.cmdok.TabIndex = 113
        Me.cmdok.Text = "OK Done"
        '
        'cmddisplay
        '
        Me.cmddisplay.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmddisplay.ForeColor = System.Drawing.Color.Purple
        Me.cmddisplay.Location = New System.Drawing.Point(91, 334)
        Me.cmddisplay.Name = "cmddisplay"
        Me.cmddisplay.Size = New System.Drawing.Size(147, 24)
        Me.cmddisplay.TabIndex = 114
        Me.cmddisplay.Text = "Display Source"
        '
        'frmWebSetting
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.SeaShell
        Me.ClientSize = New System.Drawing.Size(702, 530)
        Me.Controls.Add(Me.cmddisplay)
        Me.Controls.Add(Me.cmdok)
        Me.Controls.Add(Me.cmdtry)
        Me.Controls.Add(Me.txtvalue)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.rtbwebdata)
        Me.Controls.Add(Me.txtlength)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtstart)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.txtline)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txturl)
        Me.Controls.Add(Me.Label2)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmWebSetting"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Web Items Settings"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents txtlength As System.Windows.Forms.TextBox
    Private WithEvents Label5 As System.Windows.Forms.Label
    Private WithEvents txtstart As System.Windows.Forms.TextBox
    Private WithEvents Label6 As System.Windows.Forms.Label
    Private WithEvents txtline As System.Windows.Forms.TextBox
    Private WithEvents Label1 As System.Windows.Forms.Label
    Private WithEvents txturl As System.Windows.Forms.TextBox
    Private WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents rtbwebdata As System.Windows.Forms.RichTextBox
    Private WithEvents txtvalue As System.Windows.Forms.TextBox
    Private WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmdtry As System.Windows.Forms.Button
    Friend WithEvents cmdok As System.Windows.Forms.Button
    Friend WithEvents cmddisplay As System.Windows.Forms.Button
End Class
