<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmClientScript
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmClientScript))
        Me.Label5 = New System.Windows.Forms.Label
        Me.cmbclient = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.lstfrom = New System.Windows.Forms.ListBox
        Me.cmdadd = New System.Windows.Forms.Button
        Me.cmdaddall = New System.Windows.Forms.Button
        Me.cmdremove = New System.Windows.Forms.Button
        Me.cmdremoveall = New System.Windows.Forms.Button
        Me.lstto = New System.Windows.Forms.ListBox
        Me.cmdup = New System.Windows.Forms.Button
        Me.cmddown = New System.Windows.Forms.Button
        Me.cmdnew = New System.Windows.Forms.Button
        Me.cmdedit = New System.Windows.Forms.Button
        Me.cmdsave = New System.Windows.Forms.Button
        Me.cmddelete = New System.Windows.Forms.Button
        Me.cmdcancel = New System.Windows.Forms.Button
        Me.lblcount = New System.Windows.Forms.Label
        Me.dgcliscript = New System.Windows.Forms.DataGrid
        Me.cmdclose = New System.Windows.Forms.Button
        CType(Me.dgcliscript, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Purple
        Me.Label5.Location = New System.Drawing.Point(20, 10)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(80, 15)
        Me.Label5.Text = "Client Name:"
        '
        'cmbclient
        '
        Me.cmbclient.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbclient.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbclient.Location = New System.Drawing.Point(104, 8)
        Me.cmbclient.Name = "cmbclient"
        Me.cmbclient.Size = New System.Drawing.Size(155, 23)
        Me.cmbclient.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Purple
        Me.Label2.Location = New System.Drawing.Point(20, 32)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(54, 15)
        Me.Label2.Text = "Scripts :"
        '
        'lstfrom
        '
        Me.lstfrom.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstfrom.ItemHeight = 15
        Me.lstfrom.SelectionMode = System.Windows.Forms.SelectionMode.MultiSimple
        Me.lstfrom.Location = New System.Drawing.Point(20, 50)
        Me.lstfrom.Name = "lstfrom"
        Me.lstfrom.Size = New System.Drawing.Size(148, 169)
        Me.lstfrom.TabIndex = 1
        '
        'cmdadd
        '
        Me.cmdadd.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdadd.ForeColor = System.Drawing.Color.Purple
        Me.cmdadd.Location = New System.Drawing.Point(174, 58)
        Me.cmdadd.Name = "cmdadd"
        Me.cmdadd.Size = New System.Drawing.Size(33, 23)
        Me.cmdadd.TabIndex = 2
        Me.cmdadd.Text = ">"
        '
        'cmdaddall
        '
        Me.cmdaddall.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdaddall.ForeColor = System.Drawing.Color.Purple
        Me.cmdaddall.Location = New System.Drawing.Point(174, 97)
        Me.cmdaddall.Name = "cmdaddall"
        Me.cmdaddall.Size = New System.Drawing.Size(33, 23)
        Me.cmdaddall.TabIndex = 3
        Me.cmdaddall.Text = ">>"
        '
        'cmdremove
        '
        Me.cmdremove.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdremove.ForeColor = System.Drawing.Color.Purple
        Me.cmdremove.Location = New System.Drawing.Point(174, 141)
        Me.cmdremove.Name = "cmdremove"
        Me.cmdremove.Size = New System.Drawing.Size(33, 23)
        Me.cmdremove.TabIndex = 4
        Me.cmdremove.Text = "<"
        '
        'cmdremoveall
        '
        Me.cmdremoveall.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdremoveall.ForeColor = System.Drawing.Color.Purple
        Me.cmdremoveall.Location = New System.Drawing.Point(174, 187)
        Me.cmdremoveall.Name = "cmdremoveall"
        Me.cmdremoveall.Size = New System.Drawing.Size(33, 23)
        Me.cmdremoveall.TabIndex = 5
        Me.cmdremoveall.Text = "<<"
        '
        'lstto
        '
        Me.lstto.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstto.ItemHeight = 15
        Me.lstto.Location = New System.Drawing.Point(214, 50)
        Me.lstto.Name = "lstto"
        Me.lstto.Size = New System.Drawing.Size(148, 169)
        Me.lstto.TabIndex = 6
        '
        'cmdup
        '
        Me.cmdup.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdup.ForeColor = System.Drawing.Color.Purple
        Me.cmdup.Location = New System.Drawing.Point(368, 99)
        Me.cmdup.Name = "cmdup"
        Me.cmdup.Size = New System.Drawing.Size(74, 21)
        Me.cmdup.TabIndex = 7
        Me.cmdup.Text = "Move Up"
        '
        'cmddown
        '
        Me.cmddown.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmddown.ForeColor = System.Drawing.Color.Purple
        Me.cmddown.Location = New System.Drawing.Point(368, 126)
        Me.cmddown.Name = "cmddown"
        Me.cmddown.Size = New System.Drawing.Size(74, 21)
        Me.cmddown.TabIndex = 8
        Me.cmddown.Text = "Move Down"
        '
        'cmdnew
        '
        Me.cmdnew.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdnew.ForeColor = System.Drawing.Color.Purple
        Me.cmdnew.Location = New System.Drawing.Point(12, 224)
        Me.cmdnew.Name = "cmdnew"
        Me.cmdnew.Size = New System.Drawing.Size(58, 25)
        Me.cmdnew.TabIndex = 9
        Me.cmdnew.Text = "Add"
        '
        'cmdedit
        '
        Me.cmdedit.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdedit.ForeColor = System.Drawing.Color.Purple
        Me.cmdedit.Location = New System.Drawing.Point(76, 224)
        Me.cmdedit.Name = "cmdedit"
        Me.cmdedit.Size = New System.Drawing.Size(69, 25)
        Me.cmdedit.TabIndex = 10
        Me.cmdedit.Text = "Edit"
        '
        'cmdsave
        '
        Me.cmdsave.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdsave.ForeColor = System.Drawing.Color.Purple
        Me.cmdsave.Location = New System.Drawing.Point(151, 224)
        Me.cmdsave.Name = "cmdsave"
        Me.cmdsave.Size = New System.Drawing.Size(69, 25)
        Me.cmdsave.TabIndex = 11
        Me.cmdsave.Text = "Save"
        '
        'cmddelete
        '
        Me.cmddelete.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmddelete.ForeColor = System.Drawing.Color.Purple
        Me.cmddelete.Location = New System.Drawing.Point(226, 224)
        Me.cmddelete.Name = "cmddelete"
        Me.cmddelete.Size = New System.Drawing.Size(69, 25)
        Me.cmddelete.TabIndex = 12
        Me.cmddelete.Text = "Delete"
        '
        'cmdcancel
        '
        Me.cmdcancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdcancel.ForeColor = System.Drawing.Color.Purple
        Me.cmdcancel.Location = New System.Drawing.Point(301, 224)
        Me.cmdcancel.Name = "cmdcancel"
        Me.cmdcancel.Size = New System.Drawing.Size(69, 25)
        Me.cmdcancel.TabIndex = 13
        Me.cmdcancel.Text = "Cancel"
        '
        'lblcount
        '
        Me.lblcount.AutoSize = True
        Me.lblcount.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcount.ForeColor = System.Drawing.Color.Purple
        Me.lblcount.Location = New System.Drawing.Point(283, 254)
        Me.lblcount.Name = "lblcount"
        Me.lblcount.Size = New System.Drawing.Size(24, 16)
        Me.lblcount.Text = "<>"
        '
        'dgcliscript
        '
        Me.dgcliscript.CaptionFont = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgcliscript.DataMember = ""
        Me.dgcliscript.HeaderFont = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgcliscript.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.dgcliscript.PreferredColumnWidth = 120
        Me.dgcliscript.ReadOnly = True
        Me.dgcliscript.RowHeaderWidth = 20
        Me.dgcliscript.Location = New System.Drawing.Point(20, 273)
        Me.dgcliscript.Name = "dgcliscript"
        Me.dgcliscript.Size = New System.Drawing.Size(405, 228)
        Me.dgcliscript.TabIndex = 14
        '
        'cmdclose
        '
        Me.cmdclose.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdclose.ForeColor = System.Drawing.Color.Purple
        Me.cmdclose.Location = New System.Drawing.Point(189, 505)
        Me.cmdclose.Name = "cmdclose"
        Me.cmdclose.Size = New System.Drawing.Size(70, 25)
        Me.cmdclose.TabIndex = 15
        Me.cmdclose.Text = "Close"
        '
        'frmClientScript
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.SeaShell
        Me.ClientSize = New System.Drawing.Size(445, 535)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.cmbclient)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lstfrom)
        Me.Controls.Add(Me.cmdadd)
        Me.Controls.Add(Me.cmdaddall)
        Me.Controls.Add(Me.cmdremove)
        Me.Controls.Add(Me.cmdremoveall)
        Me.Controls.Add(Me.lstto)
        Me.Controls.Add(Me.cmdup)
        Me.Controls.Add(Me.cmddown)
        Me.Controls.Add(Me.cmdnew)
        Me.Controls.Add(Me.cmdedit)
        Me.Controls.Add(Me.cmdsave)
        Me.Controls.Add(Me.cmddelete)
        Me.Controls.Add(Me.cmdcancel)
        Me.Controls.Add(Me.lblcount)
        Me.Controls.Add(Me.dgcliscript)
        Me.Controls.Add(Me.cmdclose)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmClientScript"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Client Script Entry"
        CType(Me.dgcliscript, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cmbclient As System.Windows.Forms.ComboBox
    Private WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lstfrom As System.Windows.Forms.ListBox
    Friend WithEvents cmdadd As System.Windows.Forms.Button
    Friend WithEvents cmdaddall As System.Windows.Forms.Button
    Friend WithEvents cmdremove As System.Windows.Forms.Button
    Friend WithEvents cmdremoveall As System.Windows.Forms.Button
    Friend WithEvents lstto As System.Windows.Forms.ListBox
    Friend WithEvents cmdup As System.Windows.Forms.Button
    Friend WithEvents cmddown As System.Windows.Forms.Button
    Friend WithEvents cmdnew As System.Windows.Forms.Button
    Friend WithEvents cmdedit As System.Windows.Forms.Button
    Friend WithEvents cmdsave As System.Windows.Forms.Button
    Friend WithEvents cmddelete As System.Windows.Forms.Button
    Friend WithEvents cmdcancel As System.Windows.Forms.Button
    Friend WithEvents lblcount As System.Windows.Forms.Label
    Friend WithEvents dgcliscript As System.Windows.Forms.DataGrid
    Friend WithEvents cmdclose As System.Windows.Forms.Button
End Class
