<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmQuickSMS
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmQuickSMS))
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtmobile = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.chkcontact = New System.Windows.Forms.CheckedListBox
        Me.chkgroup = New System.Windows.Forms.CheckedListBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.rdoselection = New System.Windows.Forms.RadioButton
        Me.rdoself = New System.Windows.Forms.RadioButton
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.rdonew = New System.Windows.Forms.RadioButton
        Me.rdocustomized = New System.Windows.Forms.RadioButton
        Me.Panelscript = New System.Windows.Forms.Panel
        Me.Label1 = New System.Windows.Forms.Label
        Me.chkscript = New System.Windows.Forms.CheckedListBox
        Me.Panelformat = New System.Windows.Forms.Panel
        Me.txtc = New System.Windows.Forms.TextBox
        Me.chkchange = New System.Windows.Forms.CheckBox
        Me.txtl = New System.Windows.Forms.TextBox
        Me.chklow = New System.Windows.Forms.CheckBox
        Me.txtv = New System.Windows.Forms.TextBox
        Me.txth = New System.Windows.Forms.TextBox
        Me.txto = New System.Windows.Forms.TextBox
        Me.txtpc = New System.Windows.Forms.TextBox
        Me.txtt = New System.Windows.Forms.TextBox
        Me.txtlt = New System.Windows.Forms.TextBox
        Me.txtsn = New System.Windows.Forms.TextBox
        Me.txts = New System.Windows.Forms.TextBox
        Me.chkvolume = New System.Windows.Forms.CheckBox
        Me.chkhigh = New System.Windows.Forms.CheckBox
        Me.chkopen = New System.Windows.Forms.CheckBox
        Me.chkpclose = New System.Windows.Forms.CheckBox
        Me.chklttime = New System.Windows.Forms.CheckBox
        Me.chkltrade = New System.Windows.Forms.CheckBox
        Me.chkshort = New System.Windows.Forms.CheckBox
        Me.chksymbol = New System.Windows.Forms.CheckBox
        Me.cmdsend = New System.Windows.Forms.Button
        Me.cmdclose = New System.Windows.Forms.Button
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.rdocontacts = New System.Windows.Forms.RadioButton
        Me.rdogroups = New System.Windows.Forms.RadioButton
        Me.rdomobile = New System.Windows.Forms.RadioButton
        Me.Panelmobile = New System.Windows.Forms.Panel
        Me.Panelgroup = New System.Windows.Forms.Panel
        Me.Panelcontact = New System.Windows.Forms.Panel
        Me.txtmessage = New System.Windows.Forms.RichTextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.Panelscript.SuspendLayout()
        Me.Panelformat.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.Panelmobile.SuspendLayout()
        Me.Panelgroup.SuspendLayout()
        Me.Panelcontact.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Purple
        Me.Label6.Location = New System.Drawing.Point(18, 6)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(54, 15)
        Me.Label6.TabIndex = 111
        Me.Label6.Text = "Contacts"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Purple
        Me.Label5.Location = New System.Drawing.Point(18, 9)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(47, 15)
        Me.Label5.TabIndex = 110
        Me.Label5.Text = "Groups"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Purple
        Me.Label4.Location = New System.Drawing.Point(6, 12)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(64, 15)
        Me.Label4.TabIndex = 109
        Me.Label4.Text = "Mobile No"
        '
        'txtmobile
        '
        Me.txtmobile.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtmobile.Location = New System.Drawing.Point(9, 30)
        Me.txtmobile.Name = "txtmobile"
        Me.txtmobile.Size = New System.Drawing.Size(136, 21)
        Me.txtmobile.TabIndex = 0
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Purple
        Me.Label3.Location = New System.Drawing.Point(312, 67)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(39, 15)
        Me.Label3.TabIndex = 108
        Me.Label3.Text = "Send:"
        '
        'chkcontact
        '
        Me.chkcontact.CheckOnClick = True
        Me.chkcontact.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkcontact.FormattingEnabled = True
        Me.chkcontact.Location = New System.Drawing.Point(21, 22)
        Me.chkcontact.Name = "chkcontact"
        Me.chkcontact.Size = New System.Drawing.Size(157, 68)
        Me.chkcontact.TabIndex = 2
        '
        'chkgroup
        '
        Me.chkgroup.CheckOnClick = True
        Me.chkgroup.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkgroup.FormattingEnabled = True
        Me.chkgroup.Location = New System.Drawing.Point(21, 25)
        Me.chkgroup.Name = "chkgroup"
        Me.chkgroup.Size = New System.Drawing.Size(157, 68)
        Me.chkgroup.TabIndex = 1
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.rdoselection)
        Me.GroupBox1.Controls.Add(Me.rdoself)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(11, 117)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(180, 76)
        Me.GroupBox1.TabIndex = 3
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Scripts"
        '
        'rdoselection
        '
        Me.rdoselection.AutoSize = True
        Me.rdoselection.ForeColor = System.Drawing.Color.Purple
        Me.rdoselection.Location = New System.Drawing.Point(6, 43)
        Me.rdoselection.Name = "rdoselection"
        Me.rdoselection.Size = New System.Drawing.Size(85, 19)
        Me.rdoselection.TabIndex = 5
        Me.rdoselection.TabStop = True
        Me.rdoselection.Text = "Selection"
        Me.rdoselection.UseVisualStyleBackColor = True
        '
        'rdoself
        '
        Me.rdoself.AutoSize = True
        Me.rdoself.ForeColor = System.Drawing.Color.Purple
        Me.rdoself.Location = New System.Drawing.Point(6, 19)
        Me.rdoself.Name = "rdoself"
        Me.rdoself.Size = New System.Drawing.Size(50, 19)
        Me.rdoself.TabIndex = 4
        Me.rdoself.TabStop = True
        Me.rdoself.Text = "Self"
        Me.rdoself.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.rdonew)
        Me.GroupBox2.Controls.Add(Me.rdocustomized)
        Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(11, 199)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(180, 76)
        Me.GroupBox2.TabIndex = 6
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "SMS Format"
        '
        'rdonew
        '
        Me.rdonew.AutoSize = True
        Me.rdonew.ForeColor = System.Drawing.Color.Purple
        Me.rdonew.Location = New System.Drawing.Point(6, 43)
        Me.rdonew.Name = "rdonew"
        Me.rdonew.Size = New System.Drawing.Size(102, 19)
        Me.rdonew.TabIndex = 8
        Me.rdonew.TabStop = True
        Me.rdonew.Text = "New Format"
        Me.rdonew.UseVisualStyleBackColor = True
        '
        'rdocustomized
        '
        Me.rdocustomized.AutoSize = True
        Me.rdocustomized.ForeColor = System.Drawing.Color.Purple
        Me.rdocustomized.Location = New System.Drawing.Point(6, 19)
        Me.rdocustomized.Name = "rdocustomized"
        Me.rdocustomized.Size = New System.Drawing.Size(100, 19)
        Me.rdocustomized.TabIndex = 7
        Me.rdocustomized.TabStop = True
        Me.rdocustomized.Text = "Customized"
        Me.rdocustomized.UseVisualStyleBackColor = True
        '
        'Panelscript
        '
        Me.Panelscript.Controls.Add(Me.Label1)
        Me.Panelscript.Controls.Add(Me.chkscript)
        Me.Panelscript.Location = New System.Drawing.Point(197, 110)
        Me.Panelscript.Name = "Panelscript"
        Me.Panelscript.Size = New System.Drawing.Size(196, 88)
        Me.Panelscript.TabIndex = 9
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Purple
        Me.Label1.Location = New System.Drawing.Point(18, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(44, 15)
        Me.Label1.TabIndex = 112
        Me.Label1.Text = "Scripts"
        '
        'chkscript
        '
        Me.chkscript.CheckOnClick = True
        Me.chkscript.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkscript.FormattingEnabled = True
        Me.chkscript.Location = New System.Drawing.Point(21, 16)
        Me.chkscript.Name = "chkscript"
        Me.chkscript.Size = New System.Drawing.Size(157, 68)
        Me.chkscript.TabIndex = 10
        '
        'Panelformat
        '
        Me.Panelformat.Controls.Add(Me.txtc)
        Me.Panelformat.Controls.Add(Me.chkchange)
        Me.Panelformat.Controls.Add(Me.txtl)
        Me.Panelformat.Controls.Add(Me.chklow)
        Me.Panelformat.Controls.Add(Me.txtv)
        Me.Panelformat.Controls.Add(Me.txth)
        Me.Panelformat.Controls.Add(Me.txto)
        Me.Panelformat.Controls.Add(Me.txtpc)
        Me.Panelformat.Controls.Add(Me.txtt)
        Me.Panelformat.Controls.Add(Me.txtlt)
        Me.Panelformat.Controls.Add(Me.txtsn)
        Me.Panelformat.Controls.Add(Me.txts)
        Me.Panelformat.Controls.Add(Me.chkvolume)
        Me.Panelformat.Controls.Add(Me.chkhigh)
        Me.Panelformat.Controls.Add(Me.chkopen)
        Me.Panelformat.Controls.Add(Me.chkpclose)
        Me.Panelformat.Controls.Add(Me.chklttime)
        Me.Panelformat.Controls.Add(Me.chkltrade)
        Me.Panelformat.Controls.Add(Me.chkshort)
        Me.Panelformat.Controls.Add(Me.chksymbol)
        Me.Panelformat.Location = New System.Drawing.Point(197, 202)
        Me.Panelformat.Name = "Panelformat"
        Me.Panelformat.Size = New System.Drawing.Size(363, 128)
        Me.Panelformat.TabIndex = 11
        '
        'txtc
        '
        Me.txtc.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtc.Location = New System.Drawing.Point(142, 100)
        Me.txtc.Name = "txtc"
        Me.txtc.Size = New System.Drawing.Size(40, 21)
        Me.txtc.TabIndex = 21
        Me.txtc.Text = "C:"
        '
        'chkchange
        '
        Me.chkchange.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkchange.ForeColor = System.Drawing.Color.Purple
        Me.chkchange.Location = New System.Drawing.Point(10, 99)
        Me.chkchange.Name = "chkchange"
        Me.chkchange.Size = New System.Drawing.Size(130, 24)
        Me.chkchange.TabIndex = 20
        Me.chkchange.Text = "% Change"
        '
        'txtl
        '
        Me.txtl.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtl.Location = New System.Drawing.Point(311, 54)
        Me.txtl.Name = "txtl"
        Me.txtl.Size = New System.Drawing.Size(40, 21)
        Me.txtl.TabIndex = 27
        Me.txtl.Text = "L:"
        '
        'chklow
        '
        Me.chklow.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chklow.ForeColor = System.Drawing.Color.Purple
        Me.chklow.Location = New System.Drawing.Point(188, 51)
        Me.chklow.Name = "chklow"
        Me.chklow.Size = New System.Drawing.Size(121, 24)
        Me.chklow.TabIndex = 26
        Me.chklow.Text = "Low"
        '
        'txtv
        '
        Me.txtv.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtv.Location = New System.Drawing.Point(311, 102)
        Me.txtv.Name = "txtv"
        Me.txtv.Size = New System.Drawing.Size(40, 21)
        Me.txtv.TabIndex = 31
        Me.txtv.Text = "V:"
        '
        'txth
        '
        Me.txth.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txth.Location = New System.Drawing.Point(311, 29)
        Me.txth.Name = "txth"
        Me.txth.Size = New System.Drawing.Size(40, 21)
        Me.txth.TabIndex = 25
        Me.txth.Text = "H:"
        '
        'txto
        '
        Me.txto.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txto.Location = New System.Drawing.Point(311, 4)
        Me.txto.Name = "txto"
        Me.txto.Size = New System.Drawing.Size(40, 21)
        Me.txto.TabIndex = 23
        Me.txto.Text = "O:"
        '
        'txtpc
        '
        Me.txtpc.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtpc.Location = New System.Drawing.Point(311, 78)
        Me.txtpc.Name = "txtpc"
        Me.txtpc.Size = New System.Drawing.Size(40, 21)
        Me.txtpc.TabIndex = 29
        Me.txtpc.Text = "PC:"
        '
        'txtt
        '
        Me.txtt.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtt.Location = New System.Drawing.Point(142, 76)
        Me.txtt.Name = "txtt"
        Me.txtt.Size = New System.Drawing.Size(40, 21)
        Me.txtt.TabIndex = 19
        Me.txtt.Text = "T:"
        '
        'txtlt
        '
        Me.txtlt.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtlt.Location = New System.Drawing.Point(142, 52)
        Me.txtlt.Name = "txtlt"
        Me.txtlt.Size = New System.Drawing.Size(40, 21)
        Me.txtlt.TabIndex = 17
        Me.txtlt.Text = "LT:"
        '
        'txtsn
        '
        Me.txtsn.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtsn.Location = New System.Drawing.Point(142, 28)
        Me.txtsn.Name = "txtsn"
        Me.txtsn.Size = New System.Drawing.Size(40, 21)
        Me.txtsn.TabIndex = 15
        Me.txtsn.Text = "SN:"
        '
        'txts
        '
        Me.txts.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txts.Location = New System.Drawing.Point(142, 4)
        Me.txts.Name = "txts"
        Me.txts.Size = New System.Drawing.Size(40, 21)
        Me.txts.TabIndex = 13
        Me.txts.Text = "S:"
        '
        'chkvolume
        '
        Me.chkvolume.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkvolume.ForeColor = System.Drawing.Color.Purple
        Me.chkvolume.Location = New System.Drawing.Point(188, 99)
        Me.chkvolume.Name = "chkvolume"
        Me.chkvolume.Size = New System.Drawing.Size(121, 24)
        Me.chkvolume.TabIndex = 30
        Me.chkvolume.Text = "Volume"
        '
        'chkhigh
        '
        Me.chkhigh.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkhigh.ForeColor = System.Drawing.Color.Purple
        Me.chkhigh.Location = New System.Drawing.Point(188, 27)
        Me.chkhigh.Name = "chkhigh"
        Me.chkhigh.Size = New System.Drawing.Size(121, 24)
        Me.chkhigh.TabIndex = 24
        Me.chkhigh.Text = "High"
        '
        'chkopen
        '
        Me.chkopen.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkopen.ForeColor = System.Drawing.Color.Purple
        Me.chkopen.Location = New System.Drawing.Point(188, 3)
        Me.chkopen.Name = "chkopen"
        Me.chkopen.Size = New System.Drawing.Size(121, 24)
        Me.chkopen.TabIndex = 22
        Me.chkopen.Text = "Open"
        '
        'chkpclose
        '
        Me.chkpclose.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkpclose.ForeColor = System.Drawing.Color.Purple
        Me.chkpclose.Location = New System.Drawing.Point(188, 75)
        Me.chkpclose.Name = "chkpclose"
        Me.chkpclose.Size = New System.Drawing.Size(121, 24)
        Me.chkpclose.TabIndex = 28
        Me.chkpclose.Text = "Previous Close"
        '
        'chklttime
        '
        Me.chklttime.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chklttime.ForeColor = System.Drawing.Color.Purple
        Me.chklttime.Location = New System.Drawing.Point(10, 75)
        Me.chklttime.Name = "chklttime"
        Me.chklttime.Size = New System.Drawing.Size(130, 24)
        Me.chklttime.TabIndex = 18
        Me.chklttime.Text = "Last Trade Time"
        '
        'chkltrade
        '
        Me.chkltrade.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkltrade.ForeColor = System.Drawing.Color.Purple
        Me.chkltrade.Location = New System.Drawing.Point(10, 51)
        Me.chkltrade.Name = "chkltrade"
        Me.chkltrade.Size = New System.Drawing.Size(130, 24)
        Me.chkltrade.TabIndex = 16
        Me.chkltrade.Text = "Last Trade"
        '
        'chkshort
        '
        Me.chkshort.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkshort.ForeColor = System.Drawing.Color.Purple
        Me.chkshort.Location = New System.Drawing.Point(10, 27)
        Me.chkshort.Name = "chkshort"
        Me.chkshort.Size = New System.Drawing.Size(130, 24)
        Me.chkshort.TabIndex = 14
        Me.chkshort.Text = "Short Name"
        '
        'chksymbol
        '
        Me.chksymbol.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chksymbol.ForeColor = System.Drawing.Color.Purple
        Me.chksymbol.Location = New System.Drawing.Point(10, 3)
        Me.chksymbol.Name = "chksymbol"
        Me.chksymbol.Size = New System.Drawing.Size(130, 24)
        Me.chksymbol.TabIndex = 12
        Me.chksymbol.Text = "Symbol"
        '
        'cmdsend
        '
        Me.cmdsend.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdsend.ForeColor = System.Drawing.Color.Purple
        Me.cmdsend.Location = New System.Drawing.Point(197, 336)
        Me.cmdsend.Name = "cmdsend"
        Me.cmdsend.Size = New System.Drawing.Size(69, 24)
        Me.cmdsend.TabIndex = 32
        Me.cmdsend.Text = "Send"
        '
        'cmdclose
        '
        Me.cmdclose.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdclose.ForeColor = System.Drawing.Color.Purple
        Me.cmdclose.Location = New System.Drawing.Point(466, 336)
        Me.cmdclose.Name = "cmdclose"
        Me.cmdclose.Size = New System.Drawing.Size(70, 25)
        Me.cmdclose.TabIndex = 33
        Me.cmdclose.Text = "Close"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.rdocontacts)
        Me.GroupBox3.Controls.Add(Me.rdogroups)
        Me.GroupBox3.Controls.Add(Me.rdomobile)
        Me.GroupBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.Location = New System.Drawing.Point(11, 12)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(180, 99)
        Me.GroupBox3.TabIndex = 112
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "SMS Send To"
        '
        'rdocontacts
        '
        Me.rdocontacts.AutoSize = True
        Me.rdocontacts.ForeColor = System.Drawing.Color.Purple
        Me.rdocontacts.Location = New System.Drawing.Point(6, 68)
        Me.rdocontacts.Name = "rdocontacts"
        Me.rdocontacts.Size = New System.Drawing.Size(80, 19)
        Me.rdocontacts.TabIndex = 6
        Me.rdocontacts.TabStop = True
        Me.rdocontacts.Text = "Contacts"
        Me.rdocontacts.UseVisualStyleBackColor = True
        '
        'rdogroups
        '
        Me.rdogroups.AutoSize = True
        Me.rdogroups.ForeColor = System.Drawing.Color.Purple
        Me.rdogroups.Location = New System.Drawing.Point(6, 43)
        Me.rdogroups.Name = "rdogroups"
        Me.rdogroups.Size = New System.Drawing.Size(71, 19)
        Me.rdogroups.TabIndex = 5
        Me.rdogroups.TabStop = True
        Me.rdogroups.Text = "Groups"
        Me.rdogroups.UseVisualStyleBackColor = True
        '
        'rdomobile
        '
        Me.rdomobile.AutoSize = True
        Me.rdomobile.ForeColor = System.Drawing.Color.Purple
        Me.rdomobile.Location = New System.Drawing.Point(6, 19)
        Me.rdomobile.Name = "rdomobile"
        Me.rdomobile.Size = New System.Drawing.Size(91, 19)
        Me.rdomobile.TabIndex = 4
        Me.rdomobile.TabStop = True
        Me.rdomobile.Text = "Mobile No"
        Me.rdomobile.UseVisualStyleBackColor = True
        '
        'Panelmobile
        '
        Me.Panelmobile.Controls.Add(Me.txtmobile)
        Me.Panelmobile.Controls.Add(Me.Label4)
        Me.Panelmobile.Location = New System.Drawing.Point(198, 15)
        Me.Panelmobile.Name = "Panelmobile"
        Me.Panelmobile.Size = New System.Drawing.Size(195, 96)
        Me.Panelmobile.TabIndex = 113
        '
        'Panelgroup
        '
        Me.Panelgroup.Controls.Add(Me.chkgroup)
        Me.Panelgroup.Controls.Add(Me.Label5)
        Me.Panelgroup.Location = New System.Drawing.Point(399, 15)
        Me.Panelgroup.Name = "Panelgroup"
        Me.Panelgroup.Size = New System.Drawing.Size(195, 96)
        Me.Panelgroup.TabIndex = 114
        '
        'Panelcontact
        '
        Me.Panelcontact.Controls.Add(Me.chkcontact)
        Me.Panelcontact.Controls.Add(Me.Label6)
        Me.Panelcontact.Location = New System.Drawing.Point(600, 15)
        Me.Panelcontact.Name = "Panelcontact"
        Me.Panelcontact.Size = New System.Drawing.Size(195, 96)
        Me.Panelcontact.TabIndex = 115
        '
        'txtmessage
        '
        Me.txtmessage.Location = New System.Drawing.Point(566, 202)
        Me.txtmessage.Name = "txtmessage"
        Me.txtmessage.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.txtmessage.Size = New System.Drawing.Size(178, 130)
        Me.txtmessage.TabIndex = 291
        Me.txtmessage.Text = ""
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Purple
        Me.Label2.Location = New System.Drawing.Point(563, 185)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(62, 15)
        Me.Label2.TabIndex = 290
        Me.Label2.Text = "Message:"
        '
        'frmQuickSMS
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.SeaShell
        Me.ClientSize = New System.Drawing.Size(751, 368)
        Me.Controls.Add(Me.txtmessage)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Panelcontact)
        Me.Controls.Add(Me.Panelgroup)
        Me.Controls.Add(Me.Panelmobile)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.cmdsend)
        Me.Controls.Add(Me.cmdclose)
        Me.Controls.Add(Me.Panelformat)
        Me.Controls.Add(Me.Panelscript)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label3)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmQuickSMS"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Quick SMS"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.Panelscript.ResumeLayout(False)
        Me.Panelscript.PerformLayout()
        Me.Panelformat.ResumeLayout(False)
        Me.Panelformat.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.Panelmobile.ResumeLayout(False)
        Me.Panelmobile.PerformLayout()
        Me.Panelgroup.ResumeLayout(False)
        Me.Panelgroup.PerformLayout()
        Me.Panelcontact.ResumeLayout(False)
        Me.Panelcontact.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Private WithEvents txtmobile As System.Windows.Forms.TextBox
    Private WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents chkcontact As System.Windows.Forms.CheckedListBox
    Friend WithEvents chkgroup As System.Windows.Forms.CheckedListBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents rdoselection As System.Windows.Forms.RadioButton
    Friend WithEvents rdoself As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents rdonew As System.Windows.Forms.RadioButton
    Friend WithEvents rdocustomized As System.Windows.Forms.RadioButton
    Friend WithEvents Panelscript As System.Windows.Forms.Panel
    Friend WithEvents chkscript As System.Windows.Forms.CheckedListBox
    Friend WithEvents Panelformat As System.Windows.Forms.Panel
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
    Friend WithEvents cmdsend As System.Windows.Forms.Button
    Friend WithEvents cmdclose As System.Windows.Forms.Button
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents rdocontacts As System.Windows.Forms.RadioButton
    Friend WithEvents rdogroups As System.Windows.Forms.RadioButton
    Friend WithEvents rdomobile As System.Windows.Forms.RadioButton
    Friend WithEvents Panelmobile As System.Windows.Forms.Panel
    Friend WithEvents Panelgroup As System.Windows.Forms.Panel
    Friend WithEvents Panelcontact As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtc As System.Windows.Forms.TextBox
    Friend WithEvents chkchange As System.Windows.Forms.CheckBox
    Friend WithEvents txtmessage As System.Windows.Forms.RichTextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
End Class
