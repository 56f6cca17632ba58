<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmScript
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmScript))
        Me.cmdadd = New System.Windows.Forms.Button
        Me.cmddelete = New System.Windows.Forms.Button
        Me.cmdedit = New System.Windows.Forms.Button
        Me.cmdsave = New System.Windows.Forms.Button
        Me.lblcount = New System.Windows.Forms.Label
        Me.chkactive = New System.Windows.Forms.CheckBox
        Me.cmdclose = New System.Windows.Forms.Button
        Me.dgscript = New System.Windows.Forms.DataGrid
        Me.txtshort = New System.Windows.Forms.TextBox
        Me.label4 = New System.Windows.Forms.Label
        Me.txtscript = New System.Windows.Forms.TextBox
        Me.label1 = New System.Windows.Forms.Label
        Me.cmdcancel = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.rdocommodity = New System.Windows.Forms.RadioButton
        Me.rdostock = New System.Windows.Forms.RadioButton
        Me.cmdimport = New System.Windows.Forms.Button
        Me.cmdsample = New System.Windows.Forms.Button
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        CType(Me.dgscript, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdadd
        '
        Me.cmdadd.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdadd.ForeColor = System.Drawing.Color.Purple
        Me.cmdadd.Location = New System.Drawing.Point(235, 26)
        Me.cmdadd.Name = "cmdadd"
        Me.cmdadd.Size = New System.Drawing.Size(58, 24)
        Me.cmdadd.TabIndex = 6
        Me.cmdadd.Text = "Add"
        '
        'cmddelete
        '
        Me.cmddelete.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmddelete.ForeColor = System.Drawing.Color.Purple
        Me.cmddelete.Location = New System.Drawing.Point(292, 50)
        Me.cmddelete.Name = "cmddelete"
        Me.cmddelete.Size = New System.Drawing.Size(69, 24)
        Me.cmddelete.TabIndex = 9
        Me.cmddelete.Text = "Delete"
        '
        'cmdedit
        '
        Me.cmdedit.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdedit.ForeColor = System.Drawing.Color.Purple
        Me.cmdedit.Location = New System.Drawing.Point(292, 3)
        Me.cmdedit.Name = "cmdedit"
        Me.cmdedit.Size = New System.Drawing.Size(69, 24)
        Me.cmdedit.TabIndex = 7
        Me.cmdedit.Text = "Edit"
        '
        'cmdsave
        '
        Me.cmdsave.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdsave.ForeColor = System.Drawing.Color.Purple
        Me.cmdsave.Location = New System.Drawing.Point(359, 27)
        Me.cmdsave.Name = "cmdsave"
        Me.cmdsave.Size = New System.Drawing.Size(58, 23)
        Me.cmdsave.TabIndex = 8
        Me.cmdsave.Text = "Save"
        '
        'lblcount
        '
        Me.lblcount.AutoSize = True
        Me.lblcount.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcount.ForeColor = System.Drawing.Color.Purple
        Me.lblcount.Location = New System.Drawing.Point(254, 129)
        Me.lblcount.Name = "lblcount"
        Me.lblcount.Size = New System.Drawing.Size(24, 16)
        Me.lblcount.TabIndex = 81
        Me.lblcount.Text = "<>"
        '
        'chkactive
        '
        Me.chkactive.AutoSize = True
        Me.chkactive.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkactive.ForeColor = System.Drawing.Color.Purple
        Me.chkactive.Location = New System.Drawing.Point(92, 100)
        Me.chkactive.Name = "chkactive"
        Me.chkactive.Size = New System.Drawing.Size(61, 19)
        Me.chkactive.TabIndex = 5
        Me.chkactive.Text = "Active"
        Me.chkactive.UseVisualStyleBackColor = True
        '
        'cmdclose
        '
        Me.cmdclose.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdclose.ForeColor = System.Drawing.Color.Purple
        Me.cmdclose.Location = New System.Drawing.Point(192, 498)
        Me.cmdclose.Name = "cmdclose"
        Me.cmdclose.Size = New System.Drawing.Size(70, 25)
        Me.cmdclose.TabIndex = 12
        Me.cmdclose.Text = "Close"
        '
        'dgscript
        '
        Me.dgscript.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.dgscript.CaptionFont = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgscript.DataMember = ""
        Me.dgscript.HeaderFont = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgscript.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.dgscript.Location = New System.Drawing.Point(21, 148)
        Me.dgscript.Name = "dgscript"
        Me.dgscript.PreferredColumnWidth = 98
        Me.dgscript.ReadOnly = True
        Me.dgscript.RowHeaderWidth = 20
        Me.dgscript.Size = New System.Drawing.Size(415, 344)
        Me.dgscript.TabIndex = 11
        '
        'txtshort
        '
        Me.txtshort.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtshort.Location = New System.Drawing.Point(92, 74)
        Me.txtshort.Name = "txtshort"
        Me.txtshort.Size = New System.Drawing.Size(61, 21)
        Me.txtshort.TabIndex = 4
        '
        'label4
        '
        Me.label4.AutoSize = True
        Me.label4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label4.ForeColor = System.Drawing.Color.Purple
        Me.label4.Location = New System.Drawing.Point(12, 76)
        Me.label4.Name = "label4"
        Me.label4.Size = New System.Drawing.Size(77, 15)
        Me.label4.TabIndex = 79
        Me.label4.Text = "Short Name:"
        '
        'txtscript
        '
        Me.txtscript.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtscript.Location = New System.Drawing.Point(92, 50)
        Me.txtscript.Name = "txtscript"
        Me.txtscript.Size = New System.Drawing.Size(136, 21)
        Me.txtscript.TabIndex = 3
        '
        'label1
        '
        Me.label1.AutoSize = True
        Me.label1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label1.ForeColor = System.Drawing.Color.Purple
        Me.label1.Location = New System.Drawing.Point(11, 50)
        Me.label1.Name = "label1"
        Me.label1.Size = New System.Drawing.Size(80, 15)
        Me.label1.TabIndex = 78
        Me.label1.Text = "Script Name:"
        '
        'cmdcancel
        '
        Me.cmdcancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdcancel.ForeColor = System.Drawing.Color.Purple
        Me.cmdcancel.Location = New System.Drawing.Point(224, 74)
        Me.cmdcancel.Name = "cmdcancel"
        Me.cmdcancel.Size = New System.Drawing.Size(69, 25)
        Me.cmdcancel.TabIndex = 10
        Me.cmdcancel.Text = "Cancel"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.rdocommodity)
        Me.GroupBox1.Controls.Add(Me.rdostock)
        Me.GroupBox1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(15, 4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(191, 43)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Script Type"
        '
        'rdocommodity
        '
        Me.rdocommodity.AutoSize = True
        Me.rdocommodity.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdocommodity.ForeColor = System.Drawing.Color.Purple
        Me.rdocommodity.Location = New System.Drawing.Point(87, 18)
        Me.rdocommodity.Name = "rdocommodity"
        Me.rdocommodity.Size = New System.Drawing.Size(89, 19)
        Me.rdocommodity.TabIndex = 2
        Me.rdocommodity.TabStop = True
        Me.rdocommodity.Text = "Commodity"
        Me.rdocommodity.UseVisualStyleBackColor = True
        '
        'rdostock
        '
        Me.rdostock.AutoSize = True
        Me.rdostock.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdostock.ForeColor = System.Drawing.Color.Purple
        Me.rdostock.Location = New System.Drawing.Point(12, 18)
        Me.rdostock.Name = "rdostock"
        Me.rdostock.Size = New System.Drawing.Size(58, 19)
        Me.rdostock.TabIndex = 1
        Me.rdostock.TabStop = True
        Me.rdostock.Text = "Stock"
        Me.rdostock.UseVisualStyleBackColor = True
        '
        'cmdimport
        '
        Me.cmdimport.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdimport.ForeColor = System.Drawing.Color.Purple
        Me.cmdimport.Location = New System.Drawing.Point(299, 96)
        Me.cmdimport.Name = "cmdimport"
        Me.cmdimport.Size = New System.Drawing.Size(69, 23)
        Me.cmdimport.TabIndex = 82
        Me.cmdimport.Text = "Import"
        Me.cmdimport.UseVisualStyleBackColor = True
        '
        'cmdsample
        '
        Me.cmdsample.BackgroundImage = Global.ElveLin.My.Resources.Resources.excel1
        Me.cmdsample.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.cmdsample.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdsample.ForeColor = System.Drawing.Color.Brown
        Me.cmdsample.Location = New System.Drawing.Point(374, 85)
        Me.cmdsample.Name = "cmdsample"
        Me.cmdsample.Size = New System.Drawing.Size(75, 46)
        Me.cmdsample.TabIndex = 83
        Me.cmdsample.Text = "Sample"
        Me.cmdsample.UseVisualStyleBackColor = True
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'frmScript
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.SeaShell
        Me.ClientSize = New System.Drawing.Size(461, 528)
        Me.Controls.Add(Me.cmdsample)
        Me.Controls.Add(Me.cmdimport)
        Me.Controls.Add(Me.cmdedit)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.cmdcancel)
        Me.Controls.Add(Me.cmdadd)
        Me.Controls.Add(Me.cmddelete)
        Me.Controls.Add(Me.cmdsave)
        Me.Controls.Add(Me.lblcount)
        Me.Controls.Add(Me.chkactive)
        Me.Controls.Add(Me.cmdclose)
        Me.Controls.Add(Me.dgscript)
        Me.Controls.Add(Me.txtshort)
        Me.Controls.Add(Me.label4)
        Me.Controls.Add(Me.txtscript)
        Me.Controls.Add(Me.label1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmScript"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Script Management"
        CType(Me.dgscript, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmdadd As System.Windows.Forms.Button
    Friend WithEvents cmddelete As System.Windows.Forms.Button
    Friend WithEvents cmdedit As System.Windows.Forms.Button
    Friend WithEvents cmdsave As System.Windows.Forms.Button
    Friend WithEvents lblcount As System.Windows.Forms.Label
    Friend WithEvents chkactive As System.Windows.Forms.CheckBox
    Friend WithEvents cmdclose As System.Windows.Forms.Button
    Friend WithEvents dgscript As System.Windows.Forms.DataGrid
    Private WithEvents txtshort As System.Windows.Forms.TextBox
    Private WithEvents label4 As System.Windows.Forms.Label
    Private WithEvents txtscript As System.Windows.Forms.TextBox
    Private WithEvents label1 As System.Windows.Forms.Label
    Friend WithEvents cmdcancel As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents rdocommodity As System.Windows.Forms.RadioButton
    Friend WithEvents rdostock As System.Windows.Forms.RadioButton
    Friend WithEvents cmdimport As System.Windows.Forms.Button
    Friend WithEvents cmdsample As System.Windows.Forms.Button
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
End Class
