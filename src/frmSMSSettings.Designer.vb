<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSMSSettings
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSMSSettings))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.txtc = New System.Windows.Forms.TextBox()
        Me.chkchange = New System.Windows.Forms.CheckBox()
        Me.txtl = New System.Windows.Forms.TextBox()
        Me.chklow = New System.Windows.Forms.CheckBox()
        Me.txtv = New System.Windows.Forms.TextBox()
        Me.txth = New System.Windows.Forms.TextBox()
        Me.txto = New System.Windows.Forms.TextBox()
        Me.txtpc = New System.Windows.Forms.TextBox()
        Me.txtt = New System.Windows.Forms.TextBox()
        Me.txtlt = New System.Windows.Forms.TextBox()
        Me.txtsn = New System.Windows.Forms.TextBox()
        Me.txts = New System.Windows.Forms.TextBox()
        Me.chkvolume = New System.Windows.Forms.CheckBox()
        Me.chkhigh = New System.Windows.Forms.CheckBox()
        Me.chkopen = New System.Windows.Forms.CheckBox()
        Me.chkpclose = New System.Windows.Forms.CheckBox()
        Me.chklttime = New System.Windows.Forms.CheckBox()
        Me.chkltrade = New System.Windows.Forms.CheckBox()
        Me.chkshort = New System.Windows.Forms.CheckBox()
        Me.chksymbol = New System.Windows.Forms.CheckBox()
        Me.cmdsave = New System.Windows.Forms.Button()
        Me.cmdclose = New System.Windows.Forms.Button()
        Me.txttime = New System.Windows.Forms.TextBox()
        Me.chktime = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtheader = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.rdcrlf = New System.Windows.Forms.RadioButton()
        Me.rdlf = New System.Windows.Forms.RadioButton()
        Me.OptSpace = New System.Windows.Forms.RadioButton()
        Me.OptNewline = New System.Windows.Forms.RadioButton()
        Me.txtmessage = New System.Windows.Forms.RichTextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtfooter = New System.Windows.Forms.TextBox()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txtc)
        Me.GroupBox1.Controls.Add(Me.chkchange)
        Me.GroupBox1.Controls.Add(Me.txtl)
        Me.GroupBox1.Controls.Add(Me.chklow)
        Me.GroupBox1.Controls.Add(Me.txtv)
        Me.GroupBox1.Controls.Add(Me.txth)
        Me.GroupBox1.Controls.Add(Me.txto)
        Me.GroupBox1.Controls.Add(Me.txtpc)
        Me.GroupBox1.Controls.Add(Me.txtt)
        Me.GroupBox1.Controls.Add(Me.txtlt)
        Me.GroupBox1.Controls.Add(Me.txtsn)
        Me.GroupBox1.Controls.Add(Me.txts)
        Me.GroupBox1.Controls.Add(Me.chkvolume)
        Me.GroupBox1.Controls.Add(Me.chkhigh)
        Me.GroupBox1.Controls.Add(Me.chkopen)
        Me.GroupBox1.Controls.Add(Me.chkpclose)
        Me.GroupBox1.Controls.Add(Me.chklttime)
        Me.GroupBox1.Controls.Add(Me.chkltrade)
        Me.GroupBox1.Controls.Add(Me.chkshort)
        Me.GroupBox1.Controls.Add(Me.chksymbol)
        Me.GroupBox1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(12, 59)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(349, 147)
        Me.GroupBox1.TabIndex = 6
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Message Settings"
        '
        'txtc
        '
        Me.txtc.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtc.Location = New System.Drawing.Point(139, 118)
        Me.txtc.Name = "txtc"
        Me.txtc.Size = New System.Drawing.Size(40, 21)
        Me.txtc.TabIndex = 16
        Me.txtc.Text = "C:"
        '
        'chkchange
        '
        Me.chkchange.ForeColor = System.Drawing.Color.Purple
        Me.chkchange.Location = New System.Drawing.Point(17, 117)
        Me.chkchange.Name = "chkchange"
        Me.chkchange.Size = New System.Drawing.Size(118, 24)
        Me.chkchange.TabIndex = 15
        Me.chkchange.Text = "% Change"
        '
        'txtl
        '
        Me.txtl.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtl.Location = New System.Drawing.Point(303, 72)
        Me.txtl.Name = "txtl"
        Me.txtl.Size = New System.Drawing.Size(40, 21)
        Me.txtl.TabIndex = 22
        Me.txtl.Text = "L:"
        '
        'chklow
        '
        Me.chklow.ForeColor = System.Drawing.Color.Purple
        Me.chklow.Location = New System.Drawing.Point(193, 69)
        Me.chklow.Name = "chklow"
        Me.chklow.Size = New System.Drawing.Size(111, 24)
        Me.chklow.TabIndex = 21
        Me.chklow.Text = "Low"
        '
        'txtv
        '
        Me.txtv.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtv.Location = New System.Drawing.Point(303, 120)
        Me.txtv.Name = "txtv"
        Me.txtv.Size = New System.Drawing.Size(40, 21)
        Me.txtv.TabIndex = 26
        Me.txtv.Text = "V:"
        '
        'txth
        '
        Me.txth.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txth.Location = New System.Drawing.Point(303, 47)
        Me.txth.Name = "txth"
        Me.txth.Size = New System.Drawing.Size(40, 21)
        Me.txth.TabIndex = 20
        Me.txth.Text = "H:"
        '
        'txto
        '
        Me.txto.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txto.Location = New System.Drawing.Point(303, 22)
        Me.txto.Name = "txto"
        Me.txto.Size = New System.Drawing.Size(40, 21)
        Me.txto.TabIndex = 18
        Me.txto.Text = "O:"
        '
        'txtpc
        '
        Me.txtpc.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtpc.Location = New System.Drawing.Point(303, 96)
        Me.txtpc.Name = "txtpc"
        Me.txtpc.Size = New System.Drawing.Size(40, 21)
        Me.txtpc.TabIndex = 24
        Me.txtpc.Text = "PC:"
        '
        'txtt
        '
        Me.txtt.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtt.Location = New System.Drawing.Point(139, 95)
        Me.txtt.Name = "txtt"
        Me.txtt.Size = New System.Drawing.Size(40, 21)
        Me.txtt.TabIndex = 14
        Me.txtt.Text = "T:"
        '
        'txtlt
        '
        Me.txtlt.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtlt.Location = New System.Drawing.Point(139, 71)
        Me.txtlt.Name = "txtlt"
        Me.txtlt.Size = New System.Drawing.Size(40, 21)
        Me.txtlt.TabIndex = 12
        Me.txtlt.Text = "LT:"
        '
        'txtsn
        '
        Me.txtsn.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtsn.Location = New System.Drawing.Point(139, 47)
        Me.txtsn.Name = "txtsn"
        Me.txtsn.Size = New System.Drawing.Size(40, 21)
        Me.txtsn.TabIndex = 10
        Me.txtsn.Text = "SN:"
        '
        'txts
        '
        Me.txts.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txts.Location = New System.Drawing.Point(139, 23)
        Me.txts.Name = "txts"
        Me.txts.Size = New System.Drawing.Size(40, 21)
        Me.txts.TabIndex = 8
        Me.txts.Text = "S:"
        '
        'chkvolume
        '
        Me.chkvolume.ForeColor = System.Drawing.Color.Purple
        Me.chkvolume.Location = New System.Drawing.Point(193, 117)
        Me.chkvolume.Name = "chkvolume"
        Me.chkvolume.Size = New System.Drawing.Size(111, 24)
        Me.chkvolume.TabIndex = 25
        Me.chkvolume.Text = "Volume"
        '
        'chkhigh
        '
        Me.chkhigh.ForeColor = System.Drawing.Color.Purple
        Me.chkhigh.Location = New System.Drawing.Point(193, 45)
        Me.chkhigh.Name = "chkhigh"
        Me.chkhigh.Size = New System.Drawing.Size(111, 24)
        Me.chkhigh.TabIndex = 19
        Me.chkhigh.Text = "High"
        '
        'chkopen
        '
        Me.chkopen.ForeColor = System.Drawing.Color.Purple
        Me.chkopen.Location = New System.Drawing.Point(194, 23)
        Me.chkopen.Name = "chkopen"
        Me.chkopen.Size = New System.Drawing.Size(103, 24)
        Me.chkopen.TabIndex = 17
        Me.chkopen.Text = "Open"
        '
        'chkpclose
        '
        Me.chkpclose.ForeColor = System.Drawing.Color.Purple
        Me.chkpclose.Location = New System.Drawing.Point(193, 93)
        Me.chkpclose.Name = "chkpclose"
        Me.chkpclose.Size = New System.Drawing.Size(111, 24)
        Me.chkpclose.TabIndex = 23
        Me.chkpclose.Text = "Previous Close"
        '
        'chklttime
        '
        Me.chklttime.ForeColor = System.Drawing.Color.Purple
        Me.chklttime.Location = New System.Drawing.Point(17, 94)
        Me.chklttime.Name = "chklttime"
        Me.chklttime.Size = New System.Drawing.Size(118, 24)
        Me.chklttime.TabIndex = 13
        Me.chklttime.Text = "Last Trade Time"
        '
        'chkltrade
        '
        Me.chkltrade.ForeColor = System.Drawing.Color.Purple
        Me.chkltrade.Location = New System.Drawing.Point(17, 70)
        Me.chkltrade.Name = "chkltrade"
        Me.chkltrade.Size = New System.Drawing.Size(118, 24)
        Me.chkltrade.TabIndex = 11
        Me.chkltrade.Text = "Last Trade"
        '
        'chkshort
        '
        Me.chkshort.ForeColor = System.Drawing.Color.Purple
        Me.chkshort.Location = New System.Drawing.Point(17, 46)
        Me.chkshort.Name = "chkshort"
        Me.chkshort.Size = New System.Drawing.Size(118, 24)
        Me.chkshort.TabIndex = 9
        Me.chkshort.Text = "Short Name"
        '
        'chksymbol
        '
        Me.chksymbol.ForeColor = System.Drawing.Color.Purple
        Me.chksymbol.Location = New System.Drawing.Point(17, 22)
        Me.chksymbol.Name = "chksymbol"
        Me.chksymbol.Size = New System.Drawing.Size(118, 24)
        Me.chksymbol.TabIndex = 7
        Me.chksymbol.Text = "Symbol"
        '
        'cmdsave
        '
        Me.cmdsave.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdsave.ForeColor = System.Drawing.Color.Purple
        Me.cmdsave.Location = New System.Drawing.Point(121, 245)
        Me.cmdsave.Name = "cmdsave"
        Me.cmdsave.Size = New System.Drawing.Size(70, 25)
        Me.cmdsave.TabIndex = 28
        Me.cmdsave.Text = "Save"
        '
        'cmdclose
        '
        Me.cmdclose.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdclose.ForeColor = System.Drawing.Color.Purple
        Me.cmdclose.Location = New System.Drawing.Point(373, 245)
        Me.cmdclose.Name = "cmdclose"
        Me.cmdclose.Size = New System.Drawing.Size(70, 25)
        Me.cmdclose.TabIndex = 29
        Me.cmdclose.Text = "Close"
        '
        'txttime
        '
        Me.txttime.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txttime.Location = New System.Drawing.Point(85, 6)
        Me.txttime.Name = "txttime"
        Me.txttime.Size = New System.Drawing.Size(40, 21)
        Me.txttime.TabIndex = 1
        Me.txttime.Text = "Time:"
        '
        'chktime
        '
        Me.chktime.AutoSize = True
        Me.chktime.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chktime.ForeColor = System.Drawing.Color.Purple
        Me.chktime.Location = New System.Drawing.Point(25, 8)
        Me.chktime.Name = "chktime"
        Me.chktime.Size = New System.Drawing.Size(54, 19)
        Me.chktime.TabIndex = 0
        Me.chktime.Text = "Time"
        Me.chktime.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Purple
        Me.Label1.Location = New System.Drawing.Point(26, 33)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(51, 15)
        Me.Label1.TabIndex = 24
        Me.Label1.Text = "Header:"
        '
        'txtheader
        '
        Me.txtheader.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtheader.Location = New System.Drawing.Point(85, 29)
        Me.txtheader.Name = "txtheader"
        Me.txtheader.Size = New System.Drawing.Size(147, 21)
        Me.txtheader.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Purple
        Me.Label2.Location = New System.Drawing.Point(370, 59)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(62, 15)
        Me.Label2.TabIndex = 26
        Me.Label2.Text = "Message:"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Panel1)
        Me.GroupBox2.Controls.Add(Me.OptSpace)
        Me.GroupBox2.Controls.Add(Me.OptNewline)
        Me.GroupBox2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(238, -1)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(340, 60)
        Me.GroupBox2.TabIndex = 3
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Seperator"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.rdcrlf)
        Me.Panel1.Controls.Add(Me.rdlf)
        Me.Panel1.ForeColor = System.Drawing.Color.Purple
        Me.Panel1.Location = New System.Drawing.Point(93, 10)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(241, 41)
        Me.Panel1.TabIndex = 7
        '
        'rdcrlf
        '
        Me.rdcrlf.AutoSize = True
        Me.rdcrlf.Location = New System.Drawing.Point(3, 4)
        Me.rdcrlf.Name = "rdcrlf"
        Me.rdcrlf.Size = New System.Drawing.Size(112, 34)
        Me.rdcrlf.TabIndex = 1
        Me.rdcrlf.TabStop = True
        Me.rdcrlf.Text = "CarriageReturn" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "LineFeed" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.rdcrlf.UseVisualStyleBackColor = True
        '
        'rdlf
        '
        Me.rdlf.AutoSize = True
        Me.rdlf.Location = New System.Drawing.Point(144, 12)
        Me.rdlf.Name = "rdlf"
        Me.rdlf.Size = New System.Drawing.Size(76, 19)
        Me.rdlf.TabIndex = 0
        Me.rdlf.TabStop = True
        Me.rdlf.Text = "LineFeed"
        Me.rdlf.UseVisualStyleBackColor = True
        '
        'OptSpace
        '
        Me.OptSpace.AutoSize = True
        Me.OptSpace.ForeColor = System.Drawing.Color.Purple
        Me.OptSpace.Location = New System.Drawing.Point(9, 37)
        Me.OptSpace.Name = "OptSpace"
        Me.OptSpace.Size = New System.Drawing.Size(61, 19)
        Me.OptSpace.TabIndex = 5
        Me.OptSpace.TabStop = True
        Me.OptSpace.Text = "Space"
        Me.OptSpace.UseVisualStyleBackColor = True
        '
        'OptNewline
        '
        Me.OptNewline.AutoSize = True
        Me.OptNewline.ForeColor = System.Drawing.Color.Purple
        Me.OptNewline.Location = New System.Drawing.Point(9, 18)
        Me.OptNewline.Name = "OptNewline"
        Me.OptNewline.Size = New System.Drawing.Size(77, 19)
        Me.OptNewline.TabIndex = 4
        Me.OptNewline.TabStop = True
        Me.OptNewline.Text = "New Line"
        Me.OptNewline.UseVisualStyleBackColor = True
        '
        'txtmessage
        '
        Me.txtmessage.Location = New System.Drawing.Point(373, 76)
        Me.txtmessage.Name = "txtmessage"
        Me.txtmessage.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.txtmessage.Size = New System.Drawing.Size(205, 163)
        Me.txtmessage.TabIndex = 289
        Me.txtmessage.Text = ""
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Purple
        Me.Label3.Location = New System.Drawing.Point(33, 216)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(46, 15)
        Me.Label3.TabIndex = 291
        Me.Label3.Text = "Footer:"
        '
        'txtfooter
        '
        Me.txtfooter.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtfooter.Location = New System.Drawing.Point(85, 212)
        Me.txtfooter.Name = "txtfooter"
        Me.txtfooter.Size = New System.Drawing.Size(147, 21)
        Me.txtfooter.TabIndex = 290
        '
        'frmSMSSettings
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.SeaShell
        Me.ClientSize = New System.Drawing.Size(590, 274)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtfooter)
        Me.Controls.Add(Me.txtmessage)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtheader)
        Me.Controls.Add(Me.txttime)
        Me.Controls.Add(Me.chktime)
        Me.Controls.Add(Me.cmdclose)
        Me.Controls.Add(Me.cmdsave)
        Me.Controls.Add(Me.GroupBox1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmSMSSettings"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "SMS Settings"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtv As System.Windows.Forms.TextBox
    Friend WithEvents txth As System.Windows.Forms.TextBox
    Friend WithEvents txto As System.Windows.Forms.TextBox
    Friend WithEvents txtpc As System.Windows.Forms.TextBox
    Friend WithEvents txtt As System.Windows.Forms.TextBox
    Friend WithEvents txtlt As System.Windows.Forms.TextBox
    Friend WithEvents txtsn As System.Windows.Forms.TextBox
    Friend WithEvents txts As System.Windows.Forms.TextBox
    Friend WithEvents chkvolume As System.Windows.Forms.CheckBox
    Friend WithEvents chkhigh As System.Windows.Forms.CheckBox
    Friend WithEvents chkopen As System.Windows.Forms.CheckBox
    Friend WithEvents chkpclose As System.Windows.Forms.CheckBox
    Friend WithEvents chklttime As System.Windows.Forms.CheckBox
    Friend WithEvents chkltrade As System.Windows.Forms.CheckBox
    Friend WithEvents chkshort As System.Windows.Forms.CheckBox
    Friend WithEvents chksymbol As System.Windows.Forms.CheckBox
    Friend WithEvents cmdsave As System.Windows.Forms.Button
    Friend WithEvents cmdclose As System.Windows.Forms.Button
    Friend WithEvents txtl As System.Windows.Forms.TextBox
    Friend WithEvents chklow As System.Windows.Forms.CheckBox
    Friend WithEvents txttime As System.Windows.Forms.TextBox
    Friend WithEvents chktime As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtheader As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents OptSpace As System.Windows.Forms.RadioButton
    Friend WithEvents OptNewline As System.Windows.Forms.RadioButton
    Friend WithEvents txtc As System.Windows.Forms.TextBox
    Friend WithEvents chkchange As System.Windows.Forms.CheckBox
    Friend WithEvents txtmessage As System.Windows.Forms.RichTextBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents rdcrlf As System.Windows.Forms.RadioButton
    Friend WithEvents rdlf As System.Windows.Forms.RadioButton
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtfooter As System.Windows.Forms.TextBox
End Class
