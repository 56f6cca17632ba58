<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmClient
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmClient))
        Me.txtcliname = New System.Windows.Forms.TextBox
        Me.label1 = New System.Windows.Forms.Label
        Me.txtmobileno = New System.Windows.Forms.TextBox
        Me.label4 = New System.Windows.Forms.Label
        Me.label3 = New System.Windows.Forms.Label
        Me.dtpstart = New System.Windows.Forms.DateTimePicker
        Me.dtpend = New System.Windows.Forms.DateTimePicker
        Me.cmbgroup = New System.Windows.Forms.ComboBox
        Me.label10 = New System.Windows.Forms.Label
        Me.txtend = New System.Windows.Forms.TextBox
        Me.txtstart = New System.Windows.Forms.TextBox
        Me.label7 = New System.Windows.Forms.Label
        Me.label6 = New System.Windows.Forms.Label
        Me.txtsmscredit = New System.Windows.Forms.TextBox
        Me.label8 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.cmbclitype = New System.Windows.Forms.ComboBox
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.cmdadd = New System.Windows.Forms.Button
        Me.cmddelete = New System.Windows.Forms.Button
        Me.cmdedit = New System.Windows.Forms.Button
        Me.cmdsave = New System.Windows.Forms.Button
        Me.chkactive = New System.Windows.Forms.CheckBox
        Me.cmdclose = New System.Windows.Forms.Button
        Me.dgclient = New System.Windows.Forms.DataGrid
        Me.lblcount = New System.Windows.Forms.Label
        Me.cmbcity = New System.Windows.Forms.ComboBox
        Me.cmdcancel = New System.Windows.Forms.Button
        Me.cmdaddgroup = New System.Windows.Forms.Button
        Me.txtnewgroup = New System.Windows.Forms.TextBox
        Me.cmdnewgroup = New System.Windows.Forms.Button
        Me.cmdimport = New System.Windows.Forms.Button
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.txtaccountid = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.cmdsearch = New System.Windows.Forms.Button
        Me.cmdsample = New System.Windows.Forms.Button
        Me.cmdexport = New System.Windows.Forms.Button
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.dgclient, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'txtcliname
        '
        Me.txtcliname.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtcliname.Location = New System.Drawing.Point(218, 10)
        Me.txtcliname.Name = "txtcliname"
        Me.txtcliname.Size = New System.Drawing.Size(200, 21)
        Me.txtcliname.TabIndex = 0
        '
        'label1
        '
        Me.label1.AutoSize = True
        Me.label1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label1.ForeColor = System.Drawing.Color.Purple
        Me.label1.Location = New System.Drawing.Point(131, 10)
        Me.label1.Name = "label1"
        Me.label1.Size = New System.Drawing.Size(81, 15)
        Me.label1.TabIndex = 24
        Me.label1.Text = "Client Name :"
        '
        'txtmobileno
        '
        Me.txtmobileno.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtmobileno.Location = New System.Drawing.Point(218, 58)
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
        Me.label4.Location = New System.Drawing.Point(144, 58)
        Me.label4.Name = "label4"
        Me.label4.Size = New System.Drawing.Size(68, 15)
        Me.label4.TabIndex = 40
        Me.label4.Text = "Mobile No :"
        '
        'label3
        '
        Me.label3.AutoSize = True
        Me.label3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label3.ForeColor = System.Drawing.Color.Purple
        Me.label3.Location = New System.Drawing.Point(178, 33)
        Me.label3.Name = "label3"
        Me.label3.Size = New System.Drawing.Size(34, 15)
        Me.label3.TabIndex = 42
        Me.label3.Text = "City :"
        '
        'dtpstart
        '
        Me.dtpstart.CustomFormat = "dd-MMM-yy"
        Me.dtpstart.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpstart.Location = New System.Drawing.Point(194, 3)
        Me.dtpstart.Name = "dtpstart"
        Me.dtpstart.Size = New System.Drawing.Size(22, 21)
        Me.dtpstart.TabIndex = 6
        '
        'dtpend
        '
        Me.dtpend.CustomFormat = "dd-MMM-yy"
        Me.dtpend.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpend.Location = New System.Drawing.Point(193, 27)
        Me.dtpend.Name = "dtpend"
        Me.dtpend.Size = New System.Drawing.Size(23, 21)
        Me.dtpend.TabIndex = 8
        '
        'cmbgroup
        '
        Me.cmbgroup.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbgroup.FormattingEnabled = True
        Me.cmbgroup.Location = New System.Drawing.Point(519, 10)
        Me.cmbgroup.Name = "cmbgroup"
        Me.cmbgroup.Size = New System.Drawing.Size(130, 23)
        Me.cmbgroup.TabIndex = 12
        Me.cmbgroup.Visible = False
        '
        'label10
        '
        Me.label10.AutoSize = True
        Me.label10.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label10.ForeColor = System.Drawing.Color.Purple
        Me.label10.Location = New System.Drawing.Point(433, 12)
        Me.label10.Name = "label10"
        Me.label10.Size = New System.Drawing.Size(80, 15)
        Me.label10.TabIndex = 53
        Me.label10.Text = "Group Name:"
        Me.label10.Visible = False
        '
        'txtend
        '
        Me.txtend.Location = New System.Drawing.Point(86, 27)
        Me.txtend.Name = "txtend"
        Me.txtend.Size = New System.Drawing.Size(111, 21)
        Me.txtend.TabIndex = 9
        '
        'txtstart
        '
        Me.txtstart.Location = New System.Drawing.Point(86, 3)
        Me.txtstart.Name = "txtstart"
        Me.txtstart.Size = New System.Drawing.Size(111, 21)
        Me.txtstart.TabIndex = 7
        '
        'label7
        '
        Me.label7.AutoSize = True
        Me.label7.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label7.ForeColor = System.Drawing.Color.Purple
        Me.label7.Location = New System.Drawing.Point(20, 27)
        Me.label7.Name = "label7"
        Me.label7.Size = New System.Drawing.Size(60, 15)
        Me.label7.TabIndex = 50
        Me.label7.Text = "End Date:"
        '
        'label6
        '
        Me.label6.AutoSize = True
        Me.label6.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label6.ForeColor = System.Drawing.Color.Purple
        Me.label6.Location = New System.Drawing.Point(13, 6)
        Me.label6.Name = "label6"
        Me.label6.Size = New System.Drawing.Size(67, 15)
        Me.label6.TabIndex = 49
        Me.label6.Text = "Start Date:"
        '
        'txtsmscredit
        '
        Me.txtsmscredit.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtsmscredit.Location = New System.Drawing.Point(86, 15)
        Me.txtsmscredit.Name = "txtsmscredit"
        Me.txtsmscredit.Size = New System.Drawing.Size(129, 21)
        Me.txtsmscredit.TabIndex = 11
        '
        'label8
        '
        Me.label8.AutoSize = True
        Me.label8.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label8.ForeColor = System.Drawing.Color.Purple
        Me.label8.Location = New System.Drawing.Point(4, 17)
        Me.label8.Name = "label8"
        Me.label8.Size = New System.Drawing.Size(76, 15)
        Me.label8.TabIndex = 55
        Me.label8.Text = "SMS Credit :"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Purple
        Me.Label2.Location = New System.Drawing.Point(137, 104)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(75, 15)
        Me.Label2.TabIndex = 56
        Me.Label2.Text = "Client  Type:"
        '
        'cmbclitype
        '
        Me.cmbclitype.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbclitype.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbclitype.FormattingEnabled = True
        Me.cmbclitype.Items.AddRange(New Object() {"According To Date", "According To Credit"})
        Me.cmbclitype.Location = New System.Drawing.Point(218, 104)
        Me.cmbclitype.Name = "cmbclitype"
        Me.cmbclitype.Size = New System.Drawing.Size(200, 23)
        Me.cmbclitype.TabIndex = 4
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.label6)
        Me.Panel1.Controls.Add(Me.dtpend)
        Me.Panel1.Controls.Add(Me.label7)
        Me.Panel1.Controls.Add(Me.txtend)
        Me.Panel1.Controls.Add(Me.dtpstart)
        Me.Panel1.Controls.Add(Me.txtstart)
        Me.Panel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel1.Location = New System.Drawing.Point(132, 128)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(243, 50)
        Me.Panel1.TabIndex = 5
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.txtsmscredit)
        Me.Panel2.Controls.Add(Me.label8)
        Me.Panel2.Location = New System.Drawing.Point(411, 128)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(243, 50)
        Me.Panel2.TabIndex = 10
        '
        'cmdadd
        '
        Me.cmdadd.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdadd.ForeColor = System.Drawing.Color.Purple
        Me.cmdadd.Location = New System.Drawing.Point(497, 58)
        Me.cmdadd.Name = "cmdadd"
        Me.cmdadd.Size = New System.Drawing.Size(58, 25)
        Me.cmdadd.TabIndex = 14
        Me.cmdadd.Text = "Add"
        '
        'cmddelete
        '
        Me.cmddelete.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmddelete.ForeColor = System.Drawing.Color.Purple
        Me.cmddelete.Location = New System.Drawing.Point(554, 82)
        Me.cmddelete.Name = "cmddelete"
        Me.cmddelete.Size = New System.Drawing.Size(69, 25)
        Me.cmddelete.TabIndex = 17
        Me.cmddelete.Text = "Delete"
        '
        'cmdedit
        '
        Me.cmdedit.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdedit.ForeColor = System.Drawing.Color.Purple
        Me.cmdedit.Location = New System.Drawing.Point(554, 34)
        Me.cmdedit.Name = "cmdedit"
        Me.cmdedit.Size = New System.Drawing.Size(69, 25)
        Me.cmdedit.TabIndex = 15
        Me.cmdedit.Text = "Edit"
        '
        'cmdsave
        '
        Me.cmdsave.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdsave.ForeColor = System.Drawing.Color.Purple
        Me.cmdsave.Location = New System.Drawing.Point(621, 59)
        Me.cmdsave.Name = "cmdsave"
        Me.cmdsave.Size = New System.Drawing.Size(58, 24)
        Me.cmdsave.TabIndex = 16
        Me.cmdsave.Text = "Save"
        '
        'chkactive
        '
        Me.chkactive.Enabled = False
        Me.chkactive.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkactive.ForeColor = System.Drawing.Color.Purple
        Me.chkactive.Location = New System.Drawing.Point(218, 179)
        Me.chkactive.Name = "chkactive"
        Me.chkactive.Size = New System.Drawing.Size(72, 24)
        Me.chkactive.TabIndex = 13
        Me.chkactive.Text = "Active"
        '
        'cmdclose
        '
        Me.cmdclose.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdclose.ForeColor = System.Drawing.Color.Purple
        Me.cmdclose.Location = New System.Drawing.Point(588, 529)
        Me.cmdclose.Name = "cmdclose"
        Me.cmdclose.Size = New System.Drawing.Size(70, 24)
        Me.cmdclose.TabIndex = 23
        Me.cmdclose.Text = "Close"
        '
        'dgclient
        '
        Me.dgclient.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.dgclient.CaptionFont = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgclient.DataMember = ""
        Me.dgclient.HeaderFont = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgclient.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.dgclient.Location = New System.Drawing.Point(8, 204)
        Me.dgclient.Name = "dgclient"
        Me.dgclient.PreferredColumnWidth = 87
        Me.dgclient.ReadOnly = True
        Me.dgclient.RowHeaderWidth = 20
        Me.dgclient.Size = New System.Drawing.Size(832, 322)
        Me.dgclient.TabIndex = 21
        '
        'lblcount
        '
        Me.lblcount.AutoSize = True
        Me.lblcount.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcount.ForeColor = System.Drawing.Color.Purple
        Me.lblcount.Location = New System.Drawing.Point(668, 185)
        Me.lblcount.Name = "lblcount"
        Me.lblcount.Size = New System.Drawing.Size(24, 16)
        Me.lblcount.TabIndex = 67
        Me.lblcount.Text = "<>"
        '
        'cmbcity
        '
        Me.cmbcity.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbcity.FormattingEnabled = True
        Me.cmbcity.Location = New System.Drawing.Point(218, 33)
        Me.cmbcity.Name = "cmbcity"
        Me.cmbcity.Size = New System.Drawing.Size(130, 23)
        Me.cmbcity.TabIndex = 1
        '
        'cmdcancel
        '
        Me.cmdcancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdcancel.ForeColor = System.Drawing.Color.Purple
        Me.cmdcancel.Location = New System.Drawing.Point(588, 123)
        Me.cmdcancel.Name = "cmdcancel"
        Me.cmdcancel.Size = New System.Drawing.Size(69, 25)
        Me.cmdcancel.TabIndex = 18
        Me.cmdcancel.Text = "Cancel"
        '
        'cmdaddgroup
        '
        Me.cmdaddgroup.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdaddgroup.ForeColor = System.Drawing.Color.Purple
        Me.cmdaddgroup.Location = New System.Drawing.Point(822, 30)
        Me.cmdaddgroup.Name = "cmdaddgroup"
        Me.cmdaddgroup.Size = New System.Drawing.Size(95, 23)
        Me.cmdaddgroup.TabIndex = 59
        Me.cmdaddgroup.Text = "Add Group"
        Me.cmdaddgroup.UseVisualStyleBackColor = True
        Me.cmdaddgroup.Visible = False
        '
        'txtnewgroup
        '
        Me.txtnewgroup.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtnewgroup.Location = New System.Drawing.Point(756, 10)
        Me.txtnewgroup.Name = "txtnewgroup"
        Me.txtnewgroup.Size = New System.Drawing.Size(136, 21)
        Me.txtnewgroup.TabIndex = 57
        Me.txtnewgroup.Visible = False
        '
        'cmdnewgroup
        '
        Me.cmdnewgroup.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdnewgroup.ForeColor = System.Drawing.Color.Purple
        Me.cmdnewgroup.Location = New System.Drawing.Point(655, 2)
        Me.cmdnewgroup.Name = "cmdnewgroup"
        Me.cmdnewgroup.Size = New System.Drawing.Size(95, 23)
        Me.cmdnewgroup.TabIndex = 56
        Me.cmdnewgroup.Text = "New Group"
        Me.cmdnewgroup.UseVisualStyleBackColor = True
        Me.cmdnewgroup.Visible = False
        '
        'cmdimport
        '
        Me.cmdimport.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdimport.ForeColor = System.Drawing.Color.Purple
        Me.cmdimport.Location = New System.Drawing.Point(655, 147)
        Me.cmdimport.Name = "cmdimport"
        Me.cmdimport.Size = New System.Drawing.Size(69, 23)
        Me.cmdimport.TabIndex = 19
        Me.cmdimport.Text = "Import"
        Me.cmdimport.UseVisualStyleBackColor = True
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'txtaccountid
        '
        Me.txtaccountid.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtaccountid.Location = New System.Drawing.Point(218, 81)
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
        Me.Label5.Location = New System.Drawing.Point(138, 81)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(74, 15)
        Me.Label5.TabIndex = 69
        Me.Label5.Text = "Account ID :"
        '
        'cmdsearch
        '
        Me.cmdsearch.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdsearch.ForeColor = System.Drawing.Color.Purple
        Me.cmdsearch.Location = New System.Drawing.Point(655, 99)
        Me.cmdsearch.Name = "cmdsearch"
        Me.cmdsearch.Size = New System.Drawing.Size(69, 25)
        Me.cmdsearch.TabIndex = 20
        Me.cmdsearch.Text = "Search"
        '
        'cmdsample
        '
        Me.cmdsample.BackgroundImage = My.Resources.Resources.excel1
        Me.cmdsample.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.cmdsample.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdsample.ForeColor = System.Drawing.Color.Brown
        Me.cmdsample.Location = New System.Drawing.Point(730, 137)
        Me.cmdsample.Name = "cmdsample"
        Me.cmdsample.Size = New System.Drawing.Size(79, 41)
        Me.cmdsample.TabIndex = 84
        Me.cmdsample.Text = "Sample"
        Me.cmdsample.UseVisualStyleBackColor = True
        '
        'cmdexport
        '
        Me.cmdexport.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdexport.ForeColor = System.Drawing.Color.Purple
        Me.cmdexport.Location = New System.Drawing.Point(155, 529)
        Me.cmdexport.Name = "cmdexport"
        Me.cmdexport.Size = New System.Drawing.Size(138, 24)
        Me.cmdexport.TabIndex = 22
        Me.cmdexport.Text = "Export To Excel"
        Me.cmdexport.UseVisualStyleBackColor = True
        '
        'frmClient
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.SeaShell
        Me.ClientSize = New System.Drawing.Size(848, 555)
        Me.Controls.Add(Me.cmdexport)
        Me.Controls.Add(Me.cmdsample)
        Me.Controls.Add(Me.cmdsearch)
        Me.Controls.Add(Me.txtaccountid)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.cmdimport)
        Me.Controls.Add(Me.cmdaddgroup)
        Me.Controls.Add(Me.txtnewgroup)
        Me.Controls.Add(Me.cmdnewgroup)
        Me.Controls.Add(Me.cmdcancel)
        Me.Controls.Add(Me.cmbcity)
        Me.Controls.Add(Me.lblcount)
        Me.Controls.Add(Me.cmdclose)
        Me.Controls.Add(Me.dgclient)
        Me.Controls.Add(Me.chkactive)
        Me.Controls.Add(Me.cmdadd)
        Me.Controls.Add(Me.cmddelete)
        Me.Controls.Add(Me.cmdedit)
        Me.Controls.Add(Me.cmdsave)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.cmbclitype)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cmbgroup)
        Me.Controls.Add(Me.label10)
        Me.Controls.Add(Me.label3)
        Me.Controls.Add(Me.txtmobileno)
        Me.Controls.Add(Me.label4)
        Me.Controls.Add(Me.txtcliname)
        Me.Controls.Add(Me.label1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmClient"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Client Management"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.dgclient, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents txtcliname As System.Windows.Forms.TextBox
    Private WithEvents label1 As System.Windows.Forms.Label
    Private WithEvents txtmobileno As System.Windows.Forms.TextBox
    Private WithEvents label4 As System.Windows.Forms.Label
    Private WithEvents label3 As System.Windows.Forms.Label
    Friend WithEvents dtpstart As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpend As System.Windows.Forms.DateTimePicker
    Private WithEvents cmbgroup As System.Windows.Forms.ComboBox
    Private WithEvents label10 As System.Windows.Forms.Label
    Friend WithEvents txtend As System.Windows.Forms.TextBox
    Friend WithEvents txtstart As System.Windows.Forms.TextBox
    Private WithEvents label7 As System.Windows.Forms.Label
    Private WithEvents label6 As System.Windows.Forms.Label
    Private WithEvents txtsmscredit As System.Windows.Forms.TextBox
    Private WithEvents label8 As System.Windows.Forms.Label
    Private WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmbclitype As System.Windows.Forms.ComboBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents cmdadd As System.Windows.Forms.Button
    Friend WithEvents cmddelete As System.Windows.Forms.Button
    Friend WithEvents cmdedit As System.Windows.Forms.Button
    Friend WithEvents cmdsave As System.Windows.Forms.Button
    Friend WithEvents chkactive As System.Windows.Forms.CheckBox
    Friend WithEvents cmdclose As System.Windows.Forms.Button
    Friend WithEvents dgclient As System.Windows.Forms.DataGrid
    Friend WithEvents lblcount As System.Windows.Forms.Label
    Private WithEvents cmbcity As System.Windows.Forms.ComboBox
    Friend WithEvents cmdcancel As System.Windows.Forms.Button
    Friend WithEvents cmdaddgroup As System.Windows.Forms.Button
    Friend WithEvents txtnewgroup As System.Windows.Forms.TextBox
    Friend WithEvents cmdnewgroup As System.Windows.Forms.Button
    Friend WithEvents cmdimport As System.Windows.Forms.Button
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Private WithEvents txtaccountid As System.Windows.Forms.TextBox
    Private WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cmdsearch As System.Windows.Forms.Button
    Friend WithEvents cmdsample As System.Windows.Forms.Button
    Friend WithEvents cmdexport As System.Windows.Forms.Button
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
End Class
