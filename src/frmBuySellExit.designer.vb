<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBuySellExit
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmBuySellExit))
        Me.Panelcontact = New System.Windows.Forms.Panel
        Me.chkcontact = New System.Windows.Forms.CheckedListBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Panelgroup = New System.Windows.Forms.Panel
        Me.chkgroup = New System.Windows.Forms.CheckedListBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Panelmobile = New System.Windows.Forms.Panel
        Me.txtmobile = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.rdocontacts = New System.Windows.Forms.RadioButton
        Me.rdogroups = New System.Windows.Forms.RadioButton
        Me.rdomobile = New System.Windows.Forms.RadioButton
        Me.Panelscript = New System.Windows.Forms.Panel
        Me.Label1 = New System.Windows.Forms.Label
        Me.chksell = New System.Windows.Forms.CheckedListBox
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Label2 = New System.Windows.Forms.Label
        Me.chkbuy = New System.Windows.Forms.CheckedListBox
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Label3 = New System.Windows.Forms.Label
        Me.chkexit = New System.Windows.Forms.CheckedListBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.cmdsend = New System.Windows.Forms.Button
        Me.cmdclose = New System.Windows.Forms.Button
        Me.txtmessage = New System.Windows.Forms.TextBox
        Me.Panelcontact.SuspendLayout()
        Me.Panelgroup.SuspendLayout()
        Me.Panelmobile.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.Panelscript.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panelcontact
        '
        Me.Panelcontact.Controls.Add(Me.chkcontact)
        Me.Panelcontact.Controls.Add(Me.Label6)
        Me.Panelcontact.Location = New System.Drawing.Point(618, 12)
        Me.Panelcontact.Name = "Panelcontact"
        Me.Panelcontact.Size = New System.Drawing.Size(195, 96)
        Me.Panelcontact.TabIndex = 3
        '
        'chkcontact
        '
        Me.chkcontact.CheckOnClick = True
        Me.chkcontact.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkcontact.FormattingEnabled = True
        Me.chkcontact.Location = New System.Drawing.Point(21, 22)
        Me.chkcontact.Name = "chkcontact"
        Me.chkcontact.Size = New System.Drawing.Size(157, 68)
        Me.chkcontact.TabIndex = 2
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Purple
        Me.Label6.Location = New System.Drawing.Point(18, 6)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(54, 15)
        Me.Label6.TabIndex = 111
        Me.Label6.Text = "Contacts"
        '
        'Panelgroup
        '
        Me.Panelgroup.Controls.Add(Me.chkgroup)
        Me.Panelgroup.Controls.Add(Me.Label5)
        Me.Panelgroup.Location = New System.Drawing.Point(417, 12)
        Me.Panelgroup.Name = "Panelgroup"
        Me.Panelgroup.Size = New System.Drawing.Size(195, 96)
        Me.Panelgroup.TabIndex = 2
        '
        'chkgroup
        '
        Me.chkgroup.CheckOnClick = True
        Me.chkgroup.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkgroup.FormattingEnabled = True
        Me.chkgroup.Location = New System.Drawing.Point(21, 25)
        Me.chkgroup.Name = "chkgroup"
        Me.chkgroup.Size = New System.Drawing.Size(157, 68)
        Me.chkgroup.TabIndex = 1
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Purple
        Me.Label5.Location = New System.Drawing.Point(18, 9)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(47, 15)
        Me.Label5.TabIndex = 110
        Me.Label5.Text = "Groups"
        '
        'Panelmobile
        '
        Me.Panelmobile.Controls.Add(Me.txtmobile)
        Me.Panelmobile.Controls.Add(Me.Label4)
        Me.Panelmobile.Location = New System.Drawing.Point(216, 12)
        Me.Panelmobile.Name = "Panelmobile"
        Me.Panelmobile.Size = New System.Drawing.Size(195, 96)
        Me.Panelmobile.TabIndex = 1
        '
        'txtmobile
        '
        Me.txtmobile.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtmobile.Location = New System.Drawing.Point(9, 30)
        Me.txtmobile.Name = "txtmobile"
        Me.txtmobile.Size = New System.Drawing.Size(136, 21)
        Me.txtmobile.TabIndex = 0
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
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.rdocontacts)
        Me.GroupBox3.Controls.Add(Me.rdogroups)
        Me.GroupBox3.Controls.Add(Me.rdomobile)
        Me.GroupBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.Location = New System.Drawing.Point(29, 9)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(180, 99)
        Me.GroupBox3.TabIndex = 0
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "SMS Send To"
        '
        'rdocontacts
        '
        Me.rdocontacts.AutoSize = True
        Me.rdocontacts.ForeColor = System.Drawing.Color.Purple
        Me.rdocontacts.Location = New System.Drawing.Point(6, 68)
        Me.rdocontacts.Name = "rdocontacts"
        Me.rdocontacts.Size = New System.Drawing.Size(80, 19)
        Me.rdocontacts.TabIndex = 6
        Me.rdocontacts.TabStop = True
        Me.rdocontacts.Text = "Contacts"
        Me.rdocontacts.UseVisualStyleBackColor = True
        '
        'rdogroups
        '
        Me.rdogroups.AutoSize = True
        Me.rdogroups.ForeColor = System.Drawing.Color.Purple
        Me.rdogroups.Location = New System.Drawing.Point(6, 43)
        Me.rdogroups.Name = "rdogroups"
        Me.rdogroups.Size = New System.Drawing.Size(71, 19)
        Me.rdogroups.TabIndex = 5
        Me.rdogroups.TabStop = True
        Me.rdogroups.Text = "Groups"
        Me.rdogroups.UseVisualStyleBackColor = True
        '
        'rdomobile
        '
        Me.rdomobile.AutoSize = True
        Me.rdomobile.ForeColor = System.Drawing.Color.Purple
        Me.rdomobile.Location = New System.Drawing.Point(6, 19)
        Me.rdomobile.Name = "rdomobile"
        Me.rdomobile.Size = New System.Drawing.Size(91, 19)
        Me.rdomobile.TabIndex = 4
        Me.rdomobile.TabStop = True
        Me.rdomobile.Text = "Mobile No"
        Me.rdomobile.UseVisualStyleBackColor = True
        '
        'Panelscript
        '
        Me.Panelscript.Controls.Add(Me.Label1)
        Me.Panelscript.Controls.Add(Me.chksell)
        Me.Panelscript.Location = New System.Drawing.Point(216, 114)
        Me.Panelscript.Name = "Panelscript"
        Me.Panelscript.Size = New System.Drawing.Size(196, 93)
        Me.Panelscript.TabIndex = 5
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Purple
        Me.Label1.Location = New System.Drawing.Point(18, 3)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(28, 15)
        Me.Label1.TabIndex = 112
        Me.Label1.Text = "Sell"
        '
        'chksell
        '
        Me.chksell.CheckOnClick = True
        Me.chksell.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chksell.FormattingEnabled = True
        Me.chksell.Location = New System.Drawing.Point(21, 19)
        Me.chksell.Name = "chksell"
        Me.chksell.Size = New System.Drawing.Size(157, 68)
        Me.chksell.TabIndex = 11
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.chkbuy)
        Me.Panel1.Location = New System.Drawing.Point(9, 114)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(196, 93)
        Me.Panel1.TabIndex = 4
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Purple
        Me.Label2.Location = New System.Drawing.Point(18, 3)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(27, 15)
        Me.Label2.TabIndex = 112
        Me.Label2.Text = "Buy"
        '
        'chkbuy
        '
        Me.chkbuy.CheckOnClick = True
        Me.chkbuy.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkbuy.FormattingEnabled = True
        Me.chkbuy.Location = New System.Drawing.Point(21, 19)
        Me.chkbuy.Name = "chkbuy"
        Me.chkbuy.Size = New System.Drawing.Size(157, 68)
        Me.chkbuy.TabIndex = 10
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Label3)
        Me.Panel2.Controls.Add(Me.chkexit)
        Me.Panel2.Location = New System.Drawing.Point(417, 114)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(196, 93)
        Me.Panel2.TabIndex = 6
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Purple
        Me.Label3.Location = New System.Drawing.Point(18, 3)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(27, 15)
        Me.Label3.TabIndex = 112
        Me.Label3.Text = "Exit"
        '
        'chkexit
        '
        Me.chkexit.CheckOnClick = True
        Me.chkexit.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkexit.FormattingEnabled = True
        Me.chkexit.Location = New System.Drawing.Point(21, 19)
        Me.chkexit.Name = "chkexit"
        Me.chkexit.Size = New System.Drawing.Size(157, 68)
        Me.chkexit.TabIndex = 12
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Purple
        Me.Label7.Location = New System.Drawing.Point(222, 209)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(62, 15)
        Me.Label7.TabIndex = 292
        Me.Label7.Text = "Message:"
        '
        'cmdsend
        '
        Me.cmdsend.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdsend.ForeColor = System.Drawing.Color.Purple
        Me.cmdsend.Location = New System.Drawing.Point(148, 362)
        Me.cmdsend.Name = "cmdsend"
        Me.cmdsend.Size = New System.Drawing.Size(69, 24)
        Me.cmdsend.TabIndex = 14
        Me.cmdsend.Text = "Send"
        '
        'cmdclose
        '
        Me.cmdclose.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdclose.ForeColor = System.Drawing.Color.Purple
        Me.cmdclose.Location = New System.Drawing.Point(417, 362)
        Me.cmdclose.Name = "cmdclose"
        Me.cmdclose.Size = New System.Drawing.Size(70, 25)
        Me.cmdclose.TabIndex = 15
        Me.cmdclose.Text = "Close"
        '
        'txtmessage
        '
        Me.txtmessage.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtmessage.Location = New System.Drawing.Point(225, 227)
        Me.txtmessage.MaxLength = 250
        Me.txtmessage.Multiline = True
        Me.txtmessage.Name = "txtmessage"
        Me.txtmessage.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtmessage.Size = New System.Drawing.Size(187, 120)
        Me.txtmessage.TabIndex = 293
        '
        'frmBuySellExit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.SeaShell
        Me.ClientSize = New System.Drawing.Size(629, 393)
        Me.Controls.Add(Me.txtmessage)
        Me.Controls.Add(Me.cmdsend)
        Me.Controls.Add(Me.cmdclose)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Panelscript)
        Me.Controls.Add(Me.Panelcontact)
        Me.Controls.Add(Me.Panelgroup)
        Me.Controls.Add(Me.Panelmobile)
        Me.Controls.Add(Me.GroupBox3)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmBuySellExit"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Send Buy/Sell/Exit Tips"
        Me.Panelcontact.ResumeLayout(False)
        Me.Panelcontact.PerformLayout()
        Me.Panelgroup.ResumeLayout(False)
        Me.Panelgroup.PerformLayout()
        Me.Panelmobile.ResumeLayout(False)
        Me.Panelmobile.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.Panelscript.ResumeLayout(False)
        Me.Panelscript.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panelcontact As System.Windows.Forms.Panel
    Friend WithEvents chkcontact As System.Windows.Forms.CheckedListBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Panelgroup As System.Windows.Forms.Panel
    Friend WithEvents chkgroup As System.Windows.Forms.CheckedListBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Panelmobile As System.Windows.Forms.Panel
    Private WithEvents txtmobile As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents rdocontacts As System.Windows.Forms.RadioButton
    Friend WithEvents rdogroups As System.Windows.Forms.RadioButton
    Friend WithEvents rdomobile As System.Windows.Forms.RadioButton
    Friend WithEvents Panelscript As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents chksell As System.Windows.Forms.CheckedListBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents chkbuy As System.Windows.Forms.CheckedListBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents chkexit As System.Windows.Forms.CheckedListBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents cmdsend As System.Windows.Forms.Button
    Friend WithEvents cmdclose As System.Windows.Forms.Button
    Friend WithEvents txtmessage As System.Windows.Forms.TextBox
End Class
