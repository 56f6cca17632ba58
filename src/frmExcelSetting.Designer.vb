<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmExcelSetting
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmExcelSetting))
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtsheet = New System.Windows.Forms.TextBox
        Me.cmdpath = New System.Windows.Forms.Button
        Me.txtexcelpath = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.txtstopcell1 = New System.Windows.Forms.TextBox
        Me.txtstartcell1 = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.cmbcol6 = New System.Windows.Forms.ComboBox
        Me.cmbcol7 = New System.Windows.Forms.ComboBox
        Me.cmbcol5 = New System.Windows.Forms.ComboBox
        Me.cmbcol4 = New System.Windows.Forms.ComboBox
        Me.cmbcol3 = New System.Windows.Forms.ComboBox
        Me.cmbcol2 = New System.Windows.Forms.ComboBox
        Me.cmbcol1 = New System.Windows.Forms.ComboBox
        Me.cmdsave = New System.Windows.Forms.Button
        Me.cmdclose = New System.Windows.Forms.Button
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.cmbcol8 = New System.Windows.Forms.ComboBox
        Me.SuspendLayout()
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Purple
        Me.Label7.Location = New System.Drawing.Point(24, 39)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(82, 15)
        Me.Label7.TabIndex = 34
        Me.Label7.Text = "Sheet  Name:"
        '
        'txtsheet
        '
        Me.txtsheet.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtsheet.Location = New System.Drawing.Point(109, 36)
        Me.txtsheet.Name = "txtsheet"
        Me.txtsheet.Size = New System.Drawing.Size(91, 21)
        Me.txtsheet.TabIndex = 2
        '
        'cmdpath
        '
        Me.cmdpath.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdpath.Location = New System.Drawing.Point(604, 12)
        Me.cmdpath.Name = "cmdpath"
        Me.cmdpath.Size = New System.Drawing.Size(28, 22)
        Me.cmdpath.TabIndex = 1
        Me.cmdpath.Text = "..."
        Me.cmdpath.UseVisualStyleBackColor = True
        '
        'txtexcelpath
        '
        Me.txtexcelpath.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtexcelpath.Location = New System.Drawing.Point(109, 12)
        Me.txtexcelpath.Name = "txtexcelpath"
        Me.txtexcelpath.Size = New System.Drawing.Size(489, 21)
        Me.txtexcelpath.TabIndex = 0
        Me.txtexcelpath.Text = "C:\Brasatix\SMS\"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Purple
        Me.Label1.Location = New System.Drawing.Point(14, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(92, 15)
        Me.Label1.TabIndex = 33
        Me.Label1.Text = "Excel File Path:"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.Purple
        Me.Label18.Location = New System.Drawing.Point(44, 62)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(62, 15)
        Me.Label18.TabIndex = 57
        Me.Label18.Text = "Start Cell:"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.Purple
        Me.Label19.Location = New System.Drawing.Point(51, 86)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(55, 15)
        Me.Label19.TabIndex = 56
        Me.Label19.Text = "End Cell:"
        '
        'txtstopcell1
        '
        Me.txtstopcell1.Location = New System.Drawing.Point(109, 83)
        Me.txtstopcell1.Name = "txtstopcell1"
        Me.txtstopcell1.Size = New System.Drawing.Size(55, 20)
        Me.txtstopcell1.TabIndex = 4
        '
        'txtstartcell1
        '
        Me.txtstartcell1.Location = New System.Drawing.Point(109, 60)
        Me.txtstartcell1.Name = "txtstartcell1"
        Me.txtstartcell1.Size = New System.Drawing.Size(57, 20)
        Me.txtstartcell1.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Purple
        Me.Label3.Location = New System.Drawing.Point(111, 109)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(84, 15)
        Me.Label3.TabIndex = 73
        Me.Label3.Text = "Excel Column"
        '
        'cmbcol6
        '
        Me.cmbcol6.FormattingEnabled = True
        Me.cmbcol6.Items.AddRange(New Object() {"Column1", "Column2", "Column3", "Column4", "Column5", "Column6", "Column7", "Column8"})
        Me.cmbcol6.Location = New System.Drawing.Point(109, 261)
        Me.cmbcol6.Name = "cmbcol6"
        Me.cmbcol6.Size = New System.Drawing.Size(121, 21)
        Me.cmbcol6.TabIndex = 10
        '
        'cmbcol7
        '
        Me.cmbcol7.FormattingEnabled = True
        Me.cmbcol7.Items.AddRange(New Object() {"Column1", "Column2", "Column3", "Column4", "Column5", "Column6", "Column7", "Column8"})
        Me.cmbcol7.Location = New System.Drawing.Point(109, 288)
        Me.cmbcol7.Name = "cmbcol7"
        Me.cmbcol7.Size = New System.Drawing.Size(121, 21)
        Me.cmbcol7.TabIndex = 11
        '
        'cmbcol5
        '
        Me.cmbcol5.FormattingEnabled = True
        Me.cmbcol5.Items.AddRange(New Object() {"Column1", "Column2", "Column3", "Column4", "Column5", "Column6", "Column7", "Column8"})
        Me.cmbcol5.Location = New System.Drawing.Point(109, 234)
        Me.cmbcol5.Name = "cmbcol5"
        Me.cmbcol5.Size = New System.Drawing.Size(121, 21)
        Me.cmbcol5.TabIndex = 9
        '
        'cmbcol4
        '
        Me.cmbcol4.FormattingEnabled = True
        Me.cmbcol4.Items.AddRange(New Object() {"Column1", "Column2", "Column3", "Column4", "Column5", "Column6", "Column7", "Column8"})
        Me.cmbcol4.Location = New System.Drawing.Point(109, 207)
        Me.cmbcol4.Name = "cmbcol4"
        Me.cmbcol4.Size = New System.Drawing.Size(121, 21)
        Me.cmbcol4.TabIndex = 8
        '
        'cmbcol3
        '
        Me.cmbcol3.FormattingEnabled = True
        Me.cmbcol3.Items.AddRange(New Object() {"Column1", "Column2", "Column3", "Column4", "Column5", "Column6", "Column7", "Column8"})
        Me.cmbcol3.Location = New System.Drawing.Point(109, 180)
        Me.cmbcol3.Name = "cmbcol3"
        Me.cmbcol3.Size = New System.Drawing.Size(121, 21)
        Me.cmbcol3.TabIndex = 7
        '
        'cmbcol2
        '
        Me.cmbcol2.FormattingEnabled = True
        Me.cmbcol2.Items.AddRange(New Object() {"Column1", "Column2", "Column3", "Column4", "Column5", "Column6", "Column7", "Column8"})
        Me.cmbcol2.Location = New System.Drawing.Point(109, 153)
        Me.cmbcol2.Name = "cmbcol2"
        Me.cmbcol2.Size = New System.Drawing.Size(121, 21)
        Me.cmbcol2.TabIndex = 6
        '
        'cmbcol1
        '
        Me.cmbcol1.FormattingEnabled = True
        Me.cmbcol1.Items.AddRange(New Object() {"Column1", "Column2", "Column3", "Column4", "Column5", "Column6", "Column7", "Column8"})
        Me.cmbcol1.Location = New System.Drawing.Point(109, 126)
        Me.cmbcol1.Name = "cmbcol1"
        Me.cmbcol1.Size = New System.Drawing.Size(121, 21)
        Me.cmbcol1.TabIndex = 5
        '
        'cmdsave
        '
        Me.cmdsave.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdsave.ForeColor = System.Drawing.Color.Purple
        Me.cmdsave.Location = New System.Drawing.Point(172, 346)
        Me.cmdsave.Name = "cmdsave"
        Me.cmdsave.Size = New System.Drawing.Size(69, 24)
        Me.cmdsave.TabIndex = 13
        Me.cmdsave.Text = "Save"
        '
        'cmdclose
        '
        Me.cmdclose.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdclose.ForeColor = System.Drawing.Color.Purple
        Me.cmdclose.Location = New System.Drawing.Point(392, 346)
        Me.cmdclose.Name = "cmdclose"
        Me.cmdclose.Size = New System.Drawing.Size(70, 25)
        Me.cmdclose.TabIndex = 14
        Me.cmdclose.Text = "Close"
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(39, 129)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(63, 13)
        Me.Label4.TabIndex = 74
        Me.Label4.Text = "ItemName"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(77, 156)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(25, 13)
        Me.Label5.TabIndex = 75
        Me.Label5.Text = "Ltp"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(65, 209)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(37, 13)
        Me.Label6.TabIndex = 76
        Me.Label6.Text = "Open"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(69, 236)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(33, 13)
        Me.Label8.TabIndex = 77
        Me.Label8.Text = "High"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(72, 263)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(30, 13)
        Me.Label9.TabIndex = 78
        Me.Label9.Text = "Low"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(64, 290)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(38, 13)
        Me.Label10.TabIndex = 79
        Me.Label10.Text = "Close"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(54, 318)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(48, 13)
        Me.Label11.TabIndex = 80
        Me.Label11.Text = "Volume"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(52, 183)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(50, 13)
        Me.Label2.TabIndex = 82
        Me.Label2.Text = "Change"
        '
        'cmbcol8
        '
        Me.cmbcol8.FormattingEnabled = True
        Me.cmbcol8.Items.AddRange(New Object() {"Column1", "Column2", "Column3", "Column4", "Column5", "Column6", "Column7", "Column8"})
        Me.cmbcol8.Location = New System.Drawing.Point(109, 315)
        Me.cmbcol8.Name = "cmbcol8"
        Me.cmbcol8.Size = New System.Drawing.Size(121, 21)
        Me.cmbcol8.TabIndex = 12
        '
        'frmExcelSetting
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.SeaShell
        Me.ClientSize = New System.Drawing.Size(640, 378)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cmbcol8)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.cmdsave)
        Me.Controls.Add(Me.cmdclose)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.cmbcol6)
        Me.Controls.Add(Me.cmbcol7)
        Me.Controls.Add(Me.cmbcol5)
        Me.Controls.Add(Me.cmbcol4)
        Me.Controls.Add(Me.cmbcol3)
        Me.Controls.Add(Me.cmbcol2)
        Me.Controls.Add(Me.cmbcol1)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.txtstopcell1)
        Me.Controls.Add(Me.txtstartcell1)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.txtsheet)
        Me.Controls.Add(Me.cmdpath)
        Me.Controls.Add(Me.txtexcelpath)
        Me.Controls.Add(Me.Label1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmExcelSetting"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Excel Settings"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtsheet As System.Windows.Forms.TextBox
    Friend WithEvents cmdpath As System.Windows.Forms.Button
    Friend WithEvents txtexcelpath As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents txtstopcell1 As System.Windows.Forms.TextBox
    Friend WithEvents txtstartcell1 As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmbcol6 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbcol7 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbcol5 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbcol4 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbcol3 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbcol2 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbcol1 As System.Windows.Forms.ComboBox
    Friend WithEvents cmdsave As System.Windows.Forms.Button
    Friend WithEvents cmdclose As System.Windows.Forms.Button
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmbcol8 As System.Windows.Forms.ComboBox
End Class
