<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmGroupSMSSettings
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmGroupSMSSettings))
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.rdcrlf = New System.Windows.Forms.RadioButton()
        Me.rdlf = New System.Windows.Forms.RadioButton()
        Me.OptSpace = New System.Windows.Forms.RadioButton()
        Me.OptNewline = New System.Windows.Forms.RadioButton()
        Me.txtheader = New System.Windows.Forms.TextBox()
        Me.txttime = New System.Windows.Forms.TextBox()
        Me.chktime = New System.Windows.Forms.CheckBox()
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
        Me.cmbgroup = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cmdclose = New System.Windows.Forms.Button()
        Me.lblcount = New System.Windows.Forms.Label()
        Me.dggroupsetting = New System.Windows.Forms.DataGrid()
        Me.cmdcancel = New System.Windows.Forms.Button()
        Me.cmdnew = New System.Windows.Forms.Button()
        Me.cmddelete = New System.Windows.Forms.Button()
        Me.cmdedit = New System.Windows.Forms.Button()
        Me.cmdsave = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtmessage = New System.Windows.Forms.RichTextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtfooter = New System.Windows.Forms.TextBox()
        Me.GroupBox2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.dggroupsetting, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Panel1)
        Me.GroupBox2.Controls.Add(Me.OptSpace)
        Me.GroupBox2.Controls.Add(Me.OptNewline)
        Me.GroupBox2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(240, 37)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(334, 60)
        Me.GroupBox2.TabIndex = 4
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Seperator"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.rdcrlf)
        Me.Panel1.Controls.Add(Me.rdlf)
        Me.Panel1.ForeColor = System.Drawing.Color.Purple
        Me.Panel1.Location = New System.Drawing.Point(87, 11)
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
        Me.rdcrlf.Text = "CarriageReturn"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"LineFeed"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)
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
        Me.OptSpace.TabIndex = 6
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
        Me.OptNewline.TabIndex = 5
        Me.OptNewline.TabStop = True
        Me.OptNewline.Text = "New Line"
        Me.OptNewline.UseVisualStyleBackColor = True
        '
        'txtheader
        '
        Me.txtheader.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtheader.Location = New System.Drawing.Point(104, 71)
        Me.txtheader.Name = "txtheader"
        Me.txtheader.Size = New System.Drawing.Size(130, 21)
        Me.txtheader.TabIndex = 3
        '
        'txttime
        '
        Me.txttime.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txttime.Location = New System.Drawing.Point(104, 48)
        Me.txttime.Name = "txttime"
        Me.txttime.Size = New System.Drawing.Size(40, 21)
        Me.txttime.TabIndex = 2
        Me.txttime.Text = "Time:"
        '
        'chktime
        '
        Me.chktime.AutoSize = True
        Me.chktime.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chktime.ForeColor = System.Drawing.Color.Purple
        Me.chktime.Location = New System.Drawing.Point(27, 50)
        Me.chktime.Name = "chktime"
        Me.chktime.Size = New System.Drawing.Size(54, 19)
        Me.chktime.TabIndex = 1
        Me.chktime.Text = "Time"
        Me.chktime.UseVisualStyleBackColor = True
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
        Me.GroupBox1.Location = New System.Drawing.Point(14, 97)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(349, 147)
        Me.GroupBox1.TabIndex = 7
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Message Settings"
        '
        'txtc
        '
        Me.txtc.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtc.Location = New System.Drawing.Point(139, 118)
        Me.txtc.Name = "txtc"
        Me.txtc.Size = New System.Drawing.Size(40, 21)
        Me.txtc.TabIndex = 17
        Me.txtc.Text = "C:"
        '
        'chkchange
        '
        Me.chkchange.ForeColor = System.Drawing.Color.Purple
        Me.chkchange.Location = New System.Drawing.Point(17, 117)
        Me.chkchange.Name = "chkchange"
        Me.chkchange.Size = New System.Drawing.Size(118, 24)
        Me.chkchange.TabIndex = 16
        Me.chkchange.Text = "% Change"
        '
        'txtl
        '
        Me.txtl.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtl.Location = New System.Drawing.Point(303, 72)
        Me.txtl.Name = "txtl"
        Me.txtl.Size = New System.Drawing.Size(40, 21)
        Me.txtl.TabIndex = 23
        Me.txtl.Text = "L:"
        '
        'chklow
        '
        Me.chklow.ForeColor = System.Drawing.Color.Purple
        Me.chklow.Location = New System.Drawing.Point(193, 69)
        Me.chklow.Name = "chklow"
        Me.chklow.Size = New System.Drawing.Size(111, 24)
        Me.chklow.TabIndex = 22
        Me.chklow.Text = "Low"
        '
        'txtv
        '
        Me.txtv.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtv.Location = New System.Drawing.Point(303, 120)
        Me.txtv.Name = "txtv"
        Me.txtv.Size = New System.Drawing.Size(40, 21)
        Me.txtv.TabIndex = 27
        Me.txtv.Text = "V:"
        '
        'txth
        '
        Me.txth.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txth.Location = New System.Drawing.Point(303, 47)
        Me.txth.Name = "txth"
        Me.txth.Size = New System.Drawing.Size(40, 21)
        Me.txth.TabIndex = 21
        Me.txth.Text = "H:"
        '
        'txto
        '
        Me.txto.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txto.Location = New System.Drawing.Point(303, 22)
        Me.txto.Name = "txto"
        Me.txto.Size = New System.Drawing.Size(40, 21)
        Me.txto.TabIndex = 19
        Me.txto.Text = "O:"
        '
        'txtpc
        '
        Me.txtpc.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtpc.Location = New System.Drawing.Point(303, 96)
        Me.txtpc.Name = "txtpc"
        Me.txtpc.Size = New System.Drawing.Size(40, 21)
        Me.txtpc.TabIndex = 25
        Me.txtpc.Text = "PC:"
        '
        'txtt
        '
        Me.txtt.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtt.Location = New System.Drawing.Point(139, 95)
        Me.txtt.Name = "txtt"
        Me.txtt.Size = New System.Drawing.Size(40, 21)
        Me.txtt.TabIndex = 15
        Me.txtt.Text = "T:"
        '
        'txtlt
        '
        Me.txtlt.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtlt.Location = New System.Drawing.Point(139, 71)
        Me.txtlt.Name = "txtlt"
        Me.txtlt.Size = New System.Drawing.Size(40, 21)
        Me.txtlt.TabIndex = 13
        Me.txtlt.Text = "LT:"
        '
        'txtsn
        '
        Me.txtsn.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtsn.Location = New System.Drawing.Point(139, 47)
        Me.txtsn.Name = "txtsn"
        Me.txtsn.Size = New System.Drawing.Size(40, 21)
        Me.txtsn.TabIndex = 11
        Me.txtsn.Text = "SN:"
        '
        'txts
        '
        Me.txts.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txts.Location = New System.Drawing.Point(139, 23)
        Me.txts.Name = "txts"
        Me.txts.Size = New System.Drawing.Size(40, 21)
        Me.txts.TabIndex = 9
        Me.txts.Text = "S:"
        '
        'chkvolume
        '
        Me.chkvolume.ForeColor = System.Drawing.Color.Purple
        Me.chkvolume.Location = New System.Drawing.Point(193, 117)
        Me.chkvolume.Name = "chkvolume"
        Me.chkvolume.Size = New System.Drawing.Size(111, 24)
        Me.chkvolume.TabIndex = 26
        Me.chkvolume.Text = "Volume"
        '
        'chkhigh
        '
        Me.chkhigh.ForeColor = System.Drawing.Color.Purple
        Me.chkhigh.Location = New System.Drawing.Point(193, 45)
        Me.chkhigh.Name = "chkhigh"
        Me.chkhigh.Size = New System.Drawing.Size(111, 24)
        Me.chkhigh.TabIndex = 20
        Me.chkhigh.Text = "High"
        '
        'chkopen
        '
        Me.chkopen.ForeColor = System.Drawing.Color.Purple
        Me.chkopen.Location = New System.Drawing.Point(194, 23)
        Me.chkopen.Name = "chkopen"
        Me.chkopen.Size = New System.Drawing.Size(103, 24)
        Me.chkopen.TabIndex = 18
        Me.chkopen.Text = "Open"
        '
        'chkpclose
        '
        Me.chkpclose.ForeColor = System.Drawing.Color.Purple
        Me.chkpclose.Location = New System.Drawing.Point(193, 93)
        Me.chkpclose.Name = "chkpclose"
        Me.chkpclose.Size = New System.Drawing.Size(111, 24)
        Me.chkpclose.TabIndex = 24
        Me.chkpclose.Text = "Previous Close"
        '
        'chklttime
        '
        Me.chklttime.ForeColor = System.Drawing.Color.Purple
        Me.chklttime.Location = New System.Drawing.Point(17, 94)
        Me.chklttime.Name = "chklttime"
        Me.chklttime.Size = New System.Drawing.Size(118, 24)
        Me.chklttime.TabIndex = 14
        Me.chklttime.Text = "Last Trade Time"
        '
        'chkltrade
        '
        Me.chkltrade.ForeColor = System.Drawing.Color.Purple
        Me.chkltrade.Location = New System.Drawing.Point(17, 70)
        Me.chkltrade.Name = "chkltrade"
        Me.chkltrade.Size = New System.Drawing.Size(118, 24)
        Me.chkltrade.TabIndex = 12
        Me.chkltrade.Text = "Last Trade"
        '
        'chkshort
        '
        Me.chkshort.ForeColor = System.Drawing.Color.Purple
        Me.chkshort.Location = New System.Drawing.Point(17, 46)
        Me.chkshort.Name = "chkshort"
        Me.chkshort.Size = New System.Drawing.Size(118, 24)
        Me.chkshort.TabIndex = 10
        Me.chkshort.Text = "Short Name"
        '
        'chksymbol
        '
        Me.chksymbol.ForeColor = System.Drawing.Color.Purple
        Me.chksymbol.Location = New System.Drawing.Point(17, 22)
        Me.chksymbol.Name = "chksymbol"
        Me.chksymbol.Size = New System.Drawing.Size(118, 24)
        Me.chksymbol.TabIndex = 8
        Me.chksymbol.Text = "Symbol"
        '
        'cmbgroup
        '
        Me.cmbgroup.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbgroup.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbgroup.Location = New System.Drawing.Point(104, 12)
        Me.cmbgroup.Name = "cmbgroup"
        Me.cmbgroup.Size = New System.Drawing.Size(155, 23)
        Me.cmbgroup.TabIndex = 0
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Purple
        Me.Label5.Location = New System.Drawing.Point(20, 14)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(80, 15)
        Me.Label5.TabIndex = 297
        Me.Label5.Text = "Group Name:"
        '
        'cmdclose
        '
        Me.cmdclose.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdclose.ForeColor = System.Drawing.Color.Purple
        Me.cmdclose.Location = New System.Drawing.Point(369, 547)
        Me.cmdclose.Name = "cmdclose"
        Me.cmdclose.Size = New System.Drawing.Size(70, 24)
        Me.cmdclose.TabIndex = 35
        Me.cmdclose.Text = "Close"
        '
        'lblcount
        '
        Me.lblcount.AutoSize = True
        Me.lblcount.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcount.ForeColor = System.Drawing.Color.Purple
        Me.lblcount.Location = New System.Drawing.Point(673, 268)
        Me.lblcount.Name = "lblcount"
        Me.lblcount.Size = New System.Drawing.Size(24, 16)
        Me.lblcount.TabIndex = 306
        Me.lblcount.Text = "<>"
        '
        'dggroupsetting
        '
        Me.dggroupsetting.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.dggroupsetting.CaptionFont = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dggroupsetting.DataMember = ""
        Me.dggroupsetting.HeaderFont = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dggroupsetting.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.dggroupsetting.Location = New System.Drawing.Point(7, 286)
        Me.dggroupsetting.Name = "dggroupsetting"
        Me.dggroupsetting.PreferredColumnWidth = 120
        Me.dggroupsetting.ReadOnly = True
        Me.dggroupsetting.RowHeaderWidth = 20
        Me.dggroupsetting.Size = New System.Drawing.Size(794, 257)
        Me.dggroupsetting.TabIndex = 34
        '
        'cmdcancel
        '
        Me.cmdcancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdcancel.ForeColor = System.Drawing.Color.Purple
        Me.cmdcancel.Location = New System.Drawing.Point(654, 140)
        Me.cmdcancel.Name = "cmdcancel"
        Me.cmdcancel.Size = New System.Drawing.Size(69, 25)
        Me.cmdcancel.TabIndex = 33
        Me.cmdcancel.Text = "Cancel"
        '
        'cmdnew
        '
        Me.cmdnew.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdnew.ForeColor = System.Drawing.Color.Purple
        Me.cmdnew.Location = New System.Drawing.Point(598, 60)
        Me.cmdnew.Name = "cmdnew"
        Me.cmdnew.Size = New System.Drawing.Size(58, 25)
        Me.cmdnew.TabIndex = 29
        Me.cmdnew.Text = "Add"
        '
        'cmddelete
        '
        Me.cmddelete.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmddelete.ForeColor = System.Drawing.Color.Purple
        Me.cmddelete.Location = New System.Drawing.Point(654, 90)
        Me.cmddelete.Name = "cmddelete"
        Me.cmddelete.Size = New System.Drawing.Size(69, 25)
        Me.cmddelete.TabIndex = 32
        Me.cmddelete.Text = "Delete"
        '
        'cmdedit
        '
        Me.cmdedit.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdedit.ForeColor = System.Drawing.Color.Purple
        Me.cmdedit.Location = New System.Drawing.Point(654, 31)
        Me.cmdedit.Name = "cmdedit"
        Me.cmdedit.Size = New System.Drawing.Size(69, 25)
        Me.cmdedit.TabIndex = 30
        Me.cmdedit.Text = "Edit"
        '
        'cmdsave
        '
        Me.cmdsave.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdsave.ForeColor = System.Drawing.Color.Purple
        Me.cmdsave.Location = New System.Drawing.Point(722, 60)
        Me.cmdsave.Name = "cmdsave"
        Me.cmdsave.Size = New System.Drawing.Size(69, 24)
        Me.cmdsave.TabIndex = 31
        Me.cmdsave.Text = "Save"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Purple
        Me.Label2.Location = New System.Drawing.Point(369, 97)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(62, 15)
        Me.Label2.TabIndex = 307
        Me.Label2.Text = "Message:"
        '
        'txtmessage
        '
        Me.txtmessage.Location = New System.Drawing.Point(369, 114)
        Me.txtmessage.Name = "txtmessage"
        Me.txtmessage.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.txtmessage.Size = New System.Drawing.Size(205, 130)
        Me.txtmessage.TabIndex = 308
        Me.txtmessage.Text = ""
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Purple
        Me.Label1.Location = New System.Drawing.Point(49, 72)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(51, 15)
        Me.Label1.TabIndex = 309
        Me.Label1.Text = "Header:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Purple
        Me.Label3.Location = New System.Drawing.Point(54, 257)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(46, 15)
        Me.Label3.TabIndex = 311
        Me.Label3.Text = "Footer:"
        '
        'txtfooter
        '
        Me.txtfooter.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtfooter.Location = New System.Drawing.Point(104, 253)
        Me.txtfooter.Name = "txtfooter"
        Me.txtfooter.Size = New System.Drawing.Size(147, 21)
        Me.txtfooter.TabIndex = 310
        '
        'frmGroupSMSSettings
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.SeaShell
        Me.ClientSize = New System.Drawing.Size(808, 575)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtfooter)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtmessage)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cmdclose)
        Me.Controls.Add(Me.lblcount)
        Me.Controls.Add(Me.dggroupsetting)
        Me.Controls.Add(Me.cmdcancel)
        Me.Controls.Add(Me.cmdnew)
        Me.Controls.Add(Me.cmddelete)
        Me.Controls.Add(Me.cmdedit)
        Me.Controls.Add(Me.cmdsave)
        Me.Controls.Add(Me.cmbgroup)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.txtheader)
        Me.Controls.Add(Me.txttime)
        Me.Controls.Add(Me.chktime)
        Me.Controls.Add(Me.GroupBox1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmGroupSMSSettings"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Groupwise SMS Settings"
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.dggroupsetting, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents OptSpace As System.Windows.Forms.RadioButton
    Friend WithEvents OptNewline As System.Windows.Forms.RadioButton
    Friend WithEvents txtheader As System.Windows.Forms.TextBox
    Friend WithEvents txttime As System.Windows.Forms.TextBox
    Friend WithEvents chktime As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtc As System.Windows.Forms.TextBox
    Friend WithEvents chkchange As System.Windows.Forms.CheckBox
    Friend WithEvents txtl As System.Windows.Forms.TextBox
    Friend WithEvents chklow As System.Windows.Forms.CheckBox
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
    Friend WithEvents cmbgroup As System.Windows.Forms.ComboBox
    Private WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cmdclose As System.Windows.Forms.Button
    Friend WithEvents lblcount As System.Windows.Forms.Label
    Friend WithEvents dggroupsetting As System.Windows.Forms.DataGrid
    Friend WithEvents cmdcancel As System.Windows.Forms.Button
    Friend WithEvents cmdnew As System.Windows.Forms.Button
    Friend WithEvents cmddelete As System.Windows.Forms.Button
    Friend WithEvents cmdedit As System.Windows.Forms.Button
    Friend WithEvents cmdsave As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtmessage As System.Windows.Forms.RichTextBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents rdcrlf As System.Windows.Forms.RadioButton
    Friend WithEvents rdlf As System.Windows.Forms.RadioButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtfooter As System.Windows.Forms.TextBox
End Class
