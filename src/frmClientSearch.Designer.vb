<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmClientSearch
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmClientSearch))
        Me.txtaccountid = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.cmbcity = New System.Windows.Forms.ComboBox
        Me.label3 = New System.Windows.Forms.Label
        Me.txtmobileno = New System.Windows.Forms.TextBox
        Me.label4 = New System.Windows.Forms.Label
        Me.txtcliname = New System.Windows.Forms.TextBox
        Me.label1 = New System.Windows.Forms.Label
        Me.chkactive = New System.Windows.Forms.CheckBox
        Me.cmbgroup = New System.Windows.Forms.ComboBox
        Me.label10 = New System.Windows.Forms.Label
        Me.label6 = New System.Windows.Forms.Label
        Me.dtpend = New System.Windows.Forms.DateTimePicker
        Me.label7 = New System.Windows.Forms.Label
        Me.txtend = New System.Windows.Forms.TextBox
        Me.dtpstart = New System.Windows.Forms.DateTimePicker
        Me.txtstart = New System.Windows.Forms.TextBox
        Me.cmdsearch = New System.Windows.Forms.Button
        Me.cmdclear = New System.Windows.Forms.Button
        Me.lblcount = New System.Windows.Forms.Label
        Me.dgclient = New System.Windows.Forms.DataGrid
        Me.cmdclose = New System.Windows.Forms.Button
        Me.cmdsendsms = New System.Windows.Forms.Button
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.cmdcancel = New System.Windows.Forms.Button
        Me.Label9 = New System.Windows.Forms.Label
        Me.cmdsend = New System.Windows.Forms.Button
        Me.lblmescount = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtmessage = New System.Windows.Forms.TextBox
        Me.cmddelete = New System.Windows.Forms.Button
        CType(Me.dgclient, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtaccountid
        '
        Me.txtaccountid.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtaccountid.Location = New System.Drawing.Point(108, 83)
        Me.txtaccountid.MaxLength = 10
        Me.txtaccountid.Name = "txtaccountid"
        Me.txtaccountid.Size = New System.Drawing.Size(130, 21)
        Me.txtaccountid.TabIndex = 3
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Purple
        Me.Label5.Location = New System.Drawing.Point(28, 83)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(74, 15)
        Me.Label5.TabIndex = 77
        Me.Label5.Text = "Account ID :"
        '
        'cmbcity
        '
        Me.cmbcity.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbcity.FormattingEnabled = True
        Me.cmbcity.Location = New System.Drawing.Point(108, 35)
        Me.cmbcity.Name = "cmbcity"
        Me.cmbcity.Size = New System.Drawing.Size(130, 23)
        Me.cmbcity.TabIndex = 1
        '
        'label3
        '
        Me.label3.AutoSize = True
        Me.label3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label3.ForeColor = System.Drawing.Color.Purple
        Me.label3.Location = New System.Drawing.Point(68, 35)
        Me.label3.Name = "label3"
        Me.label3.Size = New System.Drawing.Size(34, 15)
        Me.label3.TabIndex = 76
        Me.label3.Text = "City :"
        '
        'txtmobileno
        '
        Me.txtmobileno.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtmobileno.Location = New System.Drawing.Point(108, 60)
        Me.txtmobileno.MaxLength = 10
        Me.txtmobileno.Name = "txtmobileno"
        Me.txtmobileno.Size = New System.Drawing.Size(130, 21)
        Me.txtmobileno.TabIndex = 2
        '
        'label4
        '
        Me.label4.AutoSize = True
        Me.label4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label4.ForeColor = System.Drawing.Color.Purple
        Me.label4.Location = New System.Drawing.Point(34, 60)
        Me.label4.Name = "label4"
        Me.label4.Size = New System.Drawing.Size(68, 15)
        Me.label4.TabIndex = 75
        Me.label4.Text = "Mobile No :"
        '
        'txtcliname
        '
        Me.txtcliname.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtcliname.Location = New System.Drawing.Point(108, 12)
        Me.txtcliname.Name = "txtcliname"
        Me.txtcliname.Size = New System.Drawing.Size(200, 21)
        Me.txtcliname.TabIndex = 0
        '
        'label1
        '
        Me.label1.AutoSize = True
        Me.label1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label1.ForeColor = System.Drawing.Color.Purple
        Me.label1.Location = New System.Drawing.Point(21, 12)
        Me.label1.Name = "label1"
        Me.label1.Size = New System.Drawing.Size(81, 15)
        Me.label1.TabIndex = 74
        Me.label1.Text = "Client Name :"
        '
        'chkactive
        '
        Me.chkactive.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkactive.ForeColor = System.Drawing.Color.Purple
        Me.chkactive.Location = New System.Drawing.Point(108, 106)
        Me.chkactive.Name = "chkactive"
        Me.chkactive.Size = New System.Drawing.Size(72, 24)
        Me.chkactive.TabIndex = 9
        Me.chkactive.Text = "Active"
        '
        'cmbgroup
        '
        Me.cmbgroup.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbgroup.FormattingEnabled = True
        Me.cmbgroup.Location = New System.Drawing.Point(432, 55)
        Me.cmbgroup.Name = "cmbgroup"
        Me.cmbgroup.Size = New System.Drawing.Size(130, 23)
        Me.cmbgroup.TabIndex = 8
        '
        'label10
        '
        Me.label10.AutoSize = True
        Me.label10.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label10.ForeColor = System.Drawing.Color.Purple
        Me.label10.Location = New System.Drawing.Point(346, 57)
        Me.label10.Name = "label10"
        Me.label10.Size = New System.Drawing.Size(80, 15)
        Me.label10.TabIndex = 80
        Me.label10.Text = "Group Name:"
        '
        'label6
        '
        Me.label6.AutoSize = True
        Me.label6.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label6.ForeColor = System.Drawing.Color.Purple
        Me.label6.Location = New System.Drawing.Point(359, 13)
        Me.label6.Name = "label6"
        Me.label6.Size = New System.Drawing.Size(67, 15)
        Me.label6.TabIndex = 85
        Me.label6.Text = "Start Date:"
        '
        'dtpend
        '
        Me.dtpend.CustomFormat = "dd-MMM-yy"
        Me.dtpend.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpend.Location = New System.Drawing.Point(539, 33)
        Me.dtpend.Name = "dtpend"
        Me.dtpend.Size = New System.Drawing.Size(23, 20)
        Me.dtpend.TabIndex = 6
        '
        'label7
        '
        Me.label7.AutoSize = True
        Me.label7.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label7.ForeColor = System.Drawing.Color.Purple
        Me.label7.Location = New System.Drawing.Point(366, 33)
        Me.label7.Name = "label7"
        Me.label7.Size = New System.Drawing.Size(60, 15)
        Me.label7.TabIndex = 86
        Me.label7.Text = "End Date:"
        '
        'txtend
        '
        Me.txtend.Location = New System.Drawing.Point(432, 33)
        Me.txtend.Name = "txtend"
        Me.txtend.Size = New System.Drawing.Size(111, 20)
        Me.txtend.TabIndex = 7
        '
        'dtpstart
        '
        Me.dtpstart.CustomFormat = "dd-MMM-yy"
        Me.dtpstart.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpstart.Location = New System.Drawing.Point(540, 10)
        Me.dtpstart.Name = "dtpstart"
        Me.dtpstart.Size = New System.Drawing.Size(22, 20)
        Me.dtpstart.TabIndex = 4
        '
        'txtstart
        '
        Me.txtstart.Location = New System.Drawing.Point(432, 10)
        Me.txtstart.Name = "txtstart"
        Me.txtstart.Size = New System.Drawing.Size(111, 20)
        Me.txtstart.TabIndex = 5
        '
        'cmdsearch
        '
        Me.cmdsearch.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdsearch.ForeColor = System.Drawing.Color.Purple
        Me.cmdsearch.Location = New System.Drawing.Point(306, 109)
        Me.cmdsearch.Name = "cmdsearch"
        Me.cmdsearch.Size = New System.Drawing.Size(69, 25)
        Me.cmdsearch.TabIndex = 10
        Me.cmdsearch.Text = "Search"
        '
        'cmdclear
        '
        Me.cmdclear.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdclear.ForeColor = System.Drawing.Color.Purple
        Me.cmdclear.Location = New System.Drawing.Point(560, 109)
        Me.cmdclear.Name = "cmdclear"
        Me.cmdclear.Size = New System.Drawing.Size(69, 25)
        Me.cmdclear.TabIndex = 11
        Me.cmdclear.Text = "Clear"
        '
        'lblcount
        '
        Me.lblcount.AutoSize = True
        Me.lblcount.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcount.ForeColor = System.Drawing.Color.Purple
        Me.lblcount.Location = New System.Drawing.Point(772, 120)
        Me.lblcount.Name = "lblcount"
        Me.lblcount.Size = New System.Drawing.Size(24, 16)
        Me.lblcount.TabIndex = 90
        Me.lblcount.Text = "<>"
        '
        'dgclient
        '
        Me.dgclient.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.dgclient.CaptionFont = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgclient.DataMember = ""
        Me.dgclient.HeaderFont = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgclient.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.dgclient.Location = New System.Drawing.Point(11, 139)
        Me.dgclient.Name = "dgclient"
        Me.dgclient.PreferredColumnWidth = 87
        Me.dgclient.ReadOnly = True
        Me.dgclient.RowHeaderWidth = 20
        Me.dgclient.Size = New System.Drawing.Size(923, 313)
        Me.dgclient.TabIndex = 12
        '
        'cmdclose
        '
        Me.cmdclose.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdclose.ForeColor = System.Drawing.Color.Purple
        Me.cmdclose.Location = New System.Drawing.Point(741, 456)
        Me.cmdclose.Name = "cmdclose"
        Me.cmdclose.Size = New System.Drawing.Size(70, 24)
        Me.cmdclose.TabIndex = 18
        Me.cmdclose.Text = "Close"
        '
        'cmdsendsms
        '
        Me.cmdsendsms.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdsendsms.ForeColor = System.Drawing.Color.Purple
        Me.cmdsendsms.Location = New System.Drawing.Point(403, 457)
        Me.cmdsendsms.Name = "cmdsendsms"
        Me.cmdsendsms.Size = New System.Drawing.Size(135, 24)
        Me.cmdsendsms.TabIndex = 14
        Me.cmdsendsms.Text = "Send SMS"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.cmdcancel)
        Me.Panel1.Controls.Add(Me.Label9)
        Me.Panel1.Controls.Add(Me.cmdsend)
        Me.Panel1.Controls.Add(Me.lblmescount)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.txtmessage)
        Me.Panel1.Location = New System.Drawing.Point(286, 194)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(369, 156)
        Me.Panel1.TabIndex = 93
        '
        'cmdcancel
        '
        Me.cmdcancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdcancel.ForeColor = System.Drawing.Color.Purple
        Me.cmdcancel.Location = New System.Drawing.Point(285, 127)
        Me.cmdcancel.Name = "cmdcancel"
        Me.cmdcancel.Size = New System.Drawing.Size(73, 25)
        Me.cmdcancel.TabIndex = 17
        Me.cmdcancel.Text = "Cancel"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Purple
        Me.Label9.Location = New System.Drawing.Point(7, 25)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(62, 15)
        Me.Label9.TabIndex = 93
        Me.Label9.Text = "Message:"
        '
        'cmdsend
        '
        Me.cmdsend.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdsend.ForeColor = System.Drawing.Color.Purple
        Me.cmdsend.Location = New System.Drawing.Point(75, 127)
        Me.cmdsend.Name = "cmdsend"
        Me.cmdsend.Size = New System.Drawing.Size(69, 25)
        Me.cmdsend.TabIndex = 16
        Me.cmdsend.Text = "Send"
        '
        'lblmescount
        '
        Me.lblmescount.AutoSize = True
        Me.lblmescount.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblmescount.ForeColor = System.Drawing.Color.Purple
        Me.lblmescount.Location = New System.Drawing.Point(273, 3)
        Me.lblmescount.Name = "lblmescount"
        Me.lblmescount.Size = New System.Drawing.Size(24, 16)
        Me.lblmescount.TabIndex = 91
        Me.lblmescount.Text = "<>"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Purple
        Me.Label2.Location = New System.Drawing.Point(254, -18)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(24, 16)
        Me.Label2.TabIndex = 84
        Me.Label2.Text = "<>"
        '
        'txtmessage
        '
        Me.txtmessage.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtmessage.Location = New System.Drawing.Point(75, 21)
        Me.txtmessage.MaxLength = 250
        Me.txtmessage.Multiline = True
        Me.txtmessage.Name = "txtmessage"
        Me.txtmessage.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtmessage.Size = New System.Drawing.Size(283, 103)
        Me.txtmessage.TabIndex = 15
        '
        'cmddelete
        '
        Me.cmddelete.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmddelete.ForeColor = System.Drawing.Color.Purple
        Me.cmddelete.Location = New System.Drawing.Point(103, 457)
        Me.cmddelete.Name = "cmddelete"
        Me.cmddelete.Size = New System.Drawing.Size(77, 24)
        Me.cmddelete.TabIndex = 13
        Me.cmddelete.Text = "Delete"
        '
        'frmClientSearch
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.SeaShell
        Me.ClientSize = New System.Drawing.Size(946, 485)
        Me.Controls.Add(Me.cmddelete)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.cmdsendsms)
        Me.Controls.Add(Me.cmdclose)
        Me.Controls.Add(Me.lblcount)
        Me.Controls.Add(Me.dgclient)
        Me.Controls.Add(Me.cmdsearch)
        Me.Controls.Add(Me.cmdclear)
        Me.Controls.Add(Me.label6)
        Me.Controls.Add(Me.dtpend)
        Me.Controls.Add(Me.label7)
        Me.Controls.Add(Me.txtend)
        Me.Controls.Add(Me.dtpstart)
        Me.Controls.Add(Me.txtstart)
        Me.Controls.Add(Me.chkactive)
        Me.Controls.Add(Me.cmbgroup)
        Me.Controls.Add(Me.label10)
        Me.Controls.Add(Me.txtaccountid)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.cmbcity)
        Me.Controls.Add(Me.label3)
        Me.Controls.Add(Me.txtmobileno)
        Me.Controls.Add(Me.label4)
        Me.Controls.Add(Me.txtcliname)
        Me.Controls.Add(Me.label1)
        Me.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmClientSearch"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Search Clients"
        CType(Me.dgclient, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents txtaccountid As System.Windows.Forms.TextBox
    Private WithEvents Label5 As System.Windows.Forms.Label
    Private WithEvents cmbcity As System.Windows.Forms.ComboBox
    Private WithEvents label3 As System.Windows.Forms.Label
    Private WithEvents txtmobileno As System.Windows.Forms.TextBox
    Private WithEvents label4 As System.Windows.Forms.Label
    Private WithEvents txtcliname As System.Windows.Forms.TextBox
    Private WithEvents label1 As System.Windows.Forms.Label
    Friend WithEvents chkactive As System.Windows.Forms.CheckBox
    Private WithEvents cmbgroup As System.Windows.Forms.ComboBox
    Private WithEvents label10 As System.Windows.Forms.Label
    Private WithEvents label6 As System.Windows.Forms.Label
    Friend WithEvents dtpend As System.Windows.Forms.DateTimePicker
    Private WithEvents label7 As System.Windows.Forms.Label
    Friend WithEvents txtend As System.Windows.Forms.TextBox
    Friend WithEvents dtpstart As System.Windows.Forms.DateTimePicker
    Friend WithEvents txtstart As System.Windows.Forms.TextBox
    Friend WithEvents cmdsearch As System.Windows.Forms.Button
    Friend WithEvents cmdclear As System.Windows.Forms.Button
    Friend WithEvents lblcount As System.Windows.Forms.Label
    Friend WithEvents dgclient As System.Windows.Forms.DataGrid
    Friend WithEvents cmdclose As System.Windows.Forms.Button
    Friend WithEvents cmdsendsms As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents cmdsend As System.Windows.Forms.Button
    Friend WithEvents lblmescount As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtmessage As System.Windows.Forms.TextBox
    Private WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents cmdcancel As System.Windows.Forms.Button
    Friend WithEvents cmddelete As System.Windows.Forms.Button
End Class
