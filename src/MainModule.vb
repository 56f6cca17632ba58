' Shared state and helpers for an SMS sender that stores its data in a Jet (Access) database. It
' opens two connections to the data file and keeps every form, worker thread and setting as a
' module-level field. Messages go out either as text files in a queue folder or as HTTP gateway
' calls. Client activity is recomputed from credit and date rules and then cascaded to the client,
' group and script link tables. A queued message passes through GenerateSMS, which splits it into
' parts of at most 160 characters and runs the expiry reminder check before each part, and then
' through Generate, which writes the file and charges one credit.
Imports System.Data.OleDb
Imports System.IO
Imports System.Windows.Forms
Imports System.Net
Imports Microsoft.Office.Interop

Module MainModule
    ''' <summary>
    ''' Win32 constants for GetWindow (first child, next sibling) and for the text and command
    ''' messages sent through SendMessage.
    ''' </summary>
    Public Const GW_Child = 5
    Public Const GW_HWNDNEXT = 2
    Public Const WM_GETTEXT = &HD
    Public Const WM_GETTEXTLENGTH = &HE
    Public Const WM_COMMAND = &H111
    Public W_PARA As Integer

    Public Const WM_DESTROYCLIPBOARD = &H307
    ''' <summary>
    ''' The A aliases bind the ANSI entry points of user32, so strings are marshalled as ANSI. The
    ''' second SendMessage overload passes a StringBuilder as a writable buffer, which is the form
    ''' WM_GETTEXT needs to return text.
    ''' </summary>
    Declare Function FindWindow Lib "user32" Alias "FindWindowA" (ByVal lpClassName As String, ByVal lpWindowName As String) As IntPtr
    Declare Function FindWindowEx Lib "user32" Alias "FindWindowExA" (ByVal hWnd1 As IntPtr, ByVal hWnd2 As IntPtr, ByVal lpsz1 As String, ByVal lpsz2 As String) As IntPtr
    Declare Function SendMessage Lib "user32" Alias "SendMessageA" (ByVal hwnd As IntPtr, ByVal wMsg As Integer, ByVal wParam As IntPtr, ByVal lParam As IntPtr) As Integer
    Declare Function SendMessage Lib "user32" Alias "SendMessageA" (ByVal hwnd As IntPtr, ByVal wMsg As Integer, ByVal wParam As IntPtr, ByVal lParam As System.Text.StringBuilder) As Integer
    Declare Function GetWindow Lib "user32" (ByVal hwnd As IntPtr, ByVal wCmd As Integer) As IntPtr

    ''' <summary>
    ''' con and con1 get the same connection string in Connect and are both opened there. The
    ''' helpers in this module run their commands on con.
    ''' </summary>
    Public con As New OleDb.OleDbConnection
    Public httpFlag As Integer = 0
    Public con1 As New OleDb.OleDbConnection
    ''' <summary>
    ''' The numbered commands and readers are shared by every caller, so methods that nest keep to
    ''' different ones. SendActiveSMS holds dr4 open while CheckInternetExpire, CheckExpire and
    ''' Generate use com1/dr1, com2/dr2 and com3. CheckExpire holds dr1 open while Generate uses
    ''' com3.
    ''' </summary>
    Public com As OleDbCommand
    Public com1 As OleDbCommand
    Public com2 As OleDbCommand
    Public com3 As OleDbCommand
    Public com4 As OleDbCommand
    Public com5 As OleDbCommand
    Public dr As OleDbDataReader
    Public dr1 As OleDbDataReader
    Public dr2 As OleDbDataReader
    Public dr3 As OleDbDataReader
    Public dr4 As OleDbDataReader
    Public dr5 As OleDbDataReader
    Public da As OleDb.OleDbDataAdapter

    Public Dia As Dialog
    Public Dia1 As Dialog1
    Public Dia2 As Dialog2
    Public ObjAboutUs As frmAboutUs1
    ''' <summary>
    ''' When False, Generate and MakeWebRequest add a footer to every message.
    ''' </summary>
    Public isRegisteredUser As Boolean
    Public ObjMain As frmMain
    Public ClientMaster As frmClient
    Public FixedGrp As frmFixedGroup
    Public VarGrp As frmVariableGroup
    Public ScriptMaster As frmScript
    Public ExcelScript As frmExcelItem
    Public ClientAlert As frmClientAlertSetting
    Public ClientSearch As frmClientSearch
    Public Template As frmTemplate
    Public ClientScript As frmClientScript
    Public GroupScript As frmGroupScript
    Public ScriptDetail As frmScriptInfo
    Public ClientGroup As frmClient2Group
    Public GroupClient As frmGroup2Client
    Public MissGroupClient As frmMissedGroup2Client
    Public MissClientGroup As frmMissedClient2Group
    Public FileToSMS As frmExcelToSMS
    Public QuickSMS As frmQuickSMS
    Public SendTips As frmTips
    Public BuySellExit As frmBuySellExit
    Public AlertMaster As frmAlertManagement
    Public UnResolved As frmUnResolved
    Public Setting As frmSMSSettings
    Public GSetting As frmGroupSMSSettings
    Public Settings As frmSettings
    Public Settings1 As frmGroupSettings
    Public ExcelSetting As frmExcelSetting
    Public DateSetting As frmDateSetting
    Public OdinStop As frmOdinStopSetting
    Public DailySMSCount As frmSMSCount
    Public SelOdin As frmSelectOdin
    Public GroupScrSetting As frmGroupwiseScriptSetting
    Public GroupTextSetting As frmGroupwiseTextSetting
    Public PostSMS As frmSMSPost
    Public WebItems As frmItem
    Public FItem As frmFormulaItem
    Public WebItemSetting As frmWebSetting
    Public sCounter As Long
    Public AutoReplySetting As frmAutoReplySetting
    Public AutoReplySettings As frmAutoReplySetting
    Public ClientMasterAutoReply As frmClientAutoReply
    Public AssignCredit As frmAssignCredit
    Public GNo As String
    Public trans As OleDbTransaction
    Public HttpSettings As frmHttpSettings
    Public GenGroupMapData As GenerateGroupMapData

    Public GroupMapData As New Dictionary(Of String, String)

    Public Filepath As String

    ''' <summary>
    ''' Each array is declared with upper bound 30, so it has 31 slots, indices 0 to 30.
    ''' </summary>
    Public thr_g(30) As System.Threading.Thread
    Public C_Send(30) As GroupClass

    Public thr_v(30) As System.Threading.Thread
    Public C_SendVar(30) As VariableClass

    Public thr_diff_scr(30) As System.Threading.Thread
    Public C_diff_scr(30) As DifferentScriptThread

    Public thr_same_scr(30) As System.Threading.Thread
    Public C_same_scr(30) As SameScriptThread

    Public thr_var_diff_scr(30) As System.Threading.Thread
    Public C_var_diff_scr(30) As VarDiffScriptThread

    Public thr_var_same_scr(30) As System.Threading.Thread
    Public C_var_same_scr(30) As VarSameScriptThread

    Public thr_e As System.Threading.Thread
    Public C_Extract As ScriptUpdate

    Public thr_w As System.Threading.Thread
    Public Web_Extract As WebScriptUpdate

    Public thr_f As System.Threading.Thread
    Public C_Formula As FormulaUpdate

    Public thr_b As System.Threading.Thread
    Public C_Live As LiveRatesClass

    Public thr_ex As System.Threading.Thread
    Public C_Excel As ExcelUpdate

    Public thr_alert As System.Threading.Thread
    Public C_Alert As AlertThread

    Public thr_post As System.Threading.Thread
    Public C_PostOnServer As PostSMSOnServer

    Public thr_auto As System.Threading.Thread
    Public C_AutoReply As AutoReplyClass

    Public AppPath As String
    Public Path As String
    Public constr As String

    ''' <summary>
    ''' The request, response and stream fields are reassigned by MakeWebRequest on every call.
    ''' </summary>
    Public WebReq As WebRequest
    Public Response As HttpWebResponse
    Public st As IO.Stream
    Public sr As StreamReader
    ''' <summary>
    ''' URL is a template in which MakeWebRequest substitutes &lt;mobileno&gt; and &lt;message&gt;.
    ''' ResponseAnswer is text that a successful gateway reply must contain.
    ''' </summary>
    Public URL As String
    Public ResponseAnswer As String
    Public StrData As String

    Public gDelay As Integer
    Public gCounter As Integer
    Public gWebDelay As Integer
    Public gFDelay As Integer
    Public gEDelay As Integer
    ''' <summary>
    ''' gSMSCounter goes up once for each message written by Generate or sent by the internet paths,
    ''' reminders included.
    ''' </summary>
    Public gSMSCounter As Integer
    Public gLDelay As Integer

    ''' <summary>
    ''' globaltext is a log that grows at the front: each entry is inserted at position 0, so the
    ''' newest line comes first.
    ''' </summary>
    Public globaltext As String
    Public gflag1 As Boolean
    Public gflag2 As Boolean
    Public gflag3 As Boolean
    Public gflag4 As Boolean
    Public gflag5 As Boolean
    Public gflag6 As Boolean
    Public gauto As Boolean
    Public gpost As Boolean
    Public glive As Boolean

    ''' <summary>
    ''' expire1 and expire2 are the reminder templates for date and credit clients, with
    ''' &lt;enddate&gt; and &lt;credit&gt; placeholders. When both are empty, no reminder check
    ''' runs. remain1 and remain2 are the thresholds at or below which reminders begin. A remain
    ''' value divided by its notime value gives the step between reminders.
    ''' </summary>
    Public expire1 As String
    Public expire2 As String
    Public remain1 As Integer
    Public remain2 As Integer
    Public notime1 As Integer
    Public notime2 As Integer

    ''' <summary>
    ''' When MobileFormat is "International", the internet paths prefix 91 to the stored number.
    ''' Queue files are always named with the number as stored.
    ''' </summary>
    Public MobileFormat As String
    Public ThruInternet As Boolean
    Public LiveRateUrl As String
    Public MobileRequest As Integer
    Public ThreadCount As Integer

    Public OdinStopNo As String
    Public modUrl As String
    Public modLineno As String
    Public modStart As String
    Public modLength As String

    ''' <summary>
    ''' Closing first lets Connect be called again to reopen both connections. Only con's state is
    ''' tested, and con1 is closed on that same condition.
    ''' </summary>
    Sub Connect()
        If con.State = ConnectionState.Open Then
            con.Close()
            con1.Close()
        End If

        AppPath = Application.StartupPath
        ' The replacement ignores case and removes every occurrence. A run from the build folder
        ' therefore resolves the data folder beside the project rather than under bin.
        AppPath = Replace(AppPath, "\bin\debug", "", 1, -1, CompareMethod.Text)

        Path = AppPath & "\data\ODINData.mdb"


        ' Jet 4.0 OLE DB provider, which opens an .mdb file.
        constr = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Path
        con.ConnectionString = constr
        con.Open()
        con1.ConnectionString = constr
        con1.Open()

    End Sub
    Public Title As String

    ''' <summary>
    ''' Doubles each single quote so a value can sit inside a quoted SQL literal; for example it's
    ''' becomes it''s.
    ''' </summary>
    Function Rep(ByVal s As String) As String
        Return s.Replace("'", "''")
    End Function

    ''' <summary>
    ''' OleDb binds parameters by position, not by name, so the AddParam calls must follow the order
    ''' of the ? marks in the SQL. A Nothing value is sent as an empty string rather than left
    ''' unbound.
    ''' </summary>
    Private Sub AddParam(ByVal cmd As OleDbCommand, ByVal value As Object)
        If value Is Nothing Then
            value = ""
        End If
        cmd.Parameters.AddWithValue("?", value)
    End Sub

    ''' <summary>
    ''' Runs as the user types. The characters before the caret are matched, ignoring case, against
    ''' the start of each item in list order. The first matching item replaces the text and the
    ''' caret stays where it was. With no match, the character just before the caret is removed,
    ''' which undoes a key that leads nowhere: text "Bq" with the caret at 2 and no item starting
    ''' "bq" becomes "B" with the caret at 1. A caret at 0 changes nothing.
    ''' </summary>
    Sub AutoCompleteCombo(ByVal sender As Object)

        Dim str As String
        Dim i As Integer
        Dim foundflag As Boolean
        Dim starrpos As Integer
        Dim cmb As ComboBox
        cmb = CType(sender, System.Windows.Forms.ComboBox)
        str = cmb.Text
        starrpos = cmb.SelectionStart
        If starrpos <> 0 Then
            foundflag = False
            For i = 0 To cmb.Items.Count - 1
                If UCase(Microsoft.VisualBasic.Left(cmb.Items.Item(i), starrpos)) = UCase(Microsoft.VisualBasic.Left(str, starrpos)) Then
                    cmb.Text = cmb.Items.Item(i)
                    cmb.SelectionStart = starrpos
                    foundflag = True
                    Exit For
                End If
            Next
            If foundflag = False Then
                cmb.Text = Microsoft.VisualBasic.Left(str, starrpos - 1) + Microsoft.VisualBasic.Right(str, Microsoft.VisualBasic.Len(str) - starrpos)
                cmb.SelectionStart = starrpos - 1
            End If
        End If
    End Sub

    ''' <summary>
    ''' Resets every client to active, then deactivates credit clients with no credit left. It also
    ''' deactivates date clients for whom today is before startdate or after enddate, so a date
    ''' client stays active from its start day through its end day inclusive. The welcome messages
    ''' are sent last.
    ''' </summary>
    Sub CheckActiveClients()

        com1 = New OleDbCommand("update clientmaster set active=True ", con)
        com1.ExecuteNonQuery()

        com = New OleDbCommand("update clientmaster set active=False where clienttype='According To Credit' and smscredit<=0 ", con)
        com.ExecuteNonQuery()

        com1 = New OleDbCommand("update clientmaster set active=False where clienttype='According To Date' and (DateDiff('d',cdate(startdate), Date()) < 0 or DateDiff('d', Date(), cdate(enddate)) < 0) ", con)
        com1.ExecuteNonQuery()

        SendActiveSMS()

    End Sub

    ''' <summary>
    ''' Each link table (client scripts, group clients, missed-call group clients, group scripts) is
    ''' rebuilt the same way. All rows are set active, then any row whose client, group or script is
    ''' inactive in a master table is turned off. The reset must come before the deactivations; the
    ''' deactivations give the same result in any order. The outcome depends on clientmaster.active
    ''' as CheckActiveClients last left it.
    ''' </summary>
    Sub CheckActiveClientScripts()

        com1 = New OleDbCommand("update clientscript set active=True ", con)
        com1.ExecuteNonQuery()
        com = New OleDbCommand("update clientscript set active=False where clientname in (select clientname from clientmaster where active=False) ", con)
        com.ExecuteNonQuery()
        com1 = New OleDbCommand("update clientscript set active=False where scriptname in (select scriptname from scriptmaster where active=False) ", con)
        com1.ExecuteNonQuery()
        com = New OleDbCommand("update clientscript set active=False where scriptname in (select scriptname from itemmaster where active=False) ", con)
        com.ExecuteNonQuery()
        com = New OleDbCommand("update clientscript set active=False where scriptname in (select scriptname from formulamaster where active=False) ", con)
        com.ExecuteNonQuery()


        com1 = New OleDbCommand("update groupclient set active=True ", con)
        com1.ExecuteNonQuery()
        com = New OleDbCommand("update groupclient set active=False where clientname in (select clientname from clientmaster where active=False) ", con)
        com.ExecuteNonQuery()
        com1 = New OleDbCommand("update groupclient set active=False where groupname in (select groupname from fixedgroup where active=False) ", con)
        com1.ExecuteNonQuery()
        com = New OleDbCommand("update groupclient set active=False where groupname in (select groupname from variablegroup where active=False) ", con)
        com.ExecuteNonQuery()


        com1 = New OleDbCommand("update missedcallgroupclient set active=True ", con)
        com1.ExecuteNonQuery()
        com = New OleDbCommand("update missedcallgroupclient set active=False where clientname in (select clientname from clientmaster where active=False) ", con)
        com.ExecuteNonQuery()
        com1 = New OleDbCommand("update missedcallgroupclient set active=False where groupname in (select groupname from fixedgroup where active=False) ", con)
        com1.ExecuteNonQuery()
        com = New OleDbCommand("update missedcallgroupclient set active=False where groupname in (select groupname from variablegroup where active=False) ", con)
        com.ExecuteNonQuery()

        com1 = New OleDbCommand("update groupscript set active=True ", con)
        com1.ExecuteNonQuery()
        com = New OleDbCommand("update groupscript set active=False where groupname in (select groupname from fixedgroup where active=False) ", con)
        com.ExecuteNonQuery()
        com = New OleDbCommand("update groupscript set active=False where groupname in (select groupname from variablegroup where active=False) ", con)
        com.ExecuteNonQuery()
        com1 = New OleDbCommand("update groupscript set active=False where scriptname in (select scriptname from scriptmaster where active=False) ", con)
        com1.ExecuteNonQuery()
        com = New OleDbCommand("update groupscript set active=False where scriptname in (select scriptname from itemmaster where active=False) ", con)
        com.ExecuteNonQuery()
        com = New OleDbCommand("update groupscript set active=False where scriptname in (select scriptname from formulamaster where active=False) ", con)
        com.ExecuteNonQuery()

    End Sub

    ''' <summary>
    ''' Reminder check for the gateway path; filename is the client's mobile number. Example:
    ''' remain1 of 10 and notime1 of 2 give n of 5. With the end date 9 days away, reAlert is 10 and
    ''' a reminder goes out; another follows when reAlert reaches 5. The quotient is a Double that
    ''' the Integer assignment rounds, and an n of 0 makes Mod throw.
    ''' </summary>
    Sub CheckInternetExpire(ByVal filename As String)

        com1 = New OleDbCommand("Select * from clientmaster where mobileno=? ", con)
        AddParam(com1, filename)
        dr1 = com1.ExecuteReader
        If dr1.Read Then
            Dim str As String = dr1("clienttype")
            If str = "According To Date" Then
                Dim reAlert As Integer = DateDiff(DateInterval.Day, Now, CDate(dr1("enddate"))) + 1
                ' Past the end date, reAlert is zero or negative and still passes this test, so a
                ' multiple of n such as 0 or -5 also triggers a reminder.
                If reAlert <= remain1 Then
                    Dim n As Integer = remain1 / notime1
                    If reAlert Mod n = 0 Then

                        ' A date client gets at most one reminder per day, guarded by a 'Reminder'
                        ' row for this number and date. Credit reminders below have no such guard.
                        com2 = New OleDbCommand("select * from ReminderEntry where clientphone=? and todaydate=? and send='Yes' and messagetype='Reminder'", con)
                        AddParam(com2, filename)
                        AddParam(com2, Now.Date)
                        dr2 = com2.ExecuteReader
                        If dr2.HasRows = False Then
                            dr2.Close()
                            Dim strtext As String = expire1
                            Dim pno As String
                            strtext = strtext.Replace("<enddate>", dr1("enddate"))

                            ' ReminderEntry columns are filled by position: phone, date, sent
                            ' flag, message type. The row is written before the request.
                            ' MakeWebRequest catches its own errors, so a failed send still counts
                            ' as that day's reminder.
                            com2 = New OleDbCommand("insert into ReminderEntry values (?,?,'Yes','Reminder') ", con)
                            AddParam(com2, filename)
                            AddParam(com2, Now.Date)
                            com2.ExecuteNonQuery()

                            If MobileFormat = "International" Then
                                pno = "91" & filename
                            Else
                                pno = filename
                            End If

                            MakeWebRequest(pno, strtext)
                            gSMSCounter = gSMSCounter + 1
                        Else
                            dr2.Close()
                        End If

                    End If
                End If
            Else
                ' A credit reminder fires while credit is positive, at most remain2, and a
                ' multiple of n, taken from remain2 / notime2. The reminder itself costs
                ' one credit, so the next call sees a value that is no longer a multiple unless n
                ' is 1.
                If dr1("smscredit") <= remain2 And dr1("smscredit") <> 0 Then
                    Dim reAlert As Integer = dr1("smscredit")
                    Dim n As Integer = remain2 / notime2
                    If reAlert Mod n = 0 Then
                        Dim strtext As String = expire2
                        Dim pno As String
                        strtext = strtext.Replace("<credit>", dr1("smscredit"))
                        If MobileFormat = "International" Then
                            pno = "91" & filename
                        Else
                            pno = filename
                        End If

                        MakeWebRequest(pno, strtext)
                        gSMSCounter = gSMSCounter + 1
                        ' Charging for the reminder and then deactivating at zero follows the same
                        ' two steps Generate applies to queue files.
                        com2 = New OleDbCommand("update clientmaster set smscredit=smscredit-1 where mobileno=? and clienttype='According To Credit' ", con)
                        AddParam(com2, filename)
                        com2.ExecuteNonQuery()
                        com2 = New OleDbCommand("update clientmaster set active=False where mobileno=? and clienttype='According To Credit' and smscredit<=0 ", con)
                        AddParam(com2, filename)
                        com2.ExecuteNonQuery()

                    End If
                End If
            End If

            dr1.Close()
        End If

        dr1.Close()

    End Sub

    ''' <summary>
    ''' Applies the same reminder rules as CheckInternetExpire, but Generate writes the reminder to
    ''' the queue folder and charges its credit. The date reminder's ReminderEntry row is written
    ''' after the file. GenerateSMS calls this before every part, so with n of 1 a credit client
    ''' gets a reminder ahead of each part.
    ''' </summary>
    Sub CheckExpire(ByVal filename As String)

        com1 = New OleDbCommand("Select * from clientmaster where mobileno=? ", con)
        AddParam(com1, filename)
        dr1 = com1.ExecuteReader
        If dr1.Read Then
            Dim str As String = dr1("clienttype")
            If str = "According To Date" Then
                Dim reAlert As Integer = DateDiff(DateInterval.Day, Now, CDate(dr1("enddate"))) + 1
                If reAlert <= remain1 Then
                    Dim n As Integer = remain1 / notime1
                    If reAlert Mod n = 0 Then

                        com2 = New OleDbCommand("select * from ReminderEntry where clientphone=? and todaydate=? and send='Yes' and messagetype='Reminder' ", con)
                        AddParam(com2, filename)
                        AddParam(com2, Now.Date)
                        dr2 = com2.ExecuteReader
                        If dr2.HasRows = False Then
                            dr2.Close()
                            Dim strtext As String = expire1
                            strtext = strtext.Replace("<enddate>", dr1("enddate"))
                            Generate(filename, strtext)
                            com2 = New OleDbCommand("insert into ReminderEntry values (?,?,'Yes','Reminder') ", con)
                            AddParam(com2, filename)
                            AddParam(com2, Now.Date)
                            com2.ExecuteNonQuery()

                        Else
                            dr2.Close()
                        End If

                    End If
                End If
            Else
                If dr1("smscredit") <= remain2 And dr1("smscredit") <> 0 Then
                    Dim reAlert As Integer = dr1("smscredit")
                    Dim n As Integer = remain2 / notime2
                    If reAlert Mod n = 0 Then
                        Dim strtext As String = expire2
                        strtext = strtext.Replace("<credit>", dr1("smscredit"))
                        Generate(filename, strtext)

                    End If
                End If
            End If

        End If

        dr1.Close()

    End Sub

    ''' <summary>
    ''' Sends one message through the HTTP gateway, and an empty number does nothing. For an
    ''' unregistered copy the footer is appended without trimming, unlike Generate. The message is
    ''' URL-encoded before it replaces &lt;message&gt;; the number is inserted as is. A reply
    ''' lacking ResponseAnswer, or any exception, adds the URL and reply to the front of globaltext
    ''' instead of throwing, so callers carry on and still count and charge the message.
    ''' </summary>
    Sub MakeWebRequest(ByVal mobstr As String, ByVal message As String)

        Dim WebRes As String
        If mobstr <> "" Then

            Dim URL1 As String
            If isRegisteredUser = False Then
                message += " Powered by smsmgr.example"
            End If

            URL1 = URL
            URL1 = URL1.Replace("<mobileno>", mobstr)
            URL1 = URL1.Replace("<message>", System.Web.HttpUtility.UrlEncode(message))
            Try
                WebReq = WebRequest.Create(URL1)
                Response = CType(WebReq.GetResponse, HttpWebResponse)


                st = Response.GetResponseStream
                sr = New StreamReader(st)
                WebRes = sr.ReadToEnd
                sr.Close()


                ' Surrounding whitespace is trimmed first. The check is a substring test, so a
                ' reply that only contains ResponseAnswer somewhere passes.
                WebRes = Trim(WebRes)

                If WebRes.Contains(ResponseAnswer) = False Then

                    globaltext = globaltext.Insert(0, "Error while Sending Request on URL : " & URL1 & " Reply : " & WebRes & vbNewLine)

                End If

            Catch ex As Exception
                ' If the failure came before the reply was read, WebRes is still Nothing, and the
                ' concatenation shows it as empty.
                globaltext = globaltext.Insert(0, "Error while Sending Request on URL : " & URL1 & " Reply : " & WebRes & vbNewLine)
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Splits a queued message into parts of at most 160 characters, cutting where possible at the
    ''' last space within the first 159 characters. Example: 400 characters with spaces at 150 and
    ''' 300. The first part is characters 0 to 149; the remaining 250 start with that space and are
    ''' cut again at their own position 150. The final 100 characters go as one part. A message of
    ''' 160 or fewer characters is sent whole.
    ''' </summary>
    Sub GenerateSMS(ByVal filename As String, ByVal message As String)

        Dim moresms As String
        Dim templength As Integer

        If message.Length > 160 Then

            moresms = message

            While (moresms.Length > 160)

                Dim strtext As String = moresms.Substring(0, 159)
                templength = strtext.LastIndexOf(" ")
                ' When the only space is at position 0, left by the previous cut, or there is no
                ' space at all, the cut falls at 159 characters and may split a word.
                If templength <= 0 Then templength = 159
                strtext = moresms.Substring(0, templength)
                moresms = moresms.Substring(templength)

                ' When either template is set, a reminder check runs before each part, so any
                ' reminder is queued ahead of that part.
                If expire1 <> "" Or expire2 <> "" Then
                    CheckExpire(filename)
                End If
                Generate(filename, strtext)
            End While
            If moresms.Length > 0 Then

                If expire1 <> "" Or expire2 <> "" Then
                    CheckExpire(filename)
                End If
                Generate(filename, moresms)
            End If
        Else
            If expire1 <> "" Or expire2 <> "" Then
                CheckExpire(filename)
            End If
            Generate(filename, message)
        End If

    End Sub

    ''' <summary>
    ''' The queue-folder senders' step (GroupClass, VariableClass): the group's message, built by
    ''' makeMessage, goes to each active member through GenerateSMS. Making and sending share this
    ''' module's connection, commands and readers, so the groups' threads take turns.
    ''' </summary>
    Sub SendToMembers(ByVal tcon As OleDbConnection, ByVal group As String, ByVal makeMessage As Func(Of String))
        ' Members are ordered by client name, so the files are written in that order. For a group
        ' with no active members, makeMessage still runs, but nothing is written or logged.
        Dim members As New DataTable
        Dim mda As New OleDbDataAdapter("Select * from groupclient where groupname=? and Active=True order by clientname ", tcon)
        mda.SelectCommand.Parameters.AddWithValue("?", group)
        mda.Fill(members)
        SyncLock con
            Dim message As String = makeMessage()
            For Each m As DataRow In members.Rows
                GenerateSMS(m("mobileno"), message)
            Next
        End SyncLock
        If members.Rows.Count > 0 Then
            globaltext = globaltext.Insert(0, "Generated SMS for Group " & group & " at " & Now & vbNewLine)
        End If
    End Sub

    ''' <summary>
    ''' Writes one queue file per message, named after the number, and charges one credit. The first
    ''' message goes to number.txt. While that file is pending, further messages go to the first
    ''' free number_i.txt, so with number.txt and number_1.txt present the next is number_2.txt.
    ''' Filepath is joined with no separator, so it must end with one.
    ''' </summary>
    Sub Generate(ByVal filename As String, ByVal message As String)

        If isRegisteredUser = False Then
            ' An unregistered copy cuts a message longer than 134 characters to 134 before adding
            ' the 26-character footer, which gives 160 characters.
            If message.Length > 134 Then
                message = message.Remove(134)
                message = message.Insert(134, " Powered by smsmgr.example")
            Else
                message += " Powered by smsmgr.example"
            End If
        End If

        Dim i As Integer = 0
        If fileexist(Filepath + filename & ".txt") Then
            i = i + 1
            Dim flag As Boolean = False
            While (flag = False)
                If fileexist(Filepath & filename & "_" & i & ".txt") <> True Then
                    Dim objWriter As New System.IO.StreamWriter(Filepath & filename & "_" & i & ".txt")
                    objWriter.Write(message)
                    flag = True
                    objWriter.Close()
                Else
                    i = i + 1
                End If
            End While
        Else
            Dim objWriter As New System.IO.StreamWriter(Filepath + filename & ".txt")
            objWriter.Write(message)
            objWriter.Close()
        End If
        gSMSCounter = gSMSCounter + 1
        ' The credit type filter means only credit clients are charged. The second update makes
        ' such a client inactive as soon as its balance reaches zero or goes below.
        com3 = New OleDbCommand("update clientmaster set smscredit=smscredit-1 where mobileno=? and clienttype='According To Credit' ", con)
        AddParam(com3, filename)
        com3.ExecuteNonQuery()
        com3 = New OleDbCommand("update clientmaster set active=False where mobileno=? and clienttype='According To Credit' and smscredit<=0 ", con)
        AddParam(com3, filename)
        com3.ExecuteNonQuery()

    End Sub

    ''' <summary>
    ''' FileInfo.Exists also returns False when the path names a directory. A relative path is
    ''' made full first, from the working folder, as opening the file would take it.
    ''' </summary>
    Function fileexist(ByVal f As String) As Boolean
        Dim FileName As String = System.IO.Path.GetFullPath(f)
        Dim FI As New System.IO.FileInfo(FileName)
        If FI.Exists Then
            fileexist = True
        Else
            fileexist = False
        End If
    End Function

    ''' <summary>
    ''' Sends the welcome text once per number per day to date clients whose start date is today.
    ''' The guard is an 'Activation' row in ReminderEntry, written after the send. startdate is
    ''' compared as text with today's date in the current culture's string form, so it matches only
    ''' rows stored in that same form.
    ''' </summary>
    Sub SendActiveSMS()

        com4 = New OleDbCommand("select * from clientmaster where clienttype='According To Date' and startdate='" & DateTime.Today & "' ", con)
        dr4 = com4.ExecuteReader()
        Dim str As String


        While dr4.Read

            com2 = New OleDbCommand("select * from ReminderEntry where clientphone=? and todaydate=? and send='Yes' and messagetype='Activation' ", con)
            AddParam(com2, dr4("mobileno"))
            AddParam(com2, Now.Date)
            dr2 = com2.ExecuteReader
            Dim alreadySent As Boolean = dr2.HasRows
            dr2.Close()
            If alreadySent = False Then
                ' The welcome text comes from the first notificationsetting row for date accounts.
                ' If that text is blank, the client is skipped and no Activation row is written,
                ' so a later run that day tries again.
                com = New OleDbCommand("select * from notificationsetting where accounttype='AccordingToDate' ", con)
                dr = com.ExecuteReader()
                If dr.Read Then
                    str = dr("welcomemessage")
                End If
                dr.Close()
                If Trim(str) = "" Then
                    Continue While
                End If
                Dim filename As String
                str = str.Replace("<startdate>", dr4("startdate"))
                str = str.Replace("<enddate>", dr4("enddate"))
                filename = dr4("mobileno")

                Dim phone As String
                ' On the gateway path the reminder check runs first and the welcome is sent
                ' directly. Otherwise GenerateSMS splits and queues it, running the reminder check
                ' before each part.
                If ThruInternet = True Then
                    If expire1 <> "" Or expire2 <> "" Then
                        CheckInternetExpire(filename)
                    End If
                    If MobileFormat = "International" Then
                        phone = "91" & filename
                    Else
                        phone = filename
                    End If
                    MakeWebRequest(phone, str)
                    gSMSCounter = gSMSCounter + 1
                    com2 = New OleDbCommand("update clientmaster set smscredit=smscredit-1 where mobileno=? and clienttype='According To Credit' ", con)
                    AddParam(com2, filename)
                    com2.ExecuteNonQuery()
                    com2 = New OleDbCommand("update clientmaster set active=False where mobileno=? and clienttype='According To Credit' and smscredit<=0 ", con)
                    AddParam(com2, filename)
                    com2.ExecuteNonQuery()
                Else
                    GenerateSMS(filename, str)
                End If

                com = New OleDbCommand("insert into ReminderEntry values (?,?,'Yes','Activation') ", con)
                AddParam(com, filename)
                AddParam(com, Now.Date)
                com.ExecuteNonQuery()
            End If
            dr2.Close()
        End While
        dr4.Close()

    End Sub

End Module
