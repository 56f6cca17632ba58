<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmGroupwiseScriptSetting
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmGroupwiseScriptSetting))
        Me.cmbgroup = New System.Windows.Forms.ComboBox
        Me.Label55 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.rdcrlf = New System.Windows.Forms.RadioButton
        Me.rdlf = New System.Windows.Forms.RadioButton
        Me.OptSpace = New System.Windows.Forms.RadioButton
        Me.OptNewline = New System.Windows.Forms.RadioButton
        Me.txtheader = New System.Windows.Forms.TextBox
        Me.txttime = New System.Windows.Forms.TextBox
        Me.chktime = New System.Windows.Forms.CheckBox
        Me.txtformat = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtfooter = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtmessage = New System.Windows.Forms.RichTextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.cmdcancel = New System.Windows.Forms.Button
        Me.cmdnew = New System.Windows.Forms.Button
        Me.cmddelete = New System.Windows.Forms.Button
        Me.cmdedit = New System.Windows.Forms.Button
        Me.cmdsave = New System.Windows.Forms.Button
        Me.dggroupsetting = New System.Windows.Forms.DataGrid
        Me.lblcount = New System.Windows.Forms.Label
        Me.cmdclose = New System.Windows.Forms.Button
        Me.GroupBox2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.dggroupsetting, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmbgroup
        '
        Me.cmbgroup.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbgroup.FormattingEnabled = True
        Me.cmbgroup.Location = New System.Drawing.Point(117, 12)
        Me.cmbgroup.Name = "cmbgroup"
        Me.cmbgroup.Size = New System.Drawing.Size(121, 21)
        Me.cmbgroup.TabIndex = 82
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label55.ForeColor = System.Drawing.Color.Purple
        Me.Label55.Location = New System.Drawing.Point(34, 14)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(80, 15)
        Me.Label55.TabIndex = 83
        Me.Label55.Text = "Group Name:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Purple
        Me.Label1.Location = New System.Drawing.Point(62, 67)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(51, 15)
        Me.Label1.TabIndex = 314
        Me.Label1.Text = "Header:"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Panel1)
        Me.GroupBox2.Controls.Add(Me.OptSpace)
        Me.GroupBox2.Controls.Add(Me.OptNewline)
        Me.GroupBox2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(253, 28)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(334, 60)
        Me.GroupBox2.TabIndex = 313
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Seperator"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.rdcrlf)
        Me.Panel1.Controls.Add(Me.rdlf)
        Me.Panel1.ForeColor = System.Drawing.Color.Purple
        Me.Panel1.Location = New System.Drawing.Point(87, 11)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(241, 41)
        Me.Panel1.TabIndex = 7
        '
        'rdcrlf
        '
        Me.rdcrlf.AutoSize = True
        Me.rdcrlf.Location = New System.Drawing.Point(3, 4)
        Me.rdcrlf.Name = "rdcrlf"
        Me.rdcrlf.Size = New System.Drawing.Size(112, 34)
        Me.rdcrlf.TabIndex = 1
        Me.rdcrlf.Text = "CarriageReturn" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "LineFeed" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.rdcrlf.UseVisualStyleBackColor = True
        '
        'rdlf
        '
        Me.rdlf.AutoSize = True
        Me.rdlf.Checked = True
        Me.rdlf.Location = New System.Drawing.Point(144, 12)
        Me.rdlf.Name = "rdlf"
        Me.rdlf.Size = New System.Drawing.Size(76, 19)
        Me.rdlf.TabIndex = 0
        Me.rdlf.TabStop = True
        Me.rdlf.Text = "LineFeed"
        Me.rdlf.UseVisualStyleBackColor = True
        '
        'OptSpace
        '
        Me.OptSpace.AutoSize = True
        Me.OptSpace.ForeColor = System.Drawing.Color.Purple
        Me.OptSpace.Location = New System.Drawing.Point(9, 37)
        Me.OptSpace.Name = "OptSpace"
        Me.OptSpace.Size = New System.Drawing.Size(61, 19)
        Me.OptSpace.TabIndex = 6
        Me.OptSpace.Text = "Space"
        Me.OptSpace.UseVisualStyleBackColor = True
        '
        'OptNewline
        '
        Me.OptNewline.AutoSize = True
        Me.OptNewline.Checked = True
        Me.OptNewline.ForeColor = System.Drawing.Color.Purple
        Me.OptNewline.Location = New System.Drawing.Point(9, 18)
        Me.OptNewline.Name = "OptNewline"
        Me.OptNewline.Size = New System.Drawing.Size(77, 19)
        Me.OptNewline.TabIndex = 5
        Me.OptNewline.TabStop = True
        Me.OptNewline.Text = "New Line"
        Me.OptNewline.UseVisualStyleBackColor = True
        '
        'txtheader
        '
        Me.txtheader.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtheader.Location = New System.Drawing.Point(117, 66)
        Me.txtheader.Name = "txtheader"
        Me.txtheader.Size = New System.Drawing.Size(130, 21)
        Me.txtheader.TabIndex = 312
        '
        'txttime
        '
        Me.txttime.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txttime.Location = New System.Drawing.Point(117, 39)
        Me.txttime.Name = "txttime"
        Me.txttime.Size = New System.Drawing.Size(40, 21)
        Me.txttime.TabIndex = 311
        Me.txttime.Text = "Time:"
        '
        'chktime
        '
        Me.chktime.AutoSize = True
        Me.chktime.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chktime.ForeColor = System.Drawing.Color.Purple
        Me.chktime.Location = New System.Drawing.Point(40, 41)
        Me.chktime.Name = "chktime"
        Me.chktime.Size = New System.Drawing.Size(54, 19)
        Me.chktime.TabIndex = 310
        Me.chktime.Text = "Time"
        Me.chktime.UseVisualStyleBackColor = True
        '
        'txtformat
        '
        Me.txtformat.Location = New System.Drawing.Point(117, 94)
        Me.txtformat.Name = "txtformat"
        Me.txtformat.Size = New System.Drawing.Size(470, 20)
        Me.txtformat.TabIndex = 315
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Purple
        Me.Label2.Location = New System.Drawing.Point(9, 99)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(105, 15)
        Me.Label2.TabIndex = 316
        Me.Label2.Text = "Message Format:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Purple
        Me.Label3.Location = New System.Drawing.Point(67, 126)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(46, 15)
        Me.Label3.TabIndex = 318
        Me.Label3.Text = "Footer:"
        '
        'txtfooter
        '
        Me.txtfooter.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtfooter.Location = New System.Drawing.Point(117, 122)
        Me.txtfooter.Name = "txtfooter"
        Me.txtfooter.Size = New System.Drawing.Size(147, 21)
        Me.txtfooter.TabIndex = 317
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Brown
        Me.Label4.Location = New System.Drawing.Point(114, 155)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(209, 68)
        Me.Label4.TabIndex = 319
        Me.Label4.Text = "Ex.(<shortname,-1>, <lasttrade,2>, <change,2>,<openprice,3>, <dayhigh,4> <daylow," & _
            "3>, <prevclose,3>, <volume,5>)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'txtmessage
        '
        Me.txtmessage.Location = New System.Drawing.Point(355, 135)
        Me.txtmessage.Name = "txtmessage"
        Me.txtmessage.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.txtmessage.Size = New System.Drawing.Size(205, 130)
        Me.txtmessage.TabIndex = 321
        Me.txtmessage.Text = ""
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Purple
        Me.Label5.Location = New System.Drawing.Point(355, 118)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(62, 15)
        Me.Label5.TabIndex = 320
        Me.Label5.Text = "Message:"
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label6.Location = New System.Drawing.Point(114, 223)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(209, 33)
        Me.Label6.TabIndex = 322
        Me.Label6.Text = "(-1 to 5 for Decimal Places" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "-1 = no change)"
        '
        'cmdcancel
        '
        Me.cmdcancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdcancel.ForeColor = System.Drawing.Color.Purple
        Me.cmdcancel.Location = New System.Drawing.Point(320, 272)
        Me.cmdcancel.Name = "cmdcancel"
        Me.cmdcancel.Size = New System.Drawing.Size(69, 25)
        Me.cmdcancel.TabIndex = 327
        Me.cmdcancel.Text = "Cancel"
        '
        'cmdnew
        '
        Me.cmdnew.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdnew.ForeColor = System.Drawing.Color.Purple
        Me.cmdnew.Location = New System.Drawing.Point(31, 272)
        Me.cmdnew.Name = "cmdnew"
        Me.cmdnew.Size = New System.Drawing.Size(58, 25)
        Me.cmdnew.TabIndex = 323
        Me.cmdnew.Text = "Add"
        '
        'cmddelete
        '
        Me.cmddelete.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmddelete.ForeColor = System.Drawing.Color.Purple
        Me.cmddelete.Location = New System.Drawing.Point(245, 272)
        Me.cmddelete.Name = "cmddelete"
        Me.cmddelete.Size = New System.Drawing.Size(69, 25)
        Me.cmddelete.TabIndex = 326
        Me.cmddelete.Text = "Delete"
        '
        'cmdedit
        '
        Me.cmdedit.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdedit.ForeColor = System.Drawing.Color.Purple
        Me.cmdedit.Location = New System.Drawing.Point(95, 272)
        Me.cmdedit.Name = "cmdedit"
        Me.cmdedit.Size = New System.Drawing.Size(69, 25)
        Me.cmdedit.TabIndex = 324
        Me.cmdedit.Text = "Edit"
        '
        'cmdsave
        '
        Me.cmdsave.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdsave.ForeColor = System.Drawing.Color.Purple
        Me.cmdsave.Location = New System.Drawing.Point(170, 272)
        Me.cmdsave.Name = "cmdsave"
        Me.cmdsave.Size = New System.Drawing.Size(69, 24)
        Me.cmdsave.TabIndex = 325
        Me.cmdsave.Text = "Save"
        '
        'dggroupsetting
        '
        Me.dggroupsetting.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.dggroupsetting.CaptionFont = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dggroupsetting.DataMember = ""
        Me.dggroupsetting.HeaderFont = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dggroupsetting.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.dggroupsetting.Location = New System.Drawing.Point(12, 303)
        Me.dggroupsetting.Name = "dggroupsetting"
        Me.dggroupsetting.PreferredColumnWidth = 120
        Me.dggroupsetting.ReadOnly = True
        Me.dggroupsetting.RowHeaderWidth = 20
        Me.dggroupsetting.Size = New System.Drawing.Size(575, 257)
        Me.dggroupsetting.TabIndex = 328
        '
        'lblcount
        '
        Me.lblcount.AutoSize = True
        Me.lblcount.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcount.ForeColor = System.Drawing.Color.Purple
        Me.lblcount.Location = New System.Drawing.Point(453, 287)
        Me.lblcount.Name = "lblcount"
        Me.lblcount.Size = New System.Drawing.Size(24, 16)
        Me.lblcount.TabIndex = 329
        Me.lblcount.Text = "<>"
        '
        'cmdclose
        '
        Me.cmdclose.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdclose.ForeColor = System.Drawing.Color.Purple
        Me.cmdclose.Location = New System.Drawing.Point(264, 562)
        Me.cmdclose.Name = "cmdclose"
        Me.cmdclose.Size = New System.Drawing.Size(70, 24)
        Me.cmdclose.TabIndex = 330
        Me.cmdclose.Text = "Close"
        '
        'frmGroupwiseScriptSetting
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.SeaShell
        Me.ClientSize = New System.Drawing.Size(599, 591)
        Me.Controls.Add(Me.cmdclose)
        Me.Controls.Add(Me.lblcount)
        Me.Controls.Add(Me.dggroupsetting)
        Me.Controls.Add(Me.cmdcancel)
        Me.Controls.Add(Me.cmdnew)
        Me.Controls.Add(Me.cmddelete)
        Me.Controls.Add(Me.cmdedit)
        Me.Controls.Add(Me.cmdsave)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.txtmessage)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtfooter)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtformat)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.txtheader)
        Me.Controls.Add(Me.txttime)
        Me.Controls.Add(Me.chktime)
        Me.Controls.Add(Me.cmbgroup)
        Me.Controls.Add(Me.Label55)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmGroupwiseScriptSetting"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Groupwise Script Setting"
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.dggroupsetting, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmbgroup As System.Windows.Forms.ComboBox
    Friend WithEvents Label55 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents rdcrlf As System.Windows.Forms.RadioButton
    Friend WithEvents rdlf As System.Windows.Forms.RadioButton
    Friend WithEvents OptSpace As System.Windows.Forms.RadioButton
    Friend WithEvents OptNewline As System.Windows.Forms.RadioButton
    Friend WithEvents txtheader As System.Windows.Forms.TextBox
    Friend WithEvents txttime As System.Windows.Forms.TextBox
    Friend WithEvents chktime As System.Windows.Forms.CheckBox
    Friend WithEvents txtformat As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtfooter As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtmessage As System.Windows.Forms.RichTextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cmdcancel As System.Windows.Forms.Button
    Friend WithEvents cmdnew As System.Windows.Forms.Button
    Friend WithEvents cmddelete As System.Windows.Forms.Button
    Friend WithEvents cmdedit As System.Windows.Forms.Button
    Friend WithEvents cmdsave As System.Windows.Forms.Button
    Friend WithEvents dggroupsetting As System.Windows.Forms.DataGrid
    Friend WithEvents lblcount As System.Windows.Forms.Label
    Friend WithEvents cmdclose As System.Windows.Forms.Button
End Class
