<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmGroupwiseTextSetting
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmGroupwiseTextSetting))
        Me.cmbgroup = New System.Windows.Forms.ComboBox
        Me.Label55 = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.txt1 = New System.Windows.Forms.TextBox
        Me.rdcrlf = New System.Windows.Forms.RadioButton
        Me.rdlf = New System.Windows.Forms.RadioButton
        Me.txtsmstext = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtmessage = New System.Windows.Forms.RichTextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.lblcount = New System.Windows.Forms.Label
        Me.dggroupsetting = New System.Windows.Forms.DataGrid
        Me.cmdcancel = New System.Windows.Forms.Button
        Me.cmdnew = New System.Windows.Forms.Button
        Me.cmddelete = New System.Windows.Forms.Button
        Me.cmdedit = New System.Windows.Forms.Button
        Me.cmdsave = New System.Windows.Forms.Button
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.cmdclose = New System.Windows.Forms.Button
        Me.GroupBox2.SuspendLayout()
        CType(Me.dggroupsetting, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmbgroup
        '
        Me.cmbgroup.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbgroup.FormattingEnabled = True
        Me.cmbgroup.Location = New System.Drawing.Point(99, 12)
        Me.cmbgroup.Name = "cmbgroup"
        Me.cmbgroup.Size = New System.Drawing.Size(121, 21)
        Me.cmbgroup.TabIndex = 84
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label55.ForeColor = System.Drawing.Color.Purple
        Me.Label55.Location = New System.Drawing.Point(16, 15)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(80, 15)
        Me.Label55.TabIndex = 85
        Me.Label55.Text = "Group Name:"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.txt1)
        Me.GroupBox2.Controls.Add(Me.rdcrlf)
        Me.GroupBox2.Controls.Add(Me.rdlf)
        Me.GroupBox2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(263, 0)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(292, 37)
        Me.GroupBox2.TabIndex = 297
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Seperator"
        '
        'txt1
        '
        Me.txt1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt1.Location = New System.Drawing.Point(5, 70)
        Me.txt1.Name = "txt1"
        Me.txt1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txt1.Size = New System.Drawing.Size(195, 21)
        Me.txt1.TabIndex = 300
        '
        'rdcrlf
        '
        Me.rdcrlf.AutoSize = True
        Me.rdcrlf.Location = New System.Drawing.Point(107, 16)
        Me.rdcrlf.Name = "rdcrlf"
        Me.rdcrlf.Size = New System.Drawing.Size(166, 19)
        Me.rdcrlf.TabIndex = 1
        Me.rdcrlf.Text = "CarriageReturn LineFeed"
        Me.rdcrlf.UseVisualStyleBackColor = True
        '
        'rdlf
        '
        Me.rdlf.AutoSize = True
        Me.rdlf.Checked = True
        Me.rdlf.Location = New System.Drawing.Point(14, 16)
        Me.rdlf.Name = "rdlf"
        Me.rdlf.Size = New System.Drawing.Size(76, 19)
        Me.rdlf.TabIndex = 0
        Me.rdlf.TabStop = True
        Me.rdlf.Text = "LineFeed"
        Me.rdlf.UseVisualStyleBackColor = True
        '
        'txtsmstext
        '
        Me.txtsmstext.Location = New System.Drawing.Point(19, 61)
        Me.txtsmstext.Multiline = True
        Me.txtsmstext.Name = "txtsmstext"
        Me.txtsmstext.Size = New System.Drawing.Size(179, 205)
        Me.txtsmstext.TabIndex = 298
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Purple
        Me.Label1.Location = New System.Drawing.Point(16, 43)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(64, 15)
        Me.Label1.TabIndex = 299
        Me.Label1.Text = "SMS Text:"
        '
        'txtmessage
        '
        Me.txtmessage.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtmessage.Location = New System.Drawing.Point(389, 59)
        Me.txtmessage.Name = "txtmessage"
        Me.txtmessage.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.txtmessage.Size = New System.Drawing.Size(192, 207)
        Me.txtmessage.TabIndex = 303
        Me.txtmessage.Text = ""
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Purple
        Me.Label2.Location = New System.Drawing.Point(386, 41)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(62, 15)
        Me.Label2.TabIndex = 302
        Me.Label2.Text = "Message:"
        '
        'lblcount
        '
        Me.lblcount.AutoSize = True
        Me.lblcount.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcount.ForeColor = System.Drawing.Color.Purple
        Me.lblcount.Location = New System.Drawing.Point(450, 290)
        Me.lblcount.Name = "lblcount"
        Me.lblcount.Size = New System.Drawing.Size(24, 16)
        Me.lblcount.TabIndex = 336
        Me.lblcount.Text = "<>"
        '
        'dggroupsetting
        '
        Me.dggroupsetting.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.dggroupsetting.CaptionFont = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dggroupsetting.DataMember = ""
        Me.dggroupsetting.HeaderFont = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dggroupsetting.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.dggroupsetting.Location = New System.Drawing.Point(9, 306)
        Me.dggroupsetting.Name = "dggroupsetting"
        Me.dggroupsetting.PreferredColumnWidth = 120
        Me.dggroupsetting.ReadOnly = True
        Me.dggroupsetting.RowHeaderWidth = 20
        Me.dggroupsetting.Size = New System.Drawing.Size(575, 257)
        Me.dggroupsetting.TabIndex = 335
        '
        'cmdcancel
        '
        Me.cmdcancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdcancel.ForeColor = System.Drawing.Color.Purple
        Me.cmdcancel.Location = New System.Drawing.Point(317, 275)
        Me.cmdcancel.Name = "cmdcancel"
        Me.cmdcancel.Size = New System.Drawing.Size(69, 25)
        Me.cmdcancel.TabIndex = 334
        Me.cmdcancel.Text = "Cancel"
        '
        'cmdnew
        '
        Me.cmdnew.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdnew.ForeColor = System.Drawing.Color.Purple
        Me.cmdnew.Location = New System.Drawing.Point(28, 275)
        Me.cmdnew.Name = "cmdnew"
        Me.cmdnew.Size = New System.Drawing.Size(58, 25)
        Me.cmdnew.TabIndex = 330
        Me.cmdnew.Text = "Add"
        '
        'cmddelete
        '
        Me.cmddelete.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmddelete.ForeColor = System.Drawing.Color.Purple
        Me.cmddelete.Location = New System.Drawing.Point(242, 275)
        Me.cmddelete.Name = "cmddelete"
        Me.cmddelete.Size = New System.Drawing.Size(69, 25)
        Me.cmddelete.TabIndex = 333
        Me.cmddelete.Text = "Delete"
        '
        'cmdedit
        '
        Me.cmdedit.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdedit.ForeColor = System.Drawing.Color.Purple
        Me.cmdedit.Location = New System.Drawing.Point(92, 275)
        Me.cmdedit.Name = "cmdedit"
        Me.cmdedit.Size = New System.Drawing.Size(69, 25)
        Me.cmdedit.TabIndex = 331
        Me.cmdedit.Text = "Edit"
        '
        'cmdsave
        '
        Me.cmdsave.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdsave.ForeColor = System.Drawing.Color.Purple
        Me.cmdsave.Location = New System.Drawing.Point(167, 275)
        Me.cmdsave.Name = "cmdsave"
        Me.cmdsave.Size = New System.Drawing.Size(69, 24)
        Me.cmdsave.TabIndex = 332
        Me.cmdsave.Text = "Save"
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Brown
        Me.Label4.Location = New System.Drawing.Point(204, 56)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(179, 128)
        Me.Label4.TabIndex = 337
        Me.Label4.Text = "Ex.(<gold,shortname,-1>, <gold,lasttrade,2>, <gold,change,2>, <gold,openprice,3>" & _
            ", <gold,dayhigh,4> , <gold,daylow,3>, <gold,prevclose,3>, <gold,volume,5>)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label6.Location = New System.Drawing.Point(204, 197)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(80, 15)
        Me.Label6.TabIndex = 338
        Me.Label6.Text = "Ex.( #time#  )"
        '
        'cmdclose
        '
        Me.cmdclose.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdclose.ForeColor = System.Drawing.Color.Purple
        Me.cmdclose.Location = New System.Drawing.Point(259, 568)
        Me.cmdclose.Name = "cmdclose"
        Me.cmdclose.Size = New System.Drawing.Size(70, 24)
        Me.cmdclose.TabIndex = 339
        Me.cmdclose.Text = "Close"
        '
        'frmGroupwiseTextSetting
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.SeaShell
        Me.ClientSize = New System.Drawing.Size(593, 597)
        Me.Controls.Add(Me.cmdclose)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.lblcount)
        Me.Controls.Add(Me.dggroupsetting)
        Me.Controls.Add(Me.cmdcancel)
        Me.Controls.Add(Me.cmdnew)
        Me.Controls.Add(Me.cmddelete)
        Me.Controls.Add(Me.cmdedit)
        Me.Controls.Add(Me.cmdsave)
        Me.Controls.Add(Me.txtmessage)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtsmstext)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.cmbgroup)
        Me.Controls.Add(Me.Label55)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmGroupwiseTextSetting"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Groupwise Text Setting"
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.dggroupsetting, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmbgroup As System.Windows.Forms.ComboBox
    Friend WithEvents Label55 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents rdcrlf As System.Windows.Forms.RadioButton
    Friend WithEvents rdlf As System.Windows.Forms.RadioButton
    Friend WithEvents txt1 As System.Windows.Forms.TextBox
    Friend WithEvents txtsmstext As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtmessage As System.Windows.Forms.RichTextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblcount As System.Windows.Forms.Label
    Friend WithEvents dggroupsetting As System.Windows.Forms.DataGrid
    Friend WithEvents cmdcancel As System.Windows.Forms.Button
    Friend WithEvents cmdnew As System.Windows.Forms.Button
    Friend WithEvents cmddelete As System.Windows.Forms.Button
    Friend WithEvents cmdedit As System.Windows.Forms.Button
    Friend WithEvents cmdsave As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cmdclose As System.Windows.Forms.Button
End Class
