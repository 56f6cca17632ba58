<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAlertManagement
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAlertManagement))
        Me.cmdcancel = New System.Windows.Forms.Button
        Me.cmdadd = New System.Windows.Forms.Button
        Me.cmddelete = New System.Windows.Forms.Button
        Me.cmdedit = New System.Windows.Forms.Button
        Me.cmdsave = New System.Windows.Forms.Button
        Me.lblcount = New System.Windows.Forms.Label
        Me.txtalert = New System.Windows.Forms.TextBox
        Me.label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.cmbscript = New System.Windows.Forms.ComboBox
        Me.txtvalue = New System.Windows.Forms.TextBox
        Me.cmbcondition = New System.Windows.Forms.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtmessage = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.cmbstatus = New System.Windows.Forms.ComboBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.dgalert = New System.Windows.Forms.DataGrid
        Me.cmdsearch = New System.Windows.Forms.Button
        Me.cmdclose = New System.Windows.Forms.Button
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.rdocontacts = New System.Windows.Forms.RadioButton
        Me.rdogroups = New System.Windows.Forms.RadioButton
        Me.rdomobile = New System.Windows.Forms.RadioButton
        Me.Panelcontact = New System.Windows.Forms.Panel
        Me.chkcontact = New System.Windows.Forms.CheckedListBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Panelgroup = New System.Windows.Forms.Panel
        Me.chkgroup = New System.Windows.Forms.CheckedListBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Panelmobile = New System.Windows.Forms.Panel
        Me.txtmobile = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.cmbchecktype = New System.Windows.Forms.ComboBox
        CType(Me.dgalert, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        Me.Panelcontact.SuspendLayout()
        Me.Panelgroup.SuspendLayout()
        Me.Panelmobile.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdcancel
        '
        Me.cmdcancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdcancel.ForeColor = System.Drawing.Color.Purple
        Me.cmdcancel.Location = New System.Drawing.Point(309, 225)
        Me.cmdcancel.Name = "cmdcancel"
        Me.cmdcancel.Size = New System.Drawing.Size(69, 25)
        Me.cmdcancel.TabIndex = 21
        Me.cmdcancel.Text = "Cancel"
        '
        'cmdadd
        '
        Me.cmdadd.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdadd.ForeColor = System.Drawing.Color.Purple
        Me.cmdadd.Location = New System.Drawing.Point(26, 224)
        Me.cmdadd.Name = "cmdadd"
        Me.cmdadd.Size = New System.Drawing.Size(58, 24)
        Me.cmdadd.TabIndex = 17
        Me.cmdadd.Text = "Add"
        '
        'cmddelete
        '
        Me.cmddelete.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmddelete.ForeColor = System.Drawing.Color.Purple
        Me.cmddelete.Location = New System.Drawing.Point(234, 225)
        Me.cmddelete.Name = "cmddelete"
        Me.cmddelete.Size = New System.Drawing.Size(69, 24)
        Me.cmddelete.TabIndex = 20
        Me.cmddelete.Text = "Delete"
        '
        'cmdedit
        '
        Me.cmdedit.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdedit.ForeColor = System.Drawing.Color.Purple
        Me.cmdedit.Location = New System.Drawing.Point(92, 224)
        Me.cmdedit.Name = "cmdedit"
        Me.cmdedit.Size = New System.Drawing.Size(69, 24)
        Me.cmdedit.TabIndex = 18
        Me.cmdedit.Text = "Edit"
        '
        'cmdsave
        '
        Me.cmdsave.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdsave.ForeColor = System.Drawing.Color.Purple
        Me.cmdsave.Location = New System.Drawing.Point(170, 225)
        Me.cmdsave.Name = "cmdsave"
        Me.cmdsave.Size = New System.Drawing.Size(58, 23)
        Me.cmdsave.TabIndex = 19
        Me.cmdsave.Text = "Save"
        '
        'lblcount
        '
        Me.lblcount.AutoSize = True
        Me.lblcount.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcount.ForeColor = System.Drawing.Color.Purple
        Me.lblcount.Location = New System.Drawing.Point(656, 235)
        Me.lblcount.Name = "lblcount"
        Me.lblcount.Size = New System.Drawing.Size(24, 16)
        Me.lblcount.TabIndex = 92
        Me.lblcount.Text = "<>"
        '
        'txtalert
        '
        Me.txtalert.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtalert.Location = New System.Drawing.Point(124, 5)
        Me.txtalert.Name = "txtalert"
        Me.txtalert.Size = New System.Drawing.Size(136, 21)
        Me.txtalert.TabIndex = 0
        '
        'label1
        '
        Me.label1.AutoSize = True
        Me.label1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label1.ForeColor = System.Drawing.Color.Purple
        Me.label1.Location = New System.Drawing.Point(43, 7)
        Me.label1.Name = "label1"
        Me.label1.Size = New System.Drawing.Size(73, 15)
        Me.label1.TabIndex = 90
        Me.label1.Text = "Alert Name:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Purple
        Me.Label2.Location = New System.Drawing.Point(36, 31)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(80, 15)
        Me.Label2.TabIndex = 94
        Me.Label2.Text = "Script Name:"
        '
        'cmbscript
        '
        Me.cmbscript.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbscript.Location = New System.Drawing.Point(124, 29)
        Me.cmbscript.Name = "cmbscript"
        Me.cmbscript.Size = New System.Drawing.Size(157, 23)
        Me.cmbscript.TabIndex = 1
        '
        'txtvalue
        '
        Me.txtvalue.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtvalue.Location = New System.Drawing.Point(597, 31)
        Me.txtvalue.Name = "txtvalue"
        Me.txtvalue.Size = New System.Drawing.Size(136, 21)
        Me.txtvalue.TabIndex = 4
        '
        'cmbcondition
        '
        Me.cmbcondition.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbcondition.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbcondition.Items.AddRange(New Object() {"GreaterEqual", "LessEqual"})
        Me.cmbcondition.Location = New System.Drawing.Point(412, 29)
        Me.cmbcondition.Name = "cmbcondition"
        Me.cmbcondition.Size = New System.Drawing.Size(179, 23)
        Me.cmbcondition.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Purple
        Me.Label3.Location = New System.Drawing.Point(77, 62)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(39, 15)
        Me.Label3.TabIndex = 101
        Me.Label3.Text = "Send:"
        '
        'txtmessage
        '
        Me.txtmessage.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtmessage.Location = New System.Drawing.Point(124, 140)
        Me.txtmessage.Multiline = True
        Me.txtmessage.Name = "txtmessage"
        Me.txtmessage.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtmessage.Size = New System.Drawing.Size(505, 56)
        Me.txtmessage.TabIndex = 15
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Purple
        Me.Label7.Location = New System.Drawing.Point(11, 140)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(105, 15)
        Me.Label7.TabIndex = 106
        Me.Label7.Text = "Message Format:"
        '
        'cmbstatus
        '
        Me.cmbstatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbstatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbstatus.Items.AddRange(New Object() {"Pending", "Process"})
        Me.cmbstatus.Location = New System.Drawing.Point(124, 199)
        Me.cmbstatus.Name = "cmbstatus"
        Me.cmbstatus.Size = New System.Drawing.Size(136, 23)
        Me.cmbstatus.TabIndex = 16
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Purple
        Me.Label8.Location = New System.Drawing.Point(69, 201)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(47, 15)
        Me.Label8.TabIndex = 108
        Me.Label8.Text = "Status:"
        '
        'dgalert
        '
        Me.dgalert.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.dgalert.CaptionFont = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgalert.DataMember = ""
        Me.dgalert.HeaderFont = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgalert.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.dgalert.Location = New System.Drawing.Point(11, 254)
        Me.dgalert.Name = "dgalert"
        Me.dgalert.PreferredColumnWidth = 87
        Me.dgalert.ReadOnly = True
        Me.dgalert.RowHeaderWidth = 20
        Me.dgalert.Size = New System.Drawing.Size(807, 248)
        Me.dgalert.TabIndex = 24
        '
        'cmdsearch
        '
        Me.cmdsearch.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdsearch.ForeColor = System.Drawing.Color.Purple
        Me.cmdsearch.Location = New System.Drawing.Point(384, 225)
        Me.cmdsearch.Name = "cmdsearch"
        Me.cmdsearch.Size = New System.Drawing.Size(69, 25)
        Me.cmdsearch.TabIndex = 22
        Me.cmdsearch.Text = "Search"
        '
        'cmdclose
        '
        Me.cmdclose.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdclose.ForeColor = System.Drawing.Color.Purple
        Me.cmdclose.Location = New System.Drawing.Point(559, 227)
        Me.cmdclose.Name = "cmdclose"
        Me.cmdclose.Size = New System.Drawing.Size(70, 24)
        Me.cmdclose.TabIndex = 23
        Me.cmdclose.Text = "Close"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.rdocontacts)
        Me.GroupBox3.Controls.Add(Me.rdogroups)
        Me.GroupBox3.Controls.Add(Me.rdomobile)
        Me.GroupBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.Location = New System.Drawing.Point(124, 52)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(157, 81)
        Me.GroupBox3.TabIndex = 5
        Me.GroupBox3.TabStop = False
        '
        'rdocontacts
        '
        Me.rdocontacts.AutoSize = True
        Me.rdocontacts.ForeColor = System.Drawing.Color.Purple
        Me.rdocontacts.Location = New System.Drawing.Point(7, 59)
        Me.rdocontacts.Name = "rdocontacts"
        Me.rdocontacts.Size = New System.Drawing.Size(80, 19)
        Me.rdocontacts.TabIndex = 8
        Me.rdocontacts.TabStop = True
        Me.rdocontacts.Text = "Contacts"
        Me.rdocontacts.UseVisualStyleBackColor = True
        '
        'rdogroups
        '
        Me.rdogroups.AutoSize = True
        Me.rdogroups.ForeColor = System.Drawing.Color.Purple
        Me.rdogroups.Location = New System.Drawing.Point(7, 34)
        Me.rdogroups.Name = "rdogroups"
        Me.rdogroups.Size = New System.Drawing.Size(71, 19)
        Me.rdogroups.TabIndex = 7
        Me.rdogroups.TabStop = True
        Me.rdogroups.Text = "Groups"
        Me.rdogroups.UseVisualStyleBackColor = True
        '
        'rdomobile
        '
        Me.rdomobile.AutoSize = True
        Me.rdomobile.ForeColor = System.Drawing.Color.Purple
        Me.rdomobile.Location = New System.Drawing.Point(7, 10)
        Me.rdomobile.Name = "rdomobile"
        Me.rdomobile.Size = New System.Drawing.Size(91, 19)
        Me.rdomobile.TabIndex = 6
        Me.rdomobile.TabStop = True
        Me.rdomobile.Text = "Mobile No"
        Me.rdomobile.UseVisualStyleBackColor = True
        '
        'Panelcontact
        '
        Me.Panelcontact.Controls.Add(Me.chkcontact)
        Me.Panelcontact.Controls.Add(Me.Label6)
        Me.Panelcontact.Location = New System.Drawing.Point(659, 142)
        Me.Panelcontact.Name = "Panelcontact"
        Me.Panelcontact.Size = New System.Drawing.Size(195, 87)
        Me.Panelcontact.TabIndex = 13
        '
        'chkcontact
        '
        Me.chkcontact.CheckOnClick = True
        Me.chkcontact.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkcontact.FormattingEnabled = True
        Me.chkcontact.Location = New System.Drawing.Point(21, 16)
        Me.chkcontact.Name = "chkcontact"
        Me.chkcontact.Size = New System.Drawing.Size(157, 68)
        Me.chkcontact.TabIndex = 14
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Purple
        Me.Label6.Location = New System.Drawing.Point(18, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(54, 15)
        Me.Label6.TabIndex = 111
        Me.Label6.Text = "Contacts"
        '
        'Panelgroup
        '
        Me.Panelgroup.Controls.Add(Me.chkgroup)
        Me.Panelgroup.Controls.Add(Me.Label5)
        Me.Panelgroup.Location = New System.Drawing.Point(549, 52)
        Me.Panelgroup.Name = "Panelgroup"
        Me.Panelgroup.Size = New System.Drawing.Size(195, 87)
        Me.Panelgroup.TabIndex = 11
        '
        'chkgroup
        '
        Me.chkgroup.CheckOnClick = True
        Me.chkgroup.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkgroup.FormattingEnabled = True
        Me.chkgroup.Location = New System.Drawing.Point(21, 16)
        Me.chkgroup.Name = "chkgroup"
        Me.chkgroup.Size = New System.Drawing.Size(157, 68)
        Me.chkgroup.TabIndex = 12
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Purple
        Me.Label5.Location = New System.Drawing.Point(18, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(47, 15)
        Me.Label5.TabIndex = 110
        Me.Label5.Text = "Groups"
        '
        'Panelmobile
        '
        Me.Panelmobile.Controls.Add(Me.txtmobile)
        Me.Panelmobile.Controls.Add(Me.Label4)
        Me.Panelmobile.Location = New System.Drawing.Point(295, 52)
        Me.Panelmobile.Name = "Panelmobile"
        Me.Panelmobile.Size = New System.Drawing.Size(195, 87)
        Me.Panelmobile.TabIndex = 9
        '
        'txtmobile
        '
        Me.txtmobile.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtmobile.Location = New System.Drawing.Point(9, 30)
        Me.txtmobile.Name = "txtmobile"
        Me.txtmobile.Size = New System.Drawing.Size(136, 21)
        Me.txtmobile.TabIndex = 10
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Purple
        Me.Label4.Location = New System.Drawing.Point(6, 12)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(64, 15)
        Me.Label4.TabIndex = 109
        Me.Label4.Text = "Mobile No"
        '
        'cmbchecktype
        '
        Me.cmbchecktype.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbchecktype.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbchecktype.Items.AddRange(New Object() {"LTP", "Change"})
        Me.cmbchecktype.Location = New System.Drawing.Point(287, 29)
        Me.cmbchecktype.Name = "cmbchecktype"
        Me.cmbchecktype.Size = New System.Drawing.Size(119, 23)
        Me.cmbchecktype.TabIndex = 2
        '
        'frmAlertManagement
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.SeaShell
        Me.ClientSize = New System.Drawing.Size(826, 507)
        Me.Controls.Add(Me.cmbchecktype)
        Me.Controls.Add(Me.Panelcontact)
        Me.Controls.Add(Me.Panelgroup)
        Me.Controls.Add(Me.Panelmobile)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.cmdclose)
        Me.Controls.Add(Me.cmdsearch)
        Me.Controls.Add(Me.dgalert)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.cmbstatus)
        Me.Controls.Add(Me.txtmessage)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.cmbcondition)
        Me.Controls.Add(Me.txtvalue)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cmbscript)
        Me.Controls.Add(Me.cmdcancel)
        Me.Controls.Add(Me.cmdadd)
        Me.Controls.Add(Me.cmddelete)
        Me.Controls.Add(Me.cmdedit)
        Me.Controls.Add(Me.cmdsave)
        Me.Controls.Add(Me.lblcount)
        Me.Controls.Add(Me.txtalert)
        Me.Controls.Add(Me.label1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmAlertManagement"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Alert Management"
        CType(Me.dgalert, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.Panelcontact.ResumeLayout(False)
        Me.Panelcontact.PerformLayout()
        Me.Panelgroup.ResumeLayout(False)
        Me.Panelgroup.PerformLayout()
        Me.Panelmobile.ResumeLayout(False)
        Me.Panelmobile.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmdcancel As System.Windows.Forms.Button
    Friend WithEvents cmdadd As System.Windows.Forms.Button
    Friend WithEvents cmddelete As System.Windows.Forms.Button
    Friend WithEvents cmdedit As System.Windows.Forms.Button
    Friend WithEvents cmdsave As System.Windows.Forms.Button
    Friend WithEvents lblcount As System.Windows.Forms.Label
    Private WithEvents txtalert As System.Windows.Forms.TextBox
    Private WithEvents label1 As System.Windows.Forms.Label
    Private WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmbscript As System.Windows.Forms.ComboBox
    Private WithEvents txtvalue As System.Windows.Forms.TextBox
    Friend WithEvents cmbcondition As System.Windows.Forms.ComboBox
    Private WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtmessage As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents cmbstatus As System.Windows.Forms.ComboBox
    Private WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents dgalert As System.Windows.Forms.DataGrid
    Friend WithEvents cmdsearch As System.Windows.Forms.Button
    Friend WithEvents cmdclose As System.Windows.Forms.Button
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents rdocontacts As System.Windows.Forms.RadioButton
    Friend WithEvents rdogroups As System.Windows.Forms.RadioButton
    Friend WithEvents rdomobile As System.Windows.Forms.RadioButton
    Friend WithEvents Panelcontact As System.Windows.Forms.Panel
    Friend WithEvents chkcontact As System.Windows.Forms.CheckedListBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Panelgroup As System.Windows.Forms.Panel
    Friend WithEvents chkgroup As System.Windows.Forms.CheckedListBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Panelmobile As System.Windows.Forms.Panel
    Private WithEvents txtmobile As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmbchecktype As System.Windows.Forms.ComboBox
End Class
