<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMissedClient2Group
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMissedClient2Group))
        Me.lblcnt = New System.Windows.Forms.Label
        Me.cmbmobile = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.cmdcancel = New System.Windows.Forms.Button
        Me.lblcount = New System.Windows.Forms.Label
        Me.cmdclose = New System.Windows.Forms.Button
        Me.dggroup = New System.Windows.Forms.DataGrid
        Me.cmdnew = New System.Windows.Forms.Button
        Me.cmdedit = New System.Windows.Forms.Button
        Me.cmbclient = New System.Windows.Forms.ComboBox
        Me.Label55 = New System.Windows.Forms.Label
        Me.cmdaddall = New System.Windows.Forms.Button
        Me.cmdadd = New System.Windows.Forms.Button
        Me.cmdremove = New System.Windows.Forms.Button
        Me.cmdremoveall = New System.Windows.Forms.Button
        Me.lstto = New System.Windows.Forms.ListBox
        Me.lstfrom = New System.Windows.Forms.ListBox
        Me.cmddelete = New System.Windows.Forms.Button
        Me.cmdsave = New System.Windows.Forms.Button
        CType(Me.dggroup, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblcnt
        '
        Me.lblcnt.AutoSize = True
        Me.lblcnt.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcnt.ForeColor = System.Drawing.Color.Purple
        Me.lblcnt.Location = New System.Drawing.Point(283, 42)
        Me.lblcnt.Name = "lblcnt"
        Me.lblcnt.Size = New System.Drawing.Size(24, 16)
        Me.lblcnt.TabIndex = 125
        Me.lblcnt.Text = "<>"
        '
        'cmbmobile
        '
        Me.cmbmobile.FormattingEnabled = True
        Me.cmbmobile.Location = New System.Drawing.Point(100, 31)
        Me.cmbmobile.Name = "cmbmobile"
        Me.cmbmobile.Size = New System.Drawing.Size(121, 21)
        Me.cmbmobile.TabIndex = 110
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Purple
        Me.Label1.Location = New System.Drawing.Point(30, 33)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(65, 15)
        Me.Label1.TabIndex = 124
        Me.Label1.Text = "Mobile No:"
        '
        'cmdcancel
        '
        Me.cmdcancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdcancel.ForeColor = System.Drawing.Color.Purple
        Me.cmdcancel.Location = New System.Drawing.Point(378, 171)
        Me.cmdcancel.Name = "cmdcancel"
        Me.cmdcancel.Size = New System.Drawing.Size(69, 25)
        Me.cmdcancel.TabIndex = 119
        Me.cmdcancel.Text = "Cancel"
        '
        'lblcount
        '
        Me.lblcount.AutoSize = True
        Me.lblcount.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcount.ForeColor = System.Drawing.Color.Purple
        Me.lblcount.Location = New System.Drawing.Point(340, 232)
        Me.lblcount.Name = "lblcount"
        Me.lblcount.Size = New System.Drawing.Size(24, 16)
        Me.lblcount.TabIndex = 123
        Me.lblcount.Text = "<>"
        '
        'cmdclose
        '
        Me.cmdclose.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdclose.ForeColor = System.Drawing.Color.Purple
        Me.cmdclose.Location = New System.Drawing.Point(206, 519)
        Me.cmdclose.Name = "cmdclose"
        Me.cmdclose.Size = New System.Drawing.Size(70, 24)
        Me.cmdclose.TabIndex = 121
        Me.cmdclose.Text = "Close"
        '
        'dggroup
        '
        Me.dggroup.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.dggroup.CaptionFont = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dggroup.DataMember = ""
        Me.dggroup.HeaderFont = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dggroup.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.dggroup.Location = New System.Drawing.Point(24, 251)
        Me.dggroup.Name = "dggroup"
        Me.dggroup.PreferredColumnWidth = 130
        Me.dggroup.ReadOnly = True
        Me.dggroup.RowHeaderWidth = 20
        Me.dggroup.Size = New System.Drawing.Size(436, 265)
        Me.dggroup.TabIndex = 120
        '
        'cmdnew
        '
        Me.cmdnew.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdnew.ForeColor = System.Drawing.Color.Purple
        Me.cmdnew.Location = New System.Drawing.Point(350, 61)
        Me.cmdnew.Name = "cmdnew"
        Me.cmdnew.Size = New System.Drawing.Size(59, 24)
        Me.cmdnew.TabIndex = 117
        Me.cmdnew.Text = "Add"
        '
        'cmdedit
        '
        Me.cmdedit.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdedit.ForeColor = System.Drawing.Color.Purple
        Me.cmdedit.Location = New System.Drawing.Point(350, 105)
        Me.cmdedit.Name = "cmdedit"
        Me.cmdedit.Size = New System.Drawing.Size(59, 24)
        Me.cmdedit.TabIndex = 118
        Me.cmdedit.Text = "Edit"
        '
        'cmbclient
        '
        Me.cmbclient.FormattingEnabled = True
        Me.cmbclient.Location = New System.Drawing.Point(100, 6)
        Me.cmbclient.Name = "cmbclient"
        Me.cmbclient.Size = New System.Drawing.Size(121, 21)
        Me.cmbclient.TabIndex = 109
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label55.ForeColor = System.Drawing.Color.Purple
        Me.Label55.Location = New System.Drawing.Point(17, 8)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(78, 15)
        Me.Label55.TabIndex = 122
        Me.Label55.Text = "Client Name:"
        '
        'cmdaddall
        '
        Me.cmdaddall.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdaddall.ForeColor = System.Drawing.Color.Purple
        Me.cmdaddall.Location = New System.Drawing.Point(157, 116)
        Me.cmdaddall.Name = "cmdaddall"
        Me.cmdaddall.Size = New System.Drawing.Size(33, 23)
        Me.cmdaddall.TabIndex = 113
        Me.cmdaddall.Text = ">>"
        Me.cmdaddall.UseVisualStyleBackColor = True
        '
        'cmdadd
        '
        Me.cmdadd.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdadd.ForeColor = System.Drawing.Color.Purple
        Me.cmdadd.Location = New System.Drawing.Point(157, 77)
        Me.cmdadd.Name = "cmdadd"
        Me.cmdadd.Size = New System.Drawing.Size(33, 23)
        Me.cmdadd.TabIndex = 112
        Me.cmdadd.Text = ">"
        Me.cmdadd.UseVisualStyleBackColor = True
        '
        'cmdremove
        '
        Me.cmdremove.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdremove.ForeColor = System.Drawing.Color.Purple
        Me.cmdremove.Location = New System.Drawing.Point(157, 160)
        Me.cmdremove.Name = "cmdremove"
        Me.cmdremove.Size = New System.Drawing.Size(33, 23)
        Me.cmdremove.TabIndex = 114
        Me.cmdremove.Text = "<"
        Me.cmdremove.UseVisualStyleBackColor = True
        '
        'cmdremoveall
        '
        Me.cmdremoveall.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdremoveall.ForeColor = System.Drawing.Color.Purple
        Me.cmdremoveall.Location = New System.Drawing.Point(157, 206)
        Me.cmdremoveall.Name = "cmdremoveall"
        Me.cmdremoveall.Size = New System.Drawing.Size(33, 23)
        Me.cmdremoveall.TabIndex = 115
        Me.cmdremoveall.Text = "<<"
        Me.cmdremoveall.UseVisualStyleBackColor = True
        '
        'lstto
        '
        Me.lstto.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstto.FormattingEnabled = True
        Me.lstto.ItemHeight = 15
        Me.lstto.Location = New System.Drawing.Point(206, 61)
        Me.lstto.Name = "lstto"
        Me.lstto.SelectionMode = System.Windows.Forms.SelectionMode.MultiSimple
        Me.lstto.Size = New System.Drawing.Size(127, 184)
        Me.lstto.TabIndex = 116
        '
        'lstfrom
        '
        Me.lstfrom.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstfrom.FormattingEnabled = True
        Me.lstfrom.ItemHeight = 15
        Me.lstfrom.Location = New System.Drawing.Point(15, 61)
        Me.lstfrom.Name = "lstfrom"
        Me.lstfrom.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lstfrom.SelectionMode = System.Windows.Forms.SelectionMode.MultiSimple
        Me.lstfrom.Size = New System.Drawing.Size(127, 184)
        Me.lstfrom.TabIndex = 111
        '
        'cmddelete
        '
        Me.cmddelete.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmddelete.ForeColor = System.Drawing.Color.Purple
        Me.cmddelete.Location = New System.Drawing.Point(407, 127)
        Me.cmddelete.Name = "cmddelete"
        Me.cmddelete.Size = New System.Drawing.Size(63, 24)
        Me.cmddelete.TabIndex = 127
        Me.cmddelete.Text = "Delete"
        '
        'cmdsave
        '
        Me.cmdsave.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdsave.ForeColor = System.Drawing.Color.Purple
        Me.cmdsave.Location = New System.Drawing.Point(407, 84)
        Me.cmdsave.Name = "cmdsave"
        Me.cmdsave.Size = New System.Drawing.Size(59, 24)
        Me.cmdsave.TabIndex = 126
        Me.cmdsave.Text = "Save"
        '
        'frmMissedClient2Group
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.SeaShell
        Me.ClientSize = New System.Drawing.Size(474, 548)
        Me.Controls.Add(Me.cmddelete)
        Me.Controls.Add(Me.cmdsave)
        Me.Controls.Add(Me.lblcnt)
        Me.Controls.Add(Me.cmbmobile)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cmdcancel)
        Me.Controls.Add(Me.lblcount)
        Me.Controls.Add(Me.cmdclose)
        Me.Controls.Add(Me.dggroup)
        Me.Controls.Add(Me.cmdnew)
        Me.Controls.Add(Me.cmdedit)
        Me.Controls.Add(Me.cmbclient)
        Me.Controls.Add(Me.Label55)
        Me.Controls.Add(Me.cmdaddall)
        Me.Controls.Add(Me.cmdadd)
        Me.Controls.Add(Me.cmdremove)
        Me.Controls.Add(Me.cmdremoveall)
        Me.Controls.Add(Me.lstto)
        Me.Controls.Add(Me.lstfrom)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmMissedClient2Group"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Missed Client To Groups"
        CType(Me.dggroup, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblcnt As System.Windows.Forms.Label
    Friend WithEvents cmbmobile As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmdcancel As System.Windows.Forms.Button
    Friend WithEvents lblcount As System.Windows.Forms.Label
    Friend WithEvents cmdclose As System.Windows.Forms.Button
    Friend WithEvents dggroup As System.Windows.Forms.DataGrid
    Friend WithEvents cmdnew As System.Windows.Forms.Button
    Friend WithEvents cmdedit As System.Windows.Forms.Button
    Friend WithEvents cmbclient As System.Windows.Forms.ComboBox
    Friend WithEvents Label55 As System.Windows.Forms.Label
    Friend WithEvents cmdaddall As System.Windows.Forms.Button
    Friend WithEvents cmdadd As System.Windows.Forms.Button
    Friend WithEvents cmdremove As System.Windows.Forms.Button
    Friend WithEvents cmdremoveall As System.Windows.Forms.Button
    Friend WithEvents lstto As System.Windows.Forms.ListBox
    Friend WithEvents lstfrom As System.Windows.Forms.ListBox
    Friend WithEvents cmddelete As System.Windows.Forms.Button
    Friend WithEvents cmdsave As System.Windows.Forms.Button
End Class
