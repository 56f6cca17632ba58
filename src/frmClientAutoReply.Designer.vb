<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmClientAutoReply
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmClientAutoReply))
        Me.label1 = New System.Windows.Forms.Label
        Me.txtcliname = New System.Windows.Forms.TextBox
        Me.label3 = New System.Windows.Forms.Label
        Me.cmbcity = New System.Windows.Forms.ComboBox
        Me.label4 = New System.Windows.Forms.Label
        Me.txtmobileno = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtaccountid = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.cmbclitype = New System.Windows.Forms.ComboBox
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.label6 = New System.Windows.Forms.Label
        Me.txtstart = New System.Windows.Forms.TextBox
        Me.dtpstart = New System.Windows.Forms.DateTimePicker
        Me.label7 = New System.Windows.Forms.Label
        Me.txtend = New System.Windows.Forms.TextBox
        Me.dtpend = New System.Windows.Forms.DateTimePicker
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.label8 = New System.Windows.Forms.Label
        Me.txtsmscredit = New System.Windows.Forms.TextBox
        Me.chkactive = New System.Windows.Forms.CheckBox
        Me.cmdadd = New System.Windows.Forms.Button
        Me.cmdedit = New System.Windows.Forms.Button
        Me.cmdsave = New System.Windows.Forms.Button
        Me.cmddelete = New System.Windows.Forms.Button
        Me.cmdcancel = New System.Windows.Forms.Button
        Me.lblcount = New System.Windows.Forms.Label
        Me.dgclient = New System.Windows.Forms.DataGrid
        Me.cmdclose = New System.Windows.Forms.Button
        CType(Me.dgclient, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'label1
        '
        Me.label1.AutoSize = True
        Me.label1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label1.ForeColor = System.Drawing.Color.Purple
        Me.label1.Location = New System.Drawing.Point(131, 10)
        Me.label1.Name = "label1"
        Me.label1.Size = New System.Drawing.Size(81, 15)
        Me.label1.Text = "Client Name :"
        '
        'txtcliname
        '
        Me.txtcliname.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtcliname.Location = New System.Drawing.Point(218, 10)
        Me.txtcliname.Name = "txtcliname"
        Me.txtcliname.Size = New System.Drawing.Size(200, 21)
        Me.txtcliname.TabIndex = 0
        '
        'label3
        '
        Me.label3.AutoSize = True
        Me.label3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label3.ForeColor = System.Drawing.Color.Purple
        Me.label3.Location = New System.Drawing.Point(178, 35)
        Me.label3.Name = "label3"
        Me.label3.Size = New System.Drawing.Size(34, 15)
        Me.label3.Text = "City :"
        '
        'cmbcity
        '
        Me.cmbcity.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbcity.Location = New System.Drawing.Point(218, 33)
        Me.cmbcity.Name = "cmbcity"
        Me.cmbcity.Size = New System.Drawing.Size(130, 23)
        Me.cmbcity.TabIndex = 1
        '
        'label4
        '
        Me.label4.AutoSize = True
        Me.label4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label4.ForeColor = System.Drawing.Color.Purple
        Me.label4.Location = New System.Drawing.Point(144, 60)
        Me.label4.Name = "label4"
        Me.label4.Size = New System.Drawing.Size(68, 15)
        Me.label4.Text = "Mobile No :"
        '
        'txtmobileno
        '
        Me.txtmobileno.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtmobileno.Location = New System.Drawing.Point(218, 58)
        Me.txtmobileno.Name = "txtmobileno"
        Me.txtmobileno.Size = New System.Drawing.Size(130, 21)
        Me.txtmobileno.TabIndex = 2
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Purple
        Me.Label5.Location = New System.Drawing.Point(137, 84)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(75, 15)
        Me.Label5.Text = "Account ID :"
        '
        'txtaccountid
        '
        Me.txtaccountid.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtaccountid.Location = New System.Drawing.Point(218, 81)
        Me.txtaccountid.Name = "txtaccountid"
        Me.txtaccountid.Size = New System.Drawing.Size(130, 21)
        Me.txtaccountid.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Purple
        Me.Label2.Location = New System.Drawing.Point(137, 107)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(75, 15)
        Me.Label2.Text = "Client  Type:"
        '
        'cmbclitype
        '
        Me.cmbclitype.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbclitype.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbclitype.Items.AddRange(New Object() {"According To Date", "According To Credit"})
        Me.cmbclitype.Location = New System.Drawing.Point(218, 104)
        Me.cmbclitype.Name = "cmbclitype"
        Me.cmbclitype.Size = New System.Drawing.Size(200, 23)
        Me.cmbclitype.TabIndex = 4
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.label6)
        Me.Panel1.Controls.Add(Me.txtstart)
        Me.Panel1.Controls.Add(Me.dtpstart)
        Me.Panel1.Controls.Add(Me.label7)
        Me.Panel1.Controls.Add(Me.txtend)
        Me.Panel1.Controls.Add(Me.dtpend)
        Me.Panel1.Location = New System.Drawing.Point(132, 128)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(243, 50)
        Me.Panel1.TabIndex = 5
        '
        'label6
        '
        Me.label6.AutoSize = True
        Me.label6.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label6.ForeColor = System.Drawing.Color.Purple
        Me.label6.Location = New System.Drawing.Point(13, 6)
        Me.label6.Name = "label6"
        Me.label6.Size = New System.Drawing.Size(67, 15)
        Me.label6.Text = "Start Date:"
        '
        'txtstart
        '
        Me.txtstart.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtstart.Location = New System.Drawing.Point(86, 3)
        Me.txtstart.Name = "txtstart"
        Me.txtstart.Size = New System.Drawing.Size(111, 21)
        Me.txtstart.TabIndex = 6
        '
        'dtpstart
        '
        Me.dtpstart.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpstart.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpstart.Location = New System.Drawing.Point(197, 3)
        Me.dtpstart.Name = "dtpstart"
        Me.dtpstart.Size = New System.Drawing.Size(22, 21)
        Me.dtpstart.TabIndex = 7
        '
        'label7
        '
        Me.label7.AutoSize = True
        Me.label7.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label7.ForeColor = System.Drawing.Color.Purple
        Me.label7.Location = New System.Drawing.Point(20, 30)
        Me.label7.Name = "label7"
        Me.label7.Size = New System.Drawing.Size(60, 15)
        Me.label7.Text = "End Date:"
        '
        'txtend
        '
        Me.txtend.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtend.Location = New System.Drawing.Point(86, 27)
        Me.txtend.Name = "txtend"
        Me.txtend.Size = New System.Drawing.Size(111, 21)
        Me.txtend.TabIndex = 8
        '
        'dtpend
        '
        Me.dtpend.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpend.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpend.Location = New System.Drawing.Point(197, 27)
        Me.dtpend.Name = "dtpend"
        Me.dtpend.Size = New System.Drawing.Size(22, 21)
        Me.dtpend.TabIndex = 9
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.label8)
        Me.Panel2.Controls.Add(Me.txtsmscredit)
        Me.Panel2.Location = New System.Drawing.Point(132, 128)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(243, 50)
        Me.Panel2.TabIndex = 10
        '
        'label8
        '
        Me.label8.AutoSize = True
        Me.label8.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label8.ForeColor = System.Drawing.Color.Purple
        Me.label8.Location = New System.Drawing.Point(4, 17)
        Me.label8.Name = "label8"
        Me.label8.Size = New System.Drawing.Size(76, 15)
        Me.label8.Text = "SMS Credit :"
        '
        'txtsmscredit
        '
        Me.txtsmscredit.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtsmscredit.Location = New System.Drawing.Point(86, 15)
        Me.txtsmscredit.Name = "txtsmscredit"
        Me.txtsmscredit.Size = New System.Drawing.Size(129, 21)
        Me.txtsmscredit.Tag = "number"
        Me.txtsmscredit.TabIndex = 11
        '
        'chkactive
        '
        Me.chkactive.AutoSize = True
        Me.chkactive.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkactive.ForeColor = System.Drawing.Color.Purple
        Me.chkactive.Location = New System.Drawing.Point(218, 181)
        Me.chkactive.Name = "chkactive"
        Me.chkactive.Size = New System.Drawing.Size(72, 19)
        Me.chkactive.TabIndex = 12
        Me.chkactive.Text = "Active"
        Me.chkactive.UseVisualStyleBackColor = True
        '
        'cmdadd
        '
        Me.cmdadd.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdadd.ForeColor = System.Drawing.Color.Purple
        Me.cmdadd.Location = New System.Drawing.Point(497, 10)
        Me.cmdadd.Name = "cmdadd"
        Me.cmdadd.Size = New System.Drawing.Size(69, 25)
        Me.cmdadd.TabIndex = 13
        Me.cmdadd.Text = "Add"
        '
        'cmdedit
        '
        Me.cmdedit.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdedit.ForeColor = System.Drawing.Color.Purple
        Me.cmdedit.Location = New System.Drawing.Point(497, 40)
        Me.cmdedit.Name = "cmdedit"
        Me.cmdedit.Size = New System.Drawing.Size(69, 25)
        Me.cmdedit.TabIndex = 14
        Me.cmdedit.Text = "Edit"
        '
        'cmdsave
        '
        Me.cmdsave.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdsave.ForeColor = System.Drawing.Color.Purple
        Me.cmdsave.Location = New System.Drawing.Point(572, 10)
        Me.cmdsave.Name = "cmdsave"
        Me.cmdsave.Size = New System.Drawing.Size(69, 25)
        Me.cmdsave.TabIndex = 15
        Me.cmdsave.Text = "Save"
        '
        'cmddelete
        '
        Me.cmddelete.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmddelete.ForeColor = System.Drawing.Color.Purple
        Me.cmddelete.Location = New System.Drawing.Point(497, 70)
        Me.cmddelete.Name = "cmddelete"
        Me.cmddelete.Size = New System.Drawing.Size(69, 25)
        Me.cmddelete.TabIndex = 16
        Me.cmddelete.Text = "Delete"
        '
        'cmdcancel
        '
        Me.cmdcancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdcancel.ForeColor = System.Drawing.Color.Purple
        Me.cmdcancel.Location = New System.Drawing.Point(572, 40)
        Me.cmdcancel.Name = "cmdcancel"
        Me.cmdcancel.Size = New System.Drawing.Size(69, 25)
        Me.cmdcancel.TabIndex = 17
        Me.cmdcancel.Text = "Cancel"
        '
        'lblcount
        '
        Me.lblcount.AutoSize = True
        Me.lblcount.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcount.ForeColor = System.Drawing.Color.Purple
        Me.lblcount.Location = New System.Drawing.Point(568, 185)
        Me.lblcount.Name = "lblcount"
        Me.lblcount.Size = New System.Drawing.Size(24, 16)
        Me.lblcount.Text = "<>"
        '
        'dgclient
        '
        Me.dgclient.CaptionFont = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgclient.DataMember = ""
        Me.dgclient.HeaderFont = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgclient.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.dgclient.PreferredColumnWidth = 90
        Me.dgclient.ReadOnly = True
        Me.dgclient.RowHeaderWidth = 20
        Me.dgclient.Location = New System.Drawing.Point(8, 204)
        Me.dgclient.Name = "dgclient"
        Me.dgclient.Size = New System.Drawing.Size(644, 322)
        Me.dgclient.TabIndex = 18
        '
        'cmdclose
        '
        Me.cmdclose.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdclose.ForeColor = System.Drawing.Color.Purple
        Me.cmdclose.Location = New System.Drawing.Point(295, 530)
        Me.cmdclose.Name = "cmdclose"
        Me.cmdclose.Size = New System.Drawing.Size(70, 24)
        Me.cmdclose.TabIndex = 19
        Me.cmdclose.Text = "Close"
        '
        'frmClientAutoReply
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.SeaShell
        Me.ClientSize = New System.Drawing.Size(660, 560)
        Me.Controls.Add(Me.label1)
        Me.Controls.Add(Me.txtcliname)
        Me.Controls.Add(Me.label3)
        Me.Controls.Add(Me.cmbcity)
        Me.Controls.Add(Me.label4)
        Me.Controls.Add(Me.txtmobileno)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtaccountid)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cmbclitype)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.chkactive)
        Me.Controls.Add(Me.cmdadd)
        Me.Controls.Add(Me.cmdedit)
        Me.Controls.Add(Me.cmdsave)
        Me.Controls.Add(Me.cmddelete)
        Me.Controls.Add(Me.cmdcancel)
        Me.Controls.Add(Me.lblcount)
        Me.Controls.Add(Me.dgclient)
        Me.Controls.Add(Me.cmdclose)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmClientAutoReply"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Client Management Auto Reply"
        CType(Me.dgclient, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents label1 As System.Windows.Forms.Label
    Friend WithEvents txtcliname As System.Windows.Forms.TextBox
    Private WithEvents label3 As System.Windows.Forms.Label
    Friend WithEvents cmbcity As System.Windows.Forms.ComboBox
    Private WithEvents label4 As System.Windows.Forms.Label
    Friend WithEvents txtmobileno As System.Windows.Forms.TextBox
    Private WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtaccountid As System.Windows.Forms.TextBox
    Private WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmbclitype As System.Windows.Forms.ComboBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Private WithEvents label6 As System.Windows.Forms.Label
    Friend WithEvents txtstart As System.Windows.Forms.TextBox
    Friend WithEvents dtpstart As System.Windows.Forms.DateTimePicker
    Private WithEvents label7 As System.Windows.Forms.Label
    Friend WithEvents txtend As System.Windows.Forms.TextBox
    Friend WithEvents dtpend As System.Windows.Forms.DateTimePicker
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Private WithEvents label8 As System.Windows.Forms.Label
    Friend WithEvents txtsmscredit As System.Windows.Forms.TextBox
    Friend WithEvents chkactive As System.Windows.Forms.CheckBox
    Friend WithEvents cmdadd As System.Windows.Forms.Button
    Friend WithEvents cmdedit As System.Windows.Forms.Button
    Friend WithEvents cmdsave As System.Windows.Forms.Button
    Friend WithEvents cmddelete As System.Windows.Forms.Button
    Friend WithEvents cmdcancel As System.Windows.Forms.Button
    Friend WithEvents lblcount As System.Windows.Forms.Label
    Friend WithEvents dgclient As System.Windows.Forms.DataGrid
    Friend WithEvents cmdclose As System.Windows.Forms.Button
End Class
