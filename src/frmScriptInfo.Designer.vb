<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmScriptInfo
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmScriptInfo))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmbscript = New System.Windows.Forms.ComboBox()
        Me.cmddisp = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtvolume = New System.Windows.Forms.TextBox()
        Me.txtpclose = New System.Windows.Forms.TextBox()
        Me.txtlow = New System.Windows.Forms.TextBox()
        Me.txthigh = New System.Windows.Forms.TextBox()
        Me.txtopen = New System.Windows.Forms.TextBox()
        Me.txtlttime = New System.Windows.Forms.TextBox()
        Me.txtltrade = New System.Windows.Forms.TextBox()
        Me.txtshort = New System.Windows.Forms.TextBox()
        Me.cmdclose = New System.Windows.Forms.Button()
        Me.txtchange = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.SuspendLayout
        '
        'Label1
        '
        Me.Label1.AutoSize = true
        Me.Label1.Font = New System.Drawing.Font("Arial", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Purple
        Me.Label1.Location = New System.Drawing.Point(38, 28)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(80, 15)
        Me.Label1.TabIndex = 70
        Me.Label1.Text = "Script Name:"
        '
        'cmbscript
        '
        Me.cmbscript.Font = New System.Drawing.Font("Microsoft Sans Serif", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.cmbscript.Location = New System.Drawing.Point(126, 26)
        Me.cmbscript.Name = "cmbscript"
        Me.cmbscript.Size = New System.Drawing.Size(144, 23)
        Me.cmbscript.TabIndex = 0
        '
        'cmddisp
        '
        Me.cmddisp.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.cmddisp.ForeColor = System.Drawing.Color.Purple
        Me.cmddisp.Location = New System.Drawing.Point(101, 53)
        Me.cmddisp.Name = "cmddisp"
        Me.cmddisp.Size = New System.Drawing.Size(69, 24)
        Me.cmddisp.TabIndex = 1
        Me.cmddisp.Text = "Display"
        '
        'Label2
        '
        Me.Label2.AutoSize = true
        Me.Label2.Font = New System.Drawing.Font("Arial", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Purple
        Me.Label2.Location = New System.Drawing.Point(65, 298)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(53, 15)
        Me.Label2.TabIndex = 72
        Me.Label2.Text = "Volume:"
        '
        'Label3
        '
        Me.Label3.AutoSize = true
        Me.Label3.Font = New System.Drawing.Font("Arial", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Purple
        Me.Label3.Location = New System.Drawing.Point(44, 271)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(74, 15)
        Me.Label3.TabIndex = 73
        Me.Label3.Text = "Prev. Close:"
        '
        'Label4
        '
        Me.Label4.AutoSize = true
        Me.Label4.Font = New System.Drawing.Font("Arial", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Purple
        Me.Label4.Location = New System.Drawing.Point(60, 244)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(58, 15)
        Me.Label4.TabIndex = 74
        Me.Label4.Text = "Day Low:"
        '
        'Label5
        '
        Me.Label5.AutoSize = true
        Me.Label5.Font = New System.Drawing.Font("Arial", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Purple
        Me.Label5.Location = New System.Drawing.Point(59, 217)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(59, 15)
        Me.Label5.TabIndex = 75
        Me.Label5.Text = "Day High:"
        '
        'Label6
        '
        Me.Label6.AutoSize = true
        Me.Label6.Font = New System.Drawing.Font("Arial", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Purple
        Me.Label6.Location = New System.Drawing.Point(45, 190)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(73, 15)
        Me.Label6.TabIndex = 76
        Me.Label6.Text = "Open Price:"
        '
        'Label7
        '
        Me.Label7.AutoSize = true
        Me.Label7.Font = New System.Drawing.Font("Arial", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Purple
        Me.Label7.Location = New System.Drawing.Point(16, 163)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(102, 15)
        Me.Label7.TabIndex = 77
        Me.Label7.Text = "Last Trade Time:"
        '
        'Label8
        '
        Me.Label8.AutoSize = true
        Me.Label8.Font = New System.Drawing.Font("Arial", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Purple
        Me.Label8.Location = New System.Drawing.Point(47, 111)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(71, 15)
        Me.Label8.TabIndex = 78
        Me.Label8.Text = "Last Trade:"
        '
        'Label9
        '
        Me.Label9.AutoSize = true
        Me.Label9.Font = New System.Drawing.Font("Arial", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Purple
        Me.Label9.Location = New System.Drawing.Point(41, 84)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(77, 15)
        Me.Label9.TabIndex = 79
        Me.Label9.Text = "Short Name:"
        '
        'txtvolume
        '
        Me.txtvolume.Font = New System.Drawing.Font("Microsoft Sans Serif", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtvolume.Location = New System.Drawing.Point(126, 296)
        Me.txtvolume.MaxLength = 10
        Me.txtvolume.Name = "txtvolume"
        Me.txtvolume.Size = New System.Drawing.Size(91, 21)
        Me.txtvolume.TabIndex = 10
        '
        'txtpclose
        '
        Me.txtpclose.Font = New System.Drawing.Font("Microsoft Sans Serif", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtpclose.Location = New System.Drawing.Point(126, 269)
        Me.txtpclose.MaxLength = 10
        Me.txtpclose.Name = "txtpclose"
        Me.txtpclose.Size = New System.Drawing.Size(91, 21)
        Me.txtpclose.TabIndex = 9
        '
        'txtlow
        '
        Me.txtlow.Font = New System.Drawing.Font("Microsoft Sans Serif", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtlow.Location = New System.Drawing.Point(126, 242)
        Me.txtlow.MaxLength = 10
        Me.txtlow.Name = "txtlow"
        Me.txtlow.Size = New System.Drawing.Size(91, 21)
        Me.txtlow.TabIndex = 8
        '
        'txthigh
        '
        Me.txthigh.Font = New System.Drawing.Font("Microsoft Sans Serif", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txthigh.Location = New System.Drawing.Point(126, 215)
        Me.txthigh.MaxLength = 10
        Me.txthigh.Name = "txthigh"
        Me.txthigh.Size = New System.Drawing.Size(91, 21)
        Me.txthigh.TabIndex = 7
        '
        'txtopen
        '
        Me.txtopen.Font = New System.Drawing.Font("Microsoft Sans Serif", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtopen.Location = New System.Drawing.Point(126, 188)
        Me.txtopen.MaxLength = 10
        Me.txtopen.Name = "txtopen"
        Me.txtopen.Size = New System.Drawing.Size(91, 21)
        Me.txtopen.TabIndex = 6
        '
        'txtlttime
        '
        Me.txtlttime.Font = New System.Drawing.Font("Microsoft Sans Serif", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtlttime.Location = New System.Drawing.Point(126, 161)
        Me.txtlttime.MaxLength = 10
        Me.txtlttime.Name = "txtlttime"
        Me.txtlttime.Size = New System.Drawing.Size(144, 21)
        Me.txtlttime.TabIndex = 5
        '
        'txtltrade
        '
        Me.txtltrade.Font = New System.Drawing.Font("Microsoft Sans Serif", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtltrade.Location = New System.Drawing.Point(126, 109)
        Me.txtltrade.MaxLength = 10
        Me.txtltrade.Name = "txtltrade"
        Me.txtltrade.Size = New System.Drawing.Size(91, 21)
        Me.txtltrade.TabIndex = 3
        '
        'txtshort
        '
        Me.txtshort.Font = New System.Drawing.Font("Microsoft Sans Serif", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtshort.Location = New System.Drawing.Point(126, 82)
        Me.txtshort.MaxLength = 10
        Me.txtshort.Name = "txtshort"
        Me.txtshort.Size = New System.Drawing.Size(91, 21)
        Me.txtshort.TabIndex = 2
        '
        'cmdclose
        '
        Me.cmdclose.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.cmdclose.ForeColor = System.Drawing.Color.Purple
        Me.cmdclose.Location = New System.Drawing.Point(104, 326)
        Me.cmdclose.Name = "cmdclose"
        Me.cmdclose.Size = New System.Drawing.Size(70, 25)
        Me.cmdclose.TabIndex = 11
        Me.cmdclose.Text = "Close"
        '
        'txtchange
        '
        Me.txtchange.Font = New System.Drawing.Font("Microsoft Sans Serif", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtchange.Location = New System.Drawing.Point(126, 135)
        Me.txtchange.MaxLength = 10
        Me.txtchange.Name = "txtchange"
        Me.txtchange.Size = New System.Drawing.Size(91, 21)
        Me.txtchange.TabIndex = 4
        '
        'Label10
        '
        Me.Label10.AutoSize = true
        Me.Label10.Font = New System.Drawing.Font("Arial", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Purple
        Me.Label10.Location = New System.Drawing.Point(65, 139)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(53, 15)
        Me.Label10.TabIndex = 81
        Me.Label10.Text = "Change:"
        '
        'frmScriptInfo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6!, 13!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.SeaShell
        Me.ClientSize = New System.Drawing.Size(281, 359)
        Me.Controls.Add(Me.txtchange)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.cmdclose)
        Me.Controls.Add(Me.txtshort)
        Me.Controls.Add(Me.txtltrade)
        Me.Controls.Add(Me.txtlttime)
        Me.Controls.Add(Me.txtopen)
        Me.Controls.Add(Me.txthigh)
        Me.Controls.Add(Me.txtlow)
        Me.Controls.Add(Me.txtpclose)
        Me.Controls.Add(Me.txtvolume)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cmddisp)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cmbscript)
        Me.Icon = CType(resources.GetObject("$this.Icon"),System.Drawing.Icon)
        Me.Name = "frmScriptInfo"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Script Details"
        Me.ResumeLayout(false)
        Me.PerformLayout

End Sub
    Private WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmbscript As System.Windows.Forms.ComboBox
    Friend WithEvents cmddisp As System.Windows.Forms.Button
    Private WithEvents Label2 As System.Windows.Forms.Label
    Private WithEvents Label3 As System.Windows.Forms.Label
    Private WithEvents Label4 As System.Windows.Forms.Label
    Private WithEvents Label5 As System.Windows.Forms.Label
    Private WithEvents Label6 As System.Windows.Forms.Label
    Private WithEvents Label7 As System.Windows.Forms.Label
    Private WithEvents Label8 As System.Windows.Forms.Label
    Private WithEvents Label9 As System.Windows.Forms.Label
    Private WithEvents txtvolume As System.Windows.Forms.TextBox
    Private WithEvents txtpclose As System.Windows.Forms.TextBox
    Private WithEvents txtlow As System.Windows.Forms.TextBox
    Private WithEvents txthigh As System.Windows.Forms.TextBox
    Private WithEvents txtopen As System.Windows.Forms.TextBox
    Private WithEvents txtlttime As System.Windows.Forms.TextBox
    Private WithEvents txtltrade As System.Windows.Forms.TextBox
    Private WithEvents txtshort As System.Windows.Forms.TextBox
    Friend WithEvents cmdclose As System.Windows.Forms.Button
    Private WithEvents txtchange As System.Windows.Forms.TextBox
    Private WithEvents Label10 As System.Windows.Forms.Label
#End Region 
End Class
