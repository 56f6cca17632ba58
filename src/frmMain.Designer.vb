Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.MasterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuclient = New System.Windows.Forms.ToolStripMenuItem
        Me.ClientManagementAutoReplyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuscript = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuwebitem = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuformulaitem = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuexcelitem = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuclientalert = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuclientsearch = New System.Windows.Forms.ToolStripMenuItem
        Me.mnutemplate = New System.Windows.Forms.ToolStripMenuItem
        Me.ScriptToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuclientscript = New System.Windows.Forms.ToolStripMenuItem
        Me.mnugroupscript = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuscriptdetail = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuunresolved = New System.Windows.Forms.ToolStripMenuItem
        Me.ScheToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.mnufixed = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuvariable = New System.Windows.Forms.ToolStripMenuItem
        Me.mnucligroup = New System.Windows.Forms.ToolStripMenuItem
        Me.mnugrpclient = New System.Windows.Forms.ToolStripMenuItem
        Me.mnumisscligr = New System.Windows.Forms.ToolStripMenuItem
        Me.mnumissgrcli = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuinstantsms = New System.Windows.Forms.ToolStripMenuItem
        Me.mnusendtips = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuquicksms = New System.Windows.Forms.ToolStripMenuItem
        Me.mnufile2sms = New System.Windows.Forms.ToolStripMenuItem
        Me.mnubuyselltips = New System.Windows.Forms.ToolStripMenuItem
        Me.mnualert = New System.Windows.Forms.ToolStripMenuItem
        Me.HttpApi = New System.Windows.Forms.ToolStripMenuItem
        Me.HTTPPortToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AutoReplySettingsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AssignValidityToAllToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.mnusettings = New System.Windows.Forms.ToolStripMenuItem
        Me.mnugateway = New System.Windows.Forms.ToolStripMenuItem
        Me.mnudate = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuwebsetting = New System.Windows.Forms.ToolStripMenuItem
        Me.mnusmssetting = New System.Windows.Forms.ToolStripMenuItem
        Me.SMSSettingGroupToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.mnusmscount = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuodinstop = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuselectodin = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuexcelsetting = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuautorepset = New System.Windows.Forms.ToolStripMenuItem
        Me.mnusmspost = New System.Windows.Forms.ToolStripMenuItem
        Me.mnugroupscrsetting = New System.Windows.Forms.ToolStripMenuItem
        Me.mnugrouptextsetting = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuregister = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuunregister = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuaboutus = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuexit = New System.Windows.Forms.ToolStripMenuItem
        Me.cmdstartextract = New System.Windows.Forms.Button
        Me.cmdstopextract = New System.Windows.Forms.Button
        Me.cmdstopsend = New System.Windows.Forms.Button
        Me.cmdstartsend = New System.Windows.Forms.Button
        Me.cmbclient = New System.Windows.Forms.ComboBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.dgscriptinfo = New System.Windows.Forms.DataGrid
        Me.txtdelay = New System.Windows.Forms.TextBox
        Me.label4 = New System.Windows.Forms.Label
        Me.chkListbox = New System.Windows.Forms.CheckedListBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.rtbprocess = New System.Windows.Forms.RichTextBox
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.cmdclear = New System.Windows.Forms.Button
        Me.cmdrefresh = New System.Windows.Forms.Button
        Me.cmdstopalert = New System.Windows.Forms.Button
        Me.cmdstartalert = New System.Windows.Forms.Button
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.Label1 = New System.Windows.Forms.Label
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.Label7 = New System.Windows.Forms.Label
        Me.cmdstartweb = New System.Windows.Forms.Button
        Me.cmdstopweb = New System.Windows.Forms.Button
        Me.txtwebdelay = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.Label8 = New System.Windows.Forms.Label
        Me.cmdstartformula = New System.Windows.Forms.Button
        Me.cmdstopformula = New System.Windows.Forms.Button
        Me.txtfdelay = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.TabPage4 = New System.Windows.Forms.TabPage
        Me.Label12 = New System.Windows.Forms.Label
        Me.cmdstartexcel = New System.Windows.Forms.Button
        Me.cmdstopexcel = New System.Windows.Forms.Button
        Me.txtedelay = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.TabPage5 = New System.Windows.Forms.TabPage
        Me.cmdstartlive = New System.Windows.Forms.Button
        Me.cmdstoplive = New System.Windows.Forms.Button
        Me.txturl = New System.Windows.Forms.TextBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.txtbdelay = New System.Windows.Forms.TextBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.lblcount = New System.Windows.Forms.Label
        Me.cmdstopautoreply = New System.Windows.Forms.Button
        Me.cmdstartautoreply = New System.Windows.Forms.Button
        Me.txtmessage = New System.Windows.Forms.RichTextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.lblcounter = New System.Windows.Forms.Label
        Me.cmbgroup = New System.Windows.Forms.ComboBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.cmdstoppost = New System.Windows.Forms.Button
        Me.cmdstartpost = New System.Windows.Forms.Button
        Me.mnuggateway = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuStrip1.SuspendLayout()
        CType(Me.dgscriptinfo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MasterToolStripMenuItem, Me.ScriptToolStripMenuItem, Me.ScheToolStripMenuItem, Me.mnuinstantsms, Me.mnualert, Me.HttpApi, Me.mnusettings, Me.mnuregister, Me.mnuunregister, Me.mnuaboutus, Me.mnuexit})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(845, 24)
        Me.MenuStrip1.TabIndex = 0
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'MasterToolStripMenuItem
        '
        Me.MasterToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuclient, Me.ClientManagementAutoReplyToolStripMenuItem, Me.mnuscript, Me.mnuwebitem, Me.mnuformulaitem, Me.mnuexcelitem, Me.mnuclientalert, Me.mnuclientsearch, Me.mnutemplate})
        Me.MasterToolStripMenuItem.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MasterToolStripMenuItem.ForeColor = System.Drawing.Color.Brown
        Me.MasterToolStripMenuItem.Name = "MasterToolStripMenuItem"
        Me.MasterToolStripMenuItem.Size = New System.Drawing.Size(61, 20)
        Me.MasterToolStripMenuItem.Text = "Master"
        '
        'mnuclient
        '
        Me.mnuclient.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuclient.ForeColor = System.Drawing.Color.Brown
        Me.mnuclient.Name = "mnuclient"
        Me.mnuclient.Size = New System.Drawing.Size(278, 22)
        Me.mnuclient.Text = "Client Management"
        '
        'ClientManagementAutoReplyToolStripMenuItem
        '
        Me.ClientManagementAutoReplyToolStripMenuItem.ForeColor = System.Drawing.Color.Brown
        Me.ClientManagementAutoReplyToolStripMenuItem.Name = "ClientManagementAutoReplyToolStripMenuItem"
        Me.ClientManagementAutoReplyToolStripMenuItem.Size = New System.Drawing.Size(278, 22)
        Me.ClientManagementAutoReplyToolStripMenuItem.Text = "Client Management Auto Reply"
        '
        'mnuscript
        '
        Me.mnuscript.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuscript.ForeColor = System.Drawing.Color.Brown
        Me.mnuscript.Name = "mnuscript"
        Me.mnuscript.Size = New System.Drawing.Size(278, 22)
        Me.mnuscript.Text = "Script Management"
        '
        'mnuwebitem
        '
        Me.mnuwebitem.ForeColor = System.Drawing.Color.Brown
        Me.mnuwebitem.Name = "mnuwebitem"
        Me.mnuwebitem.Size = New System.Drawing.Size(278, 22)
        Me.mnuwebitem.Text = "Script Management(Web)"
        '
        'mnuformulaitem
        '
        Me.mnuformulaitem.ForeColor = System.Drawing.Color.Brown
        Me.mnuformulaitem.Name = "mnuformulaitem"
        Me.mnuformulaitem.Size = New System.Drawing.Size(278, 22)
        Me.mnuformulaitem.Text = "Script Management(Formula)"
        '
        'mnuexcelitem
        '
        Me.mnuexcelitem.ForeColor = System.Drawing.Color.Brown
        Me.mnuexcelitem.Name = "mnuexcelitem"
        Me.mnuexcelitem.Size = New System.Drawing.Size(278, 22)
        Me.mnuexcelitem.Text = "Script Management(Excel)"
        '
        'mnuclientalert
        '
        Me.mnuclientalert.ForeColor = System.Drawing.Color.Brown
        Me.mnuclientalert.Name = "mnuclientalert"
        Me.mnuclientalert.Size = New System.Drawing.Size(278, 22)
        Me.mnuclientalert.Text = "Client Notification Setting"
        '
        'mnuclientsearch
        '
        Me.mnuclientsearch.ForeColor = System.Drawing.Color.Brown
        Me.mnuclientsearch.Name = "mnuclientsearch"
        Me.mnuclientsearch.Size = New System.Drawing.Size(278, 22)
        Me.mnuclientsearch.Text = "Client Search  && Send SMS"
        '
        'mnutemplate
        '
        Me.mnutemplate.ForeColor = System.Drawing.Color.Brown
        Me.mnutemplate.Name = "mnutemplate"
        Me.mnutemplate.Size = New System.Drawing.Size(278, 22)
        Me.mnutemplate.Text = "Template"
        '
        'ScriptToolStripMenuItem
        '
        Me.ScriptToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuclientscript, Me.mnugroupscript, Me.mnuscriptdetail, Me.mnuunresolved})
        Me.ScriptToolStripMenuItem.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ScriptToolStripMenuItem.ForeColor = System.Drawing.Color.Brown
        Me.ScriptToolStripMenuItem.Name = "ScriptToolStripMenuItem"
        Me.ScriptToolStripMenuItem.Size = New System.Drawing.Size(55, 20)
        Me.ScriptToolStripMenuItem.Text = "Script"
        '
        'mnuclientscript
        '
        Me.mnuclientscript.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuclientscript.ForeColor = System.Drawing.Color.Brown
        Me.mnuclientscript.Name = "mnuclientscript"
        Me.mnuclientscript.Size = New System.Drawing.Size(203, 22)
        Me.mnuclientscript.Text = "Client Script Entry"
        '
        'mnugroupscript
        '
        Me.mnugroupscript.ForeColor = System.Drawing.Color.Brown
        Me.mnugroupscript.Name = "mnugroupscript"
        Me.mnugroupscript.Size = New System.Drawing.Size(203, 22)
        Me.mnugroupscript.Text = "Group Script Entry"
        '
        'mnuscriptdetail
        '
        Me.mnuscriptdetail.ForeColor = System.Drawing.Color.Brown
        Me.mnuscriptdetail.Name = "mnuscriptdetail"
        Me.mnuscriptdetail.Size = New System.Drawing.Size(203, 22)
        Me.mnuscriptdetail.Text = "Script Detail"
        '
        'mnuunresolved
        '
        Me.mnuunresolved.ForeColor = System.Drawing.Color.Brown
        Me.mnuunresolved.Name = "mnuunresolved"
        Me.mnuunresolved.Size = New System.Drawing.Size(203, 22)
        Me.mnuunresolved.Text = "UnResolved Scripts"
        '
        'ScheToolStripMenuItem
        '
        Me.ScheToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnufixed, Me.mnuvariable, Me.mnucligroup, Me.mnugrpclient, Me.mnumisscligr, Me.mnumissgrcli})
        Me.ScheToolStripMenuItem.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ScheToolStripMenuItem.ForeColor = System.Drawing.Color.Firebrick
        Me.ScheToolStripMenuItem.Name = "ScheToolStripMenuItem"
        Me.ScheToolStripMenuItem.Size = New System.Drawing.Size(74, 20)
        Me.ScheToolStripMenuItem.Text = "Schedule"
        '
        'mnufixed
        '
        Me.mnufixed.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnufixed.ForeColor = System.Drawing.Color.Brown
        Me.mnufixed.Name = "mnufixed"
        Me.mnufixed.Size = New System.Drawing.Size(238, 22)
        Me.mnufixed.Text = "Fixed Time"
        '
        'mnuvariable
        '
        Me.mnuvariable.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuvariable.ForeColor = System.Drawing.Color.Brown
        Me.mnuvariable.Name = "mnuvariable"
        Me.mnuvariable.Size = New System.Drawing.Size(238, 22)
        Me.mnuvariable.Text = "Variable Time"
        '
        'mnucligroup
        '
        Me.mnucligroup.ForeColor = System.Drawing.Color.Brown
        Me.mnucligroup.Name = "mnucligroup"
        Me.mnucligroup.Size = New System.Drawing.Size(238, 22)
        Me.mnucligroup.Text = "Client Groups"
        '
        'mnugrpclient
        '
        Me.mnugrpclient.ForeColor = System.Drawing.Color.Brown
        Me.mnugrpclient.Name = "mnugrpclient"
        Me.mnugrpclient.Size = New System.Drawing.Size(238, 22)
        Me.mnugrpclient.Text = "Group Clients"
        '
        'mnumisscligr
        '
        Me.mnumisscligr.ForeColor = System.Drawing.Color.Brown
        Me.mnumisscligr.Name = "mnumisscligr"
        Me.mnumisscligr.Size = New System.Drawing.Size(238, 22)
        Me.mnumisscligr.Text = "Missed Call Client Groups"
        '
        'mnumissgrcli
        '
        Me.mnumissgrcli.ForeColor = System.Drawing.Color.Brown
        Me.mnumissgrcli.Name = "mnumissgrcli"
        Me.mnumissgrcli.Size = New System.Drawing.Size(238, 22)
        Me.mnumissgrcli.Text = "Missed Call Group Clients"
        '
        'mnuinstantsms
        '
        Me.mnuinstantsms.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnusendtips, Me.mnuquicksms, Me.mnufile2sms, Me.mnubuyselltips})
        Me.mnuinstantsms.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuinstantsms.ForeColor = System.Drawing.Color.Brown
        Me.mnuinstantsms.Name = "mnuinstantsms"
        Me.mnuinstantsms.Size = New System.Drawing.Size(121, 20)
        Me.mnuinstantsms.Text = "Instant Message"
        '
        'mnusendtips
        '
        Me.mnusendtips.ForeColor = System.Drawing.Color.Brown
        Me.mnusendtips.Name = "mnusendtips"
        Me.mnusendtips.Size = New System.Drawing.Size(230, 22)
        Me.mnusendtips.Text = "Send Tips"
        '
        'mnuquicksms
        '
        Me.mnuquicksms.ForeColor = System.Drawing.Color.Brown
        Me.mnuquicksms.Name = "mnuquicksms"
        Me.mnuquicksms.Size = New System.Drawing.Size(230, 22)
        Me.mnuquicksms.Text = "Quick SMS"
        '
        'mnufile2sms
        '
        Me.mnufile2sms.ForeColor = System.Drawing.Color.Brown
        Me.mnufile2sms.Name = "mnufile2sms"
        Me.mnufile2sms.Size = New System.Drawing.Size(230, 22)
        Me.mnufile2sms.Text = "File To SMS"
        '
        'mnubuyselltips
        '
        Me.mnubuyselltips.ForeColor = System.Drawing.Color.Brown
        Me.mnubuyselltips.Name = "mnubuyselltips"
        Me.mnubuyselltips.Size = New System.Drawing.Size(230, 22)
        Me.mnubuyselltips.Text = "Send Buy/Sell/Exit Tips"
        '
        'mnualert
        '
        Me.mnualert.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnualert.ForeColor = System.Drawing.Color.Brown
        Me.mnualert.Name = "mnualert"
        Me.mnualert.Size = New System.Drawing.Size(99, 20)
        Me.mnualert.Text = "Alert Setting"
        '
        'HttpApi
        '
        Me.HttpApi.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.HTTPPortToolStripMenuItem, Me.AutoReplySettingsToolStripMenuItem, Me.AssignValidityToAllToolStripMenuItem})
        Me.HttpApi.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.HttpApi.ForeColor = System.Drawing.Color.Brown
        Me.HttpApi.Name = "HttpApi"
        Me.HttpApi.Size = New System.Drawing.Size(76, 20)
        Me.HttpApi.Text = "HTTP API"
        Me.HttpApi.ToolTipText = "HTTP API"
        '
        'HTTPPortToolStripMenuItem
        '
        Me.HTTPPortToolStripMenuItem.ForeColor = System.Drawing.Color.Brown
        Me.HTTPPortToolStripMenuItem.Name = "HTTPPortToolStripMenuItem"
        Me.HTTPPortToolStripMenuItem.Size = New System.Drawing.Size(213, 22)
        Me.HTTPPortToolStripMenuItem.Text = "HTTP Port Settings"
        '
        'AutoReplySettingsToolStripMenuItem
        '
        Me.AutoReplySettingsToolStripMenuItem.ForeColor = System.Drawing.Color.Brown
        Me.AutoReplySettingsToolStripMenuItem.Name = "AutoReplySettingsToolStripMenuItem"
        Me.AutoReplySettingsToolStripMenuItem.Size = New System.Drawing.Size(213, 22)
        Me.AutoReplySettingsToolStripMenuItem.Text = "Auto Reply Settings"
        '
        'AssignValidityToAllToolStripMenuItem
        '
        Me.AssignValidityToAllToolStripMenuItem.ForeColor = System.Drawing.Color.Brown
        Me.AssignValidityToAllToolStripMenuItem.Name = "AssignValidityToAllToolStripMenuItem"
        Me.AssignValidityToAllToolStripMenuItem.Size = New System.Drawing.Size(213, 22)
        Me.AssignValidityToAllToolStripMenuItem.Text = "Assign Validity To All"
        '
        'mnusettings
        '
        Me.mnusettings.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnugateway, Me.mnuggateway, Me.mnudate, Me.mnuwebsetting, Me.mnusmssetting, Me.SMSSettingGroupToolStripMenuItem, Me.mnusmscount, Me.mnuodinstop, Me.mnuselectodin, Me.mnuexcelsetting, Me.mnuautorepset, Me.mnusmspost, Me.mnugroupscrsetting, Me.mnugrouptextsetting})
        Me.mnusettings.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnusettings.ForeColor = System.Drawing.Color.Brown
        Me.mnusettings.Name = "mnusettings"
        Me.mnusettings.Size = New System.Drawing.Size(71, 20)
        Me.mnusettings.Text = "Settings"
        '
        'mnugateway
        '
        Me.mnugateway.ForeColor = System.Drawing.Color.Brown
        Me.mnugateway.Name = "mnugateway"
        Me.mnugateway.Size = New System.Drawing.Size(271, 22)
        Me.mnugateway.Text = "Gateway Setting"
        '
        'mnudate
        '
        Me.mnudate.ForeColor = System.Drawing.Color.Brown
        Me.mnudate.Name = "mnudate"
        Me.mnudate.Size = New System.Drawing.Size(271, 22)
        Me.mnudate.Text = "Future Date Setting"
        '
        'mnuwebsetting
        '
        Me.mnuwebsetting.ForeColor = System.Drawing.Color.Brown
        Me.mnuwebsetting.Name = "mnuwebsetting"
        Me.mnuwebsetting.Size = New System.Drawing.Size(271, 22)
        Me.mnuwebsetting.Text = "Web Items Setting"
        '
        'mnusmssetting
        '
        Me.mnusmssetting.ForeColor = System.Drawing.Color.Brown
        Me.mnusmssetting.Name = "mnusmssetting"
        Me.mnusmssetting.Size = New System.Drawing.Size(271, 22)
        Me.mnusmssetting.Text = "SMS Setting"
        '
        'SMSSettingGroupToolStripMenuItem
        '
        Me.SMSSettingGroupToolStripMenuItem.ForeColor = System.Drawing.Color.Brown
        Me.SMSSettingGroupToolStripMenuItem.Name = "SMSSettingGroupToolStripMenuItem"
        Me.SMSSettingGroupToolStripMenuItem.Size = New System.Drawing.Size(271, 22)
        Me.SMSSettingGroupToolStripMenuItem.Text = "SMS Setting ---- Group"
        '
        'mnusmscount
        '
        Me.mnusmscount.ForeColor = System.Drawing.Color.Brown
        Me.mnusmscount.Name = "mnusmscount"
        Me.mnusmscount.Size = New System.Drawing.Size(271, 22)
        Me.mnusmscount.Text = "SMS Count"
        '
        'mnuodinstop
        '
        Me.mnuodinstop.ForeColor = System.Drawing.Color.Brown
        Me.mnuodinstop.Name = "mnuodinstop"
        Me.mnuodinstop.Size = New System.Drawing.Size(271, 22)
        Me.mnuodinstop.Text = "Odin Stop"
        '
        'mnuselectodin
        '
        Me.mnuselectodin.ForeColor = System.Drawing.Color.Brown
        Me.mnuselectodin.Name = "mnuselectodin"
        Me.mnuselectodin.Size = New System.Drawing.Size(271, 22)
        Me.mnuselectodin.Text = "Select Odin"
        '
        'mnuexcelsetting
        '
        Me.mnuexcelsetting.ForeColor = System.Drawing.Color.Brown
        Me.mnuexcelsetting.Name = "mnuexcelsetting"
        Me.mnuexcelsetting.Size = New System.Drawing.Size(271, 22)
        Me.mnuexcelsetting.Text = "Excel Setting"
        '
        'mnuautorepset
        '
        Me.mnuautorepset.ForeColor = System.Drawing.Color.Brown
        Me.mnuautorepset.Name = "mnuautorepset"
        Me.mnuautorepset.Size = New System.Drawing.Size(271, 22)
        Me.mnuautorepset.Text = "AutoReply Setting"
        '
        'mnusmspost
        '
        Me.mnusmspost.ForeColor = System.Drawing.Color.Brown
        Me.mnusmspost.Name = "mnusmspost"
        Me.mnusmspost.Size = New System.Drawing.Size(271, 22)
        Me.mnusmspost.Text = "SMS Post"
        '
        'mnugroupscrsetting
        '
        Me.mnugroupscrsetting.ForeColor = System.Drawing.Color.Brown
        Me.mnugroupscrsetting.Name = "mnugroupscrsetting"
        Me.mnugroupscrsetting.Size = New System.Drawing.Size(271, 22)
        Me.mnugroupscrsetting.Text = "GroupWise --- Script Setting "
        '
        'mnugrouptextsetting
        '
        Me.mnugrouptextsetting.ForeColor = System.Drawing.Color.Brown
        Me.mnugrouptextsetting.Name = "mnugrouptextsetting"
        Me.mnugrouptextsetting.Size = New System.Drawing.Size(271, 22)
        Me.mnugrouptextsetting.Text = "GroupWise --- Text Setting"
        '
        'mnuregister
        '
        Me.mnuregister.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuregister.ForeColor = System.Drawing.Color.Brown
        Me.mnuregister.Name = "mnuregister"
        Me.mnuregister.Size = New System.Drawing.Size(70, 20)
        Me.mnuregister.Text = "Register"
        '
        'mnuunregister
        '
        Me.mnuunregister.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuunregister.ForeColor = System.Drawing.Color.Brown
        Me.mnuunregister.Name = "mnuunregister"
        Me.mnuunregister.Size = New System.Drawing.Size(82, 20)
        Me.mnuunregister.Text = "Unregister"
        '
        'mnuaboutus
        '
        Me.mnuaboutus.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuaboutus.ForeColor = System.Drawing.Color.Brown
        Me.mnuaboutus.Name = "mnuaboutus"
        Me.mnuaboutus.Size = New System.Drawing.Size(76, 20)
        Me.mnuaboutus.Text = "About Us"
        '
        'mnuexit
        '
        Me.mnuexit.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuexit.ForeColor = System.Drawing.Color.Brown
        Me.mnuexit.Name = "mnuexit"
        Me.mnuexit.Size = New System.Drawing.Size(42, 20)
        Me.mnuexit.Text = "Exit"
        '
        'cmdstartextract
        '
        Me.cmdstartextract.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdstartextract.ForeColor = System.Drawing.Color.DarkBlue
        Me.cmdstartextract.Location = New System.Drawing.Point(18, 41)
        Me.cmdstartextract.Name = "cmdstartextract"
        Me.cmdstartextract.Size = New System.Drawing.Size(152, 26)
        Me.cmdstartextract.TabIndex = 1
        Me.cmdstartextract.Text = "Start Extract"
        Me.cmdstartextract.UseVisualStyleBackColor = True
        '
        'cmdstopextract
        '
        Me.cmdstopextract.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdstopextract.ForeColor = System.Drawing.Color.DarkBlue
        Me.cmdstopextract.Location = New System.Drawing.Point(202, 41)
        Me.cmdstopextract.Name = "cmdstopextract"
        Me.cmdstopextract.Size = New System.Drawing.Size(152, 26)
        Me.cmdstopextract.TabIndex = 2
        Me.cmdstopextract.Text = "Stop Extract"
        Me.cmdstopextract.UseVisualStyleBackColor = True
        '
        'cmdstopsend
        '
        Me.cmdstopsend.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdstopsend.ForeColor = System.Drawing.Color.DarkBlue
        Me.cmdstopsend.Location = New System.Drawing.Point(247, 131)
        Me.cmdstopsend.Name = "cmdstopsend"
        Me.cmdstopsend.Size = New System.Drawing.Size(152, 26)
        Me.cmdstopsend.TabIndex = 7
        Me.cmdstopsend.Text = "Stop Sending Server"
        Me.cmdstopsend.UseVisualStyleBackColor = True
        '
        'cmdstartsend
        '
        Me.cmdstartsend.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdstartsend.ForeColor = System.Drawing.Color.DarkBlue
        Me.cmdstartsend.Location = New System.Drawing.Point(67, 131)
        Me.cmdstartsend.Name = "cmdstartsend"
        Me.cmdstartsend.Size = New System.Drawing.Size(152, 26)
        Me.cmdstartsend.TabIndex = 6
        Me.cmdstartsend.Text = "Start Sending Server"
        Me.cmdstartsend.UseVisualStyleBackColor = True
        '
        'cmbclient
        '
        Me.cmbclient.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbclient.Location = New System.Drawing.Point(536, 152)
        Me.cmbclient.Name = "cmbclient"
        Me.cmbclient.Size = New System.Drawing.Size(248, 23)
        Me.cmbclient.TabIndex = 14
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Purple
        Me.Label5.Location = New System.Drawing.Point(533, 136)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(75, 15)
        Me.Label5.TabIndex = 269
        Me.Label5.Text = "Client Name"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Purple
        Me.Label2.Location = New System.Drawing.Point(533, 219)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(59, 15)
        Me.Label2.TabIndex = 270
        Me.Label2.Text = "Message"
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 1000
        '
        'dgscriptinfo
        '
        Me.dgscriptinfo.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.dgscriptinfo.CaptionFont = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgscriptinfo.DataMember = ""
        Me.dgscriptinfo.HeaderFont = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgscriptinfo.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.dgscriptinfo.Location = New System.Drawing.Point(15, 429)
        Me.dgscriptinfo.Name = "dgscriptinfo"
        Me.dgscriptinfo.PreferredColumnWidth = 74
        Me.dgscriptinfo.ReadOnly = True
        Me.dgscriptinfo.RowHeaderWidth = 20
        Me.dgscriptinfo.Size = New System.Drawing.Size(768, 233)
        Me.dgscriptinfo.TabIndex = 17
        '
        'txtdelay
        '
        Me.txtdelay.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtdelay.Location = New System.Drawing.Point(183, 5)
        Me.txtdelay.Name = "txtdelay"
        Me.txtdelay.Size = New System.Drawing.Size(61, 21)
        Me.txtdelay.TabIndex = 0
        '
        'label4
        '
        Me.label4.AutoSize = True
        Me.label4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label4.ForeColor = System.Drawing.Color.Purple
        Me.label4.Location = New System.Drawing.Point(53, 7)
        Me.label4.Name = "label4"
        Me.label4.Size = New System.Drawing.Size(121, 15)
        Me.label4.TabIndex = 275
        Me.label4.Text = "Script Refresh Rate:"
        '
        'chkListbox
        '
        Me.chkListbox.CheckOnClick = True
        Me.chkListbox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkListbox.FormattingEnabled = True
        Me.chkListbox.Location = New System.Drawing.Point(536, 49)
        Me.chkListbox.Name = "chkListbox"
        Me.chkListbox.Size = New System.Drawing.Size(247, 84)
        Me.chkListbox.TabIndex = 13
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Purple
        Me.Label3.Location = New System.Drawing.Point(535, 31)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(104, 15)
        Me.Label3.TabIndex = 280
        Me.Label3.Text = "Select WatchList"
        '
        'rtbprocess
        '
        Me.rtbprocess.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rtbprocess.Location = New System.Drawing.Point(14, 259)
        Me.rtbprocess.Name = "rtbprocess"
        Me.rtbprocess.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.rtbprocess.Size = New System.Drawing.Size(498, 167)
        Me.rtbprocess.TabIndex = 10
        Me.rtbprocess.Text = ""
        '
        'Timer2
        '
        Me.Timer2.Interval = 1000
        '
        'cmdclear
        '
        Me.cmdclear.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdclear.ForeColor = System.Drawing.Color.DarkBlue
        Me.cmdclear.Location = New System.Drawing.Point(451, 237)
        Me.cmdclear.Name = "cmdclear"
        Me.cmdclear.Size = New System.Drawing.Size(61, 21)
        Me.cmdclear.TabIndex = 11
        Me.cmdclear.Text = "Clear Log"
        Me.cmdclear.UseVisualStyleBackColor = True
        '
        'cmdrefresh
        '
        Me.cmdrefresh.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdrefresh.ForeColor = System.Drawing.Color.DarkBlue
        Me.cmdrefresh.Location = New System.Drawing.Point(722, 25)
        Me.cmdrefresh.Name = "cmdrefresh"
        Me.cmdrefresh.Size = New System.Drawing.Size(61, 21)
        Me.cmdrefresh.TabIndex = 12
        Me.cmdrefresh.Text = "Refresh"
        Me.cmdrefresh.UseVisualStyleBackColor = True
        '
        'cmdstopalert
        '
        Me.cmdstopalert.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdstopalert.ForeColor = System.Drawing.Color.DarkBlue
        Me.cmdstopalert.Location = New System.Drawing.Point(247, 162)
        Me.cmdstopalert.Name = "cmdstopalert"
        Me.cmdstopalert.Size = New System.Drawing.Size(152, 26)
        Me.cmdstopalert.TabIndex = 9
        Me.cmdstopalert.Text = "Stop Alert Server"
        Me.cmdstopalert.UseVisualStyleBackColor = True
        '
        'cmdstartalert
        '
        Me.cmdstartalert.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdstartalert.ForeColor = System.Drawing.Color.DarkBlue
        Me.cmdstartalert.Location = New System.Drawing.Point(67, 162)
        Me.cmdstartalert.Name = "cmdstartalert"
        Me.cmdstartalert.Size = New System.Drawing.Size(152, 26)
        Me.cmdstartalert.TabIndex = 8
        Me.cmdstartalert.Text = "Start Alert Server"
        Me.cmdstartalert.UseVisualStyleBackColor = True
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabControl1.Location = New System.Drawing.Point(45, 29)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(386, 99)
        Me.TabControl1.TabIndex = 281
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Controls.Add(Me.txtdelay)
        Me.TabPage1.Controls.Add(Me.label4)
        Me.TabPage1.Controls.Add(Me.cmdstartextract)
        Me.TabPage1.Controls.Add(Me.cmdstopextract)
        Me.TabPage1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabPage1.Location = New System.Drawing.Point(4, 24)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(378, 71)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Odin"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Purple
        Me.Label1.Location = New System.Drawing.Point(250, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(31, 15)
        Me.Label1.TabIndex = 277
        Me.Label1.Text = "sec."
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.Label7)
        Me.TabPage2.Controls.Add(Me.cmdstartweb)
        Me.TabPage2.Controls.Add(Me.cmdstopweb)
        Me.TabPage2.Controls.Add(Me.txtwebdelay)
        Me.TabPage2.Controls.Add(Me.Label6)
        Me.TabPage2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabPage2.Location = New System.Drawing.Point(4, 24)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(378, 71)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "WebSite"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Purple
        Me.Label7.Location = New System.Drawing.Point(250, 9)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(31, 15)
        Me.Label7.TabIndex = 280
        Me.Label7.Text = "sec."
        '
        'cmdstartweb
        '
        Me.cmdstartweb.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdstartweb.ForeColor = System.Drawing.Color.DarkBlue
        Me.cmdstartweb.Location = New System.Drawing.Point(18, 41)
        Me.cmdstartweb.Name = "cmdstartweb"
        Me.cmdstartweb.Size = New System.Drawing.Size(152, 26)
        Me.cmdstartweb.TabIndex = 4
        Me.cmdstartweb.Text = "Start Extract"
        Me.cmdstartweb.UseVisualStyleBackColor = True
        '
        'cmdstopweb
        '
        Me.cmdstopweb.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdstopweb.ForeColor = System.Drawing.Color.DarkBlue
        Me.cmdstopweb.Location = New System.Drawing.Point(202, 41)
        Me.cmdstopweb.Name = "cmdstopweb"
        Me.cmdstopweb.Size = New System.Drawing.Size(152, 26)
        Me.cmdstopweb.TabIndex = 5
        Me.cmdstopweb.Text = "Stop Extract"
        Me.cmdstopweb.UseVisualStyleBackColor = True
        '
        'txtwebdelay
        '
        Me.txtwebdelay.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtwebdelay.Location = New System.Drawing.Point(183, 5)
        Me.txtwebdelay.Name = "txtwebdelay"
        Me.txtwebdelay.Size = New System.Drawing.Size(61, 21)
        Me.txtwebdelay.TabIndex = 3
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Purple
        Me.Label6.Location = New System.Drawing.Point(53, 7)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(121, 15)
        Me.Label6.TabIndex = 277
        Me.Label6.Text = "Script Refresh Rate:"
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.Label8)
        Me.TabPage3.Controls.Add(Me.cmdstartformula)
        Me.TabPage3.Controls.Add(Me.cmdstopformula)
        Me.TabPage3.Controls.Add(Me.txtfdelay)
        Me.TabPage3.Controls.Add(Me.Label9)
        Me.TabPage3.Location = New System.Drawing.Point(4, 24)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(378, 71)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Formulas"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Purple
        Me.Label8.Location = New System.Drawing.Point(250, 9)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(31, 15)
        Me.Label8.TabIndex = 285
        Me.Label8.Text = "sec."
        '
        'cmdstartformula
        '
        Me.cmdstartformula.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdstartformula.ForeColor = System.Drawing.Color.DarkBlue
        Me.cmdstartformula.Location = New System.Drawing.Point(18, 41)
        Me.cmdstartformula.Name = "cmdstartformula"
        Me.cmdstartformula.Size = New System.Drawing.Size(152, 26)
        Me.cmdstartformula.TabIndex = 282
        Me.cmdstartformula.Text = "Start Extract"
        Me.cmdstartformula.UseVisualStyleBackColor = True
        '
        'cmdstopformula
        '
        Me.cmdstopformula.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdstopformula.ForeColor = System.Drawing.Color.DarkBlue
        Me.cmdstopformula.Location = New System.Drawing.Point(202, 41)
        Me.cmdstopformula.Name = "cmdstopformula"
        Me.cmdstopformula.Size = New System.Drawing.Size(152, 26)
        Me.cmdstopformula.TabIndex = 283
        Me.cmdstopformula.Text = "Stop Extract"
        Me.cmdstopformula.UseVisualStyleBackColor = True
        '
        'txtfdelay
        '
        Me.txtfdelay.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtfdelay.Location = New System.Drawing.Point(183, 5)
        Me.txtfdelay.Name = "txtfdelay"
        Me.txtfdelay.Size = New System.Drawing.Size(61, 21)
        Me.txtfdelay.TabIndex = 281
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Purple
        Me.Label9.Location = New System.Drawing.Point(53, 7)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(121, 15)
        Me.Label9.TabIndex = 284
        Me.Label9.Text = "Script Refresh Rate:"
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.Label12)
        Me.TabPage4.Controls.Add(Me.cmdstartexcel)
        Me.TabPage4.Controls.Add(Me.cmdstopexcel)
        Me.TabPage4.Controls.Add(Me.txtedelay)
        Me.TabPage4.Controls.Add(Me.Label13)
        Me.TabPage4.Location = New System.Drawing.Point(4, 24)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(378, 71)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "Excel"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.Purple
        Me.Label12.Location = New System.Drawing.Point(251, 10)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(31, 15)
        Me.Label12.TabIndex = 290
        Me.Label12.Text = "sec."
        '
        'cmdstartexcel
        '
        Me.cmdstartexcel.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdstartexcel.ForeColor = System.Drawing.Color.DarkBlue
        Me.cmdstartexcel.Location = New System.Drawing.Point(19, 42)
        Me.cmdstartexcel.Name = "cmdstartexcel"
        Me.cmdstartexcel.Size = New System.Drawing.Size(152, 26)
        Me.cmdstartexcel.TabIndex = 287
        Me.cmdstartexcel.Text = "Start Extract"
        Me.cmdstartexcel.UseVisualStyleBackColor = True
        '
        'cmdstopexcel
        '
        Me.cmdstopexcel.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdstopexcel.ForeColor = System.Drawing.Color.DarkBlue
        Me.cmdstopexcel.Location = New System.Drawing.Point(203, 42)
        Me.cmdstopexcel.Name = "cmdstopexcel"
        Me.cmdstopexcel.Size = New System.Drawing.Size(152, 26)
        Me.cmdstopexcel.TabIndex = 288
        Me.cmdstopexcel.Text = "Stop Extract"
        Me.cmdstopexcel.UseVisualStyleBackColor = True
        '
        'txtedelay
        '
        Me.txtedelay.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtedelay.Location = New System.Drawing.Point(184, 6)
        Me.txtedelay.Name = "txtedelay"
        Me.txtedelay.Size = New System.Drawing.Size(61, 21)
        Me.txtedelay.TabIndex = 286
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.Purple
        Me.Label13.Location = New System.Drawing.Point(54, 8)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(121, 15)
        Me.Label13.TabIndex = 289
        Me.Label13.Text = "Script Refresh Rate:"
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.cmdstartlive)
        Me.TabPage5.Controls.Add(Me.cmdstoplive)
        Me.TabPage5.Controls.Add(Me.txturl)
        Me.TabPage5.Controls.Add(Me.Label16)
        Me.TabPage5.Controls.Add(Me.Label14)
        Me.TabPage5.Controls.Add(Me.txtbdelay)
        Me.TabPage5.Controls.Add(Me.Label15)
        Me.TabPage5.Location = New System.Drawing.Point(4, 24)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage5.Size = New System.Drawing.Size(378, 71)
        Me.TabPage5.TabIndex = 4
        Me.TabPage5.Text = "Brasatix Live Quotes"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'cmdstartlive
        '
        Me.cmdstartlive.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdstartlive.ForeColor = System.Drawing.Color.DarkBlue
        Me.cmdstartlive.Location = New System.Drawing.Point(21, 45)
        Me.cmdstartlive.Name = "cmdstartlive"
        Me.cmdstartlive.Size = New System.Drawing.Size(152, 26)
        Me.cmdstartlive.TabIndex = 296
        Me.cmdstartlive.Text = "Start Extract"
        Me.cmdstartlive.UseVisualStyleBackColor = True
        '
        'cmdstoplive
        '
        Me.cmdstoplive.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdstoplive.ForeColor = System.Drawing.Color.DarkBlue
        Me.cmdstoplive.Location = New System.Drawing.Point(205, 45)
        Me.cmdstoplive.Name = "cmdstoplive"
        Me.cmdstoplive.Size = New System.Drawing.Size(152, 26)
        Me.cmdstoplive.TabIndex = 297
        Me.cmdstoplive.Text = "Stop Extract"
        Me.cmdstoplive.UseVisualStyleBackColor = True
        '
        'txturl
        '
        Me.txturl.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txturl.Location = New System.Drawing.Point(40, 2)
        Me.txturl.Name = "txturl"
        Me.txturl.Size = New System.Drawing.Size(333, 21)
        Me.txturl.TabIndex = 295
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.Purple
        Me.Label16.Location = New System.Drawing.Point(6, 6)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(33, 15)
        Me.Label16.TabIndex = 294
        Me.Label16.Text = "URL:"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.Purple
        Me.Label14.Location = New System.Drawing.Point(200, 28)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(31, 15)
        Me.Label14.TabIndex = 293
        Me.Label14.Text = "sec."
        '
        'txtbdelay
        '
        Me.txtbdelay.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtbdelay.Location = New System.Drawing.Point(133, 24)
        Me.txtbdelay.Name = "txtbdelay"
        Me.txtbdelay.Size = New System.Drawing.Size(61, 21)
        Me.txtbdelay.TabIndex = 291
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.Purple
        Me.Label15.Location = New System.Drawing.Point(3, 26)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(121, 15)
        Me.Label15.TabIndex = 292
        Me.Label15.Text = "Script Refresh Rate:"
        '
        'lblcount
        '
        Me.lblcount.AutoSize = True
        Me.lblcount.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcount.ForeColor = System.Drawing.Color.Purple
        Me.lblcount.Location = New System.Drawing.Point(695, 220)
        Me.lblcount.Name = "lblcount"
        Me.lblcount.Size = New System.Drawing.Size(24, 16)
        Me.lblcount.TabIndex = 282
        Me.lblcount.Text = "<>"
        '
        'cmdstopautoreply
        '
        Me.cmdstopautoreply.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdstopautoreply.ForeColor = System.Drawing.Color.DarkBlue
        Me.cmdstopautoreply.Location = New System.Drawing.Point(247, 193)
        Me.cmdstopautoreply.Name = "cmdstopautoreply"
        Me.cmdstopautoreply.Size = New System.Drawing.Size(152, 26)
        Me.cmdstopautoreply.TabIndex = 284
        Me.cmdstopautoreply.Text = "Stop AutoReply"
        Me.cmdstopautoreply.UseVisualStyleBackColor = True
        '
        'cmdstartautoreply
        '
        Me.cmdstartautoreply.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdstartautoreply.ForeColor = System.Drawing.Color.DarkBlue
        Me.cmdstartautoreply.Location = New System.Drawing.Point(67, 193)
        Me.cmdstartautoreply.Name = "cmdstartautoreply"
        Me.cmdstartautoreply.Size = New System.Drawing.Size(152, 26)
        Me.cmdstartautoreply.TabIndex = 283
        Me.cmdstartautoreply.Text = "Start AutoReply"
        Me.cmdstartautoreply.UseVisualStyleBackColor = True
        '
        'txtmessage
        '
        Me.txtmessage.Location = New System.Drawing.Point(536, 238)
        Me.txtmessage.Name = "txtmessage"
        Me.txtmessage.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.txtmessage.Size = New System.Drawing.Size(247, 168)
        Me.txtmessage.TabIndex = 16
        Me.txtmessage.Text = ""
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Purple
        Me.Label10.Location = New System.Drawing.Point(535, 409)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(102, 15)
        Me.Label10.TabIndex = 290
        Me.Label10.Text = "Daily SMS Count:"
        '
        'lblcounter
        '
        Me.lblcounter.AutoSize = True
        Me.lblcounter.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcounter.ForeColor = System.Drawing.Color.Purple
        Me.lblcounter.Location = New System.Drawing.Point(642, 410)
        Me.lblcounter.Name = "lblcounter"
        Me.lblcounter.Size = New System.Drawing.Size(0, 13)
        Me.lblcounter.TabIndex = 291
        '
        'cmbgroup
        '
        Me.cmbgroup.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbgroup.Location = New System.Drawing.Point(538, 193)
        Me.cmbgroup.Name = "cmbgroup"
        Me.cmbgroup.Size = New System.Drawing.Size(245, 23)
        Me.cmbgroup.TabIndex = 15
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Purple
        Me.Label11.Location = New System.Drawing.Point(535, 177)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(77, 15)
        Me.Label11.TabIndex = 297
        Me.Label11.Text = "Group Name"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.Purple
        Me.Label18.Location = New System.Drawing.Point(535, 31)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(104, 15)
        Me.Label18.TabIndex = 280
        Me.Label18.Text = "Select WatchList"
        '
        'cmdstoppost
        '
        Me.cmdstoppost.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdstoppost.ForeColor = System.Drawing.Color.DarkBlue
        Me.cmdstoppost.Location = New System.Drawing.Point(247, 225)
        Me.cmdstoppost.Name = "cmdstoppost"
        Me.cmdstoppost.Size = New System.Drawing.Size(152, 26)
        Me.cmdstoppost.TabIndex = 299
        Me.cmdstoppost.Text = "Stop Post SMS"
        Me.cmdstoppost.UseVisualStyleBackColor = True
        '
        'cmdstartpost
        '
        Me.cmdstartpost.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdstartpost.ForeColor = System.Drawing.Color.DarkBlue
        Me.cmdstartpost.Location = New System.Drawing.Point(67, 225)
        Me.cmdstartpost.Name = "cmdstartpost"
        Me.cmdstartpost.Size = New System.Drawing.Size(152, 26)
        Me.cmdstartpost.TabIndex = 298
        Me.cmdstartpost.Text = "Start Post SMS"
        Me.cmdstartpost.UseVisualStyleBackColor = True
        '
        'mnuggateway
        '
        Me.mnuggateway.ForeColor = System.Drawing.Color.Brown
        Me.mnuggateway.Name = "mnuggateway"
        Me.mnuggateway.Size = New System.Drawing.Size(271, 22)
        Me.mnuggateway.Text = "Groupwise -- Gateway Setting"
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.SeaShell
        Me.ClientSize = New System.Drawing.Size(845, 665)
        Me.Controls.Add(Me.cmdstoppost)
        Me.Controls.Add(Me.cmdstartpost)
        Me.Controls.Add(Me.cmbgroup)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.lblcounter)
        Me.Controls.Add(Me.txtmessage)
        Me.Controls.Add(Me.cmdstopautoreply)
        Me.Controls.Add(Me.cmdstartautoreply)
        Me.Controls.Add(Me.lblcount)
        Me.Controls.Add(Me.cmdstopalert)
        Me.Controls.Add(Me.cmdstartalert)
        Me.Controls.Add(Me.cmdrefresh)
        Me.Controls.Add(Me.cmdclear)
        Me.Controls.Add(Me.rtbprocess)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.chkListbox)
        Me.Controls.Add(Me.dgscriptinfo)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cmbclient)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.cmdstopsend)
        Me.Controls.Add(Me.cmdstartsend)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.TabControl1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Brasatix SMS Manager 4 Odin"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        CType(Me.dgscriptinfo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        Me.TabPage5.ResumeLayout(False)
        Me.TabPage5.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
