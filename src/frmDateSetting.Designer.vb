<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDateSetting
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDateSetting))
        Me.cmdclose = New System.Windows.Forms.Button()
        Me.cmdsave = New System.Windows.Forms.Button()
        Me.dtpfar = New System.Windows.Forms.DateTimePicker()
        Me.dtpnear = New System.Windows.Forms.DateTimePicker()
        Me.dtpcurrent = New System.Windows.Forms.DateTimePicker()
        Me.txtfar = New System.Windows.Forms.TextBox()
        Me.txtnear = New System.Windows.Forms.TextBox()
        Me.txtcurrent = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtItem = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.dtpfar3 = New System.Windows.Forms.DateTimePicker()
        Me.dtpfar2 = New System.Windows.Forms.DateTimePicker()
        Me.dtpfar1 = New System.Windows.Forms.DateTimePicker()
        Me.txtfar3 = New System.Windows.Forms.TextBox()
        Me.txtfar2 = New System.Windows.Forms.TextBox()
        Me.txtfar1 = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.cmdedit = New System.Windows.Forms.Button()
        Me.cmdcancel = New System.Windows.Forms.Button()
        Me.cmdadd = New System.Windows.Forms.Button()
        Me.cmddelete = New System.Windows.Forms.Button()
        Me.dgfuture = New System.Windows.Forms.DataGrid()
        Me.lblcount = New System.Windows.Forms.Label()
        Me.cmdimport = New System.Windows.Forms.Button()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        CType(Me.dgfuture, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdclose
        '
        Me.cmdclose.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdclose.ForeColor = System.Drawing.Color.Purple
        Me.cmdclose.Location = New System.Drawing.Point(309, 473)
        Me.cmdclose.Name = "cmdclose"
        Me.cmdclose.Size = New System.Drawing.Size(70, 25)
        Me.cmdclose.TabIndex = 14
        Me.cmdclose.Text = "Close"
        '
        'cmdsave
        '
        Me.cmdsave.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdsave.ForeColor = System.Drawing.Color.Purple
        Me.cmdsave.Location = New System.Drawing.Point(526, 56)
        Me.cmdsave.Name = "cmdsave"
        Me.cmdsave.Size = New System.Drawing.Size(58, 23)
        Me.cmdsave.TabIndex = 9
        Me.cmdsave.Text = "Save"
        '
        'dtpfar
        '
        Me.dtpfar.CustomFormat = "dd-MMM-yyyy"
        Me.dtpfar.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpfar.Location = New System.Drawing.Point(217, 93)
        Me.dtpfar.Name = "dtpfar"
        Me.dtpfar.Size = New System.Drawing.Size(20, 20)
        Me.dtpfar.TabIndex = 3
        '
        'dtpnear
        '
        Me.dtpnear.CustomFormat = "dd-MMM-yyyy"
        Me.dtpnear.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpnear.Location = New System.Drawing.Point(217, 65)
        Me.dtpnear.Name = "dtpnear"
        Me.dtpnear.Size = New System.Drawing.Size(20, 20)
        Me.dtpnear.TabIndex = 2
        '
        'dtpcurrent
        '
        Me.dtpcurrent.CustomFormat = "dd-MMM-yyyy"
        Me.dtpcurrent.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpcurrent.Location = New System.Drawing.Point(217, 38)
        Me.dtpcurrent.Name = "dtpcurrent"
        Me.dtpcurrent.Size = New System.Drawing.Size(20, 20)
        Me.dtpcurrent.TabIndex = 1
        '
        'txtfar
        '
        Me.txtfar.Enabled = False
        Me.txtfar.Location = New System.Drawing.Point(117, 93)
        Me.txtfar.Name = "txtfar"
        Me.txtfar.Size = New System.Drawing.Size(100, 20)
        Me.txtfar.TabIndex = 14
        '
        'txtnear
        '
        Me.txtnear.Enabled = False
        Me.txtnear.Location = New System.Drawing.Point(117, 65)
        Me.txtnear.Name = "txtnear"
        Me.txtnear.Size = New System.Drawing.Size(100, 20)
        Me.txtnear.TabIndex = 13
        '
        'txtcurrent
        '
        Me.txtcurrent.Enabled = False
        Me.txtcurrent.Location = New System.Drawing.Point(117, 38)
        Me.txtcurrent.Name = "txtcurrent"
        Me.txtcurrent.Size = New System.Drawing.Size(100, 20)
        Me.txtcurrent.TabIndex = 12
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Purple
        Me.Label3.Location = New System.Drawing.Point(23, 39)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(91, 15)
        Me.Label3.TabIndex = 10
        Me.Label3.Text = "Current Month:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Purple
        Me.Label2.Location = New System.Drawing.Point(39, 66)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(75, 15)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "Near Month:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Purple
        Me.Label1.Location = New System.Drawing.Point(48, 94)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(66, 15)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "Far Month:"
        '
        'txtItem
        '
        Me.txtItem.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtItem.Location = New System.Drawing.Point(117, 12)
        Me.txtItem.Name = "txtItem"
        Me.txtItem.Size = New System.Drawing.Size(136, 21)
        Me.txtItem.TabIndex = 0
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Purple
        Me.Label4.Location = New System.Drawing.Point(43, 13)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(71, 15)
        Me.Label4.TabIndex = 80
        Me.Label4.Text = "Item Name:"
        '
        'dtpfar3
        '
        Me.dtpfar3.CustomFormat = "dd-MMM-yyyy"
        Me.dtpfar3.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpfar3.Location = New System.Drawing.Point(217, 176)
        Me.dtpfar3.Name = "dtpfar3"
        Me.dtpfar3.Size = New System.Drawing.Size(20, 20)
        Me.dtpfar3.TabIndex = 6
        '
        'dtpfar2
        '
        Me.dtpfar2.CustomFormat = "dd-MMM-yyyy"
        Me.dtpfar2.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpfar2.Location = New System.Drawing.Point(217, 148)
        Me.dtpfar2.Name = "dtpfar2"
        Me.dtpfar2.Size = New System.Drawing.Size(20, 20)
        Me.dtpfar2.TabIndex = 5
        '
        'dtpfar1
        '
        Me.dtpfar1.CustomFormat = "dd-MMM-yyyy"
        Me.dtpfar1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpfar1.Location = New System.Drawing.Point(217, 121)
        Me.dtpfar1.Name = "dtpfar1"
        Me.dtpfar1.Size = New System.Drawing.Size(20, 20)
        Me.dtpfar1.TabIndex = 4
        '
        'txtfar3
        '
        Me.txtfar3.Enabled = False
        Me.txtfar3.Location = New System.Drawing.Point(117, 176)
        Me.txtfar3.Name = "txtfar3"
        Me.txtfar3.Size = New System.Drawing.Size(100, 20)
        Me.txtfar3.TabIndex = 17
        '
        'txtfar2
        '
        Me.txtfar2.Enabled = False
        Me.txtfar2.Location = New System.Drawing.Point(117, 148)
        Me.txtfar2.Name = "txtfar2"
        Me.txtfar2.Size = New System.Drawing.Size(100, 20)
        Me.txtfar2.TabIndex = 16
        '
        'txtfar1
        '
        Me.txtfar1.Enabled = False
        Me.txtfar1.Location = New System.Drawing.Point(117, 121)
        Me.txtfar1.Name = "txtfar1"
        Me.txtfar1.Size = New System.Drawing.Size(100, 20)
        Me.txtfar1.TabIndex = 15
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Purple
        Me.Label5.Location = New System.Drawing.Point(41, 122)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(73, 15)
        Me.Label5.TabIndex = 85
        Me.Label5.Text = "Far Month1:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Purple
        Me.Label6.Location = New System.Drawing.Point(41, 149)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(73, 15)
        Me.Label6.TabIndex = 83
        Me.Label6.Text = "Far Month2:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Purple
        Me.Label7.Location = New System.Drawing.Point(41, 177)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(73, 15)
        Me.Label7.TabIndex = 82
        Me.Label7.Text = "Far Month3:"
        '
        'cmdedit
        '
        Me.cmdedit.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdedit.ForeColor = System.Drawing.Color.Purple
        Me.cmdedit.Location = New System.Drawing.Point(455, 33)
        Me.cmdedit.Name = "cmdedit"
        Me.cmdedit.Size = New System.Drawing.Size(69, 24)
        Me.cmdedit.TabIndex = 8
        Me.cmdedit.Text = "Edit"
        '
        'cmdcancel
        '
        Me.cmdcancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdcancel.ForeColor = System.Drawing.Color.Purple
        Me.cmdcancel.Location = New System.Drawing.Point(455, 111)
        Me.cmdcancel.Name = "cmdcancel"
        Me.cmdcancel.Size = New System.Drawing.Size(69, 25)
        Me.cmdcancel.TabIndex = 11
        Me.cmdcancel.Text = "Cancel"
        '
        'cmdadd
        '
        Me.cmdadd.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdadd.ForeColor = System.Drawing.Color.Purple
        Me.cmdadd.Location = New System.Drawing.Point(395, 55)
        Me.cmdadd.Name = "cmdadd"
        Me.cmdadd.Size = New System.Drawing.Size(58, 24)
        Me.cmdadd.TabIndex = 7
        Me.cmdadd.Text = "Add"
        '
        'cmddelete
        '
        Me.cmddelete.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmddelete.ForeColor = System.Drawing.Color.Purple
        Me.cmddelete.Location = New System.Drawing.Point(455, 78)
        Me.cmddelete.Name = "cmddelete"
        Me.cmddelete.Size = New System.Drawing.Size(69, 24)
        Me.cmddelete.TabIndex = 10
        Me.cmddelete.Text = "Delete"
        '
        'dgfuture
        '
        Me.dgfuture.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.dgfuture.CaptionFont = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgfuture.DataMember = ""
        Me.dgfuture.HeaderFont = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgfuture.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.dgfuture.Location = New System.Drawing.Point(7, 202)
        Me.dgfuture.Name = "dgfuture"
        Me.dgfuture.PreferredColumnWidth = 90
        Me.dgfuture.ReadOnly = True
        Me.dgfuture.RowHeaderWidth = 20
        Me.dgfuture.Size = New System.Drawing.Size(678, 268)
        Me.dgfuture.TabIndex = 13
        '
        'lblcount
        '
        Me.lblcount.AutoSize = True
        Me.lblcount.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcount.ForeColor = System.Drawing.Color.Purple
        Me.lblcount.Location = New System.Drawing.Point(523, 183)
        Me.lblcount.Name = "lblcount"
        Me.lblcount.Size = New System.Drawing.Size(24, 16)
        Me.lblcount.TabIndex = 95
        Me.lblcount.Text = "<>"
        '
        'cmdimport
        '
        Me.cmdimport.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdimport.ForeColor = System.Drawing.Color.Purple
        Me.cmdimport.Location = New System.Drawing.Point(455, 149)
        Me.cmdimport.Name = "cmdimport"
        Me.cmdimport.Size = New System.Drawing.Size(69, 23)
        Me.cmdimport.TabIndex = 12
        Me.cmdimport.Text = "Import"
        Me.cmdimport.UseVisualStyleBackColor = True
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'frmDateSetting
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.SeaShell
        Me.ClientSize = New System.Drawing.Size(693, 503)
        Me.Controls.Add(Me.cmdimport)
        Me.Controls.Add(Me.lblcount)
        Me.Controls.Add(Me.dgfuture)
        Me.Controls.Add(Me.cmdedit)
        Me.Controls.Add(Me.cmdcancel)
        Me.Controls.Add(Me.cmdadd)
        Me.Controls.Add(Me.cmddelete)
        Me.Controls.Add(Me.dtpfar3)
        Me.Controls.Add(Me.dtpfar2)
        Me.Controls.Add(Me.dtpfar1)
        Me.Controls.Add(Me.txtfar3)
        Me.Controls.Add(Me.txtfar2)
        Me.Controls.Add(Me.txtfar1)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.txtItem)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.cmdclose)
        Me.Controls.Add(Me.cmdsave)
        Me.Controls.Add(Me.dtpfar)
        Me.Controls.Add(Me.dtpnear)
        Me.Controls.Add(Me.dtpcurrent)
        Me.Controls.Add(Me.txtfar)
        Me.Controls.Add(Me.txtnear)
        Me.Controls.Add(Me.txtcurrent)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmDateSetting"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Future Expiry Date Setting"
        CType(Me.dgfuture, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmdclose As System.Windows.Forms.Button
    Friend WithEvents cmdsave As System.Windows.Forms.Button
    Friend WithEvents dtpfar As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpnear As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpcurrent As System.Windows.Forms.DateTimePicker
    Friend WithEvents txtfar As System.Windows.Forms.TextBox
    Friend WithEvents txtnear As System.Windows.Forms.TextBox
    Friend WithEvents txtcurrent As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Private WithEvents txtItem As System.Windows.Forms.TextBox
    Private WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents dtpfar3 As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpfar2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpfar1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents txtfar3 As System.Windows.Forms.TextBox
    Friend WithEvents txtfar2 As System.Windows.Forms.TextBox
    Friend WithEvents txtfar1 As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents cmdedit As System.Windows.Forms.Button
    Friend WithEvents cmdcancel As System.Windows.Forms.Button
    Friend WithEvents cmdadd As System.Windows.Forms.Button
    Friend WithEvents cmddelete As System.Windows.Forms.Button
    Friend WithEvents dgfuture As System.Windows.Forms.DataGrid
    Friend WithEvents lblcount As System.Windows.Forms.Label
    Friend WithEvents cmdimport As System.Windows.Forms.Button
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
End Class
