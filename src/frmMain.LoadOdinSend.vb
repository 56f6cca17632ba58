' Runs the main window of an SMS tool. On load it restores delay and URL settings from the common
' application-data registry key and reads gateway, alert, daily-counter and notification settings
' from the OleDb database. It then locks all stop buttons until extraction starts. The start and
' stop buttons launch worker threads for extraction and sending and stop them by setting the
' shared gflag, gauto, gpost and glive values to 1 and clearing the worker references. Stop
' Extract refuses to stop everything while any dependent server still runs. The window-finding
' helpers locate another application's top-level window by part of its caption and list its MDI
' children. Every query reuses the shared com, dr, com1 and dr1 fields, so each method closes its
' reader before the next one opens.
#Region " Imports "

Imports System.Threading
Imports System.Data.OleDb
Imports System.Text
Imports System.IO
Imports System.Runtime.InteropServices
Imports Microsoft.office.Interop
Imports System.Web.HttpUtility

#End Region

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

#End Region

    ''' <summary>
    ''' Reloads the client combo from clientmaster in client-name order; clearing it first keeps
    ''' repeated Activated calls from adding duplicates.
    ''' </summary>
    Sub FillClient()

        Try


            cmbclient.Items.Clear()

            com = New OleDbCommand("select * from clientmaster order by Clientname", con)

            dr = com.ExecuteReader

            While dr.Read

                cmbclient.Items.Add(dr("clientname"))

            End While

            dr.Close()



        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Lists only groups marked samescripts, fixed groups first and then variable groups, each
    ''' alphabetically, in one combo.
    ''' </summary>
    Sub FillGroup()

        cmbgroup.Items.Clear()

        com = New OleDbCommand("select groupname from fixedgroup where samescripts=True order by groupname", con)

        dr = com.ExecuteReader

        While dr.Read

            cmbgroup.Items.Add(dr("groupname"))

        End While

        dr.Close()

        ' The first reader is closed above before the same com and dr fields are reused for the
        ' variable groups.
        com = New OleDbCommand("select groupname from variablegroup where samescripts=True order by groupname", con)

        dr = com.ExecuteReader

        While dr.Read

            cmbgroup.Items.Add(dr("groupname"))

        End While

        dr.Close()

    End Sub

    ''' <summary>
    ''' Runs each time the window gains focus, so clients and groups added in other forms show up
    ''' without a restart.
    ''' </summary>
    Private Sub frmMain_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        FillClient()
        FillGroup()
    End Sub

    ''' <summary>
    ''' flag is cleared inside CloseApplication before it asks, so the Me.Close it triggers does not
    ''' prompt a second time; answering No sets it again and keeps the window open.
    ''' </summary>
    Private Sub frmMain_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If flag Then CloseApplication()
        e.Cancel = flag
    End Sub

    Private Sub frmMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Dim sAppName As String


            ' Arms the quit prompt that CloseApplication shows.
            flag = True
            ' A missing registry value leaves the box empty, which the check below turns into the
            ' default of 10 seconds, as it does a saved delay that is not a positive number.
            txtdelay.Text = Application.CommonAppDataRegistry.GetValue("Delay", "")
            If Not IsDelay(txtdelay.Text) Then
                ' The delay is entered in seconds; with this default it becomes 10000 ms for both
                ' timers further down.
                txtdelay.Text = 10
            End If

            txtwebdelay.Text = Application.CommonAppDataRegistry.GetValue("WebDelay", "")
            ' Unlike Delay, these three boxes fall back to their defaults only when empty, so a
            ' non-numeric saved value passes through unchanged.
            If txtwebdelay.Text = "" Then
                txtwebdelay.Text = 30
            End If

            txtfdelay.Text = Application.CommonAppDataRegistry.GetValue("FormulaDelay")
            If txtfdelay.Text = "" Then
                txtfdelay.Text = 30
            End If

            txtedelay.Text = Application.CommonAppDataRegistry.GetValue("ExcelDelay")
            If txtedelay.Text = "" Then
                txtedelay.Text = 30
            End If

            txtbdelay.Text = Application.CommonAppDataRegistry.GetValue("BrasatixDelay")

            If txtbdelay.Text = "" Then
                txtbdelay.Text = 10
            End If

            txturl.Text = Application.CommonAppDataRegistry.GetValue("BrasatixURL")

            ' The pending-message folder is fixed here and is not read from the registry.
            Filepath = "C:\Brasatix\Sms\Queue\PendingMessages\"

            If isRegisteredUser Then
                mnuregister.Visible = False
                mnuunregister.Visible = True
            Else
                mnuregister.Visible = True
                mnuunregister.Visible = False
            End If

            ' Connect must run first, because every query below uses con. A still-open tcon1 from
            ' an earlier load is closed before it is replaced.
            Connect()
            If tcon1 IsNot Nothing AndAlso tcon1.State = ConnectionState.Open Then tcon1.Close()
            globaltext = " "
            tcon1 = New OleDbConnection(constr)
            tcon1.Open()

            com1 = New OleDbCommand("select * from settings", con)
            dr1 = com1.ExecuteReader

            ' Only the first settings row counts. The URL, mobile format, per-request count,
            ' thread count and response are read only when SMS goes through the internet, and
            ' otherwise keep their earlier values.
            If dr1.Read Then
                ThruInternet = dr1("smsthruinternet")
                If ThruInternet Then
                    URL = dr1("interneturl")
                    MobileFormat = dr1("mobileformat")
                    MobileRequest = dr1("mobperrequest")
                    ThreadCount = dr1("threadcount")
                    ResponseAnswer = dr1("response")
                End If
            End If

            dr1.Close()

            com = New OleDbCommand("select * from odinstopalert", con)
            dr = com.ExecuteReader

            ' Only the first odinstopalert row supplies the stop-alert mobile number.
            If dr.Read() Then
                OdinStopNo = dr("mobileno")
            End If

            dr.Close()

            ' One smscount row is kept per day. cmdstopextract_Click updates it by the same date
            ' parameter, so the two must stay in step.
            com = New OleDbCommand("select * from smscount where entrydate=? ", con)
            com.Parameters.AddWithValue("?", Now.Date())
            dr = com.ExecuteReader

            ' On the first start of a day no row exists yet, so one is inserted with a count of 0
            ' and the counter starts from zero.
            If dr.Read Then
                gSMSCounter = dr("Counter")
            Else
                gSMSCounter = 0
                com1 = New OleDbCommand("insert into smscount values(?,0)", con)
                com1.Parameters.AddWithValue("?", Now.Date())
                com1.ExecuteNonQuery()
            End If

            dr.Close()
            lblcounter.Text = gSMSCounter

            CheckActiveClients()

            ' Every stop button and the send, alert, auto-reply and post start buttons stay
            ' disabled until extraction is started.
            cmdstopextract.Enabled = False
            cmdstopweb.Enabled = False
            cmdstopexcel.Enabled = False
            cmdstopformula.Enabled = False
            cmdstartsend.Enabled = False
            cmdstopsend.Enabled = False
            cmdstartalert.Enabled = False
            cmdstopalert.Enabled = False
            cmdstartautoreply.Enabled = False
            cmdstopautoreply.Enabled = False
            cmdstartpost.Enabled = False
            cmdstoppost.Enabled = False

            ' The grid is bound to data_table, which Fill adds to; a second load would append the
            ' script rows again rather than replace them.
            tda = New OleDbDataAdapter("select * from scriptinfo order by scriptname", con)
            tda.Fill(data_table)
            dgscriptinfo.DataSource = data_table


            ' Only the main delay is converted to milliseconds, e.g. 10 becomes 10000. The web and
            ' formula delays stay in the seconds typed.
            gDelay = txtdelay.Text * 1000
            gWebDelay = txtwebdelay.Text
            gFDelay = txtfdelay.Text

            Timer1.Interval = gDelay
            Timer2.Interval = gDelay


            com = New OleDbCommand("select * from notificationsetting", con)
            dr = com.ExecuteReader

            ' Rows whose accounttype is AccordingToDate fill the first set of notification values,
            ' and every other type fills the second. An empty or null column keeps the earlier
            ' value, and a later row of the same type overwrites an earlier one.
            While dr.Read

                If dr("accounttype") = "AccordingToDate" Then

                    If dr("expiremessage").ToString <> vbNullString Then
                        expire1 = dr("expiremessage")
                    End If

                    If dr("daysorcredit").ToString <> vbNullString Then
                        remain1 = dr("daysorcredit")
                    End If

                    If dr("numoftime").ToString <> vbNullString Then
                        notime1 = dr("numoftime")
                    End If

                Else
                    If dr("expiremessage").ToString <> vbNullString Then
                        expire2 = dr("expiremessage")
                    End If

                    If dr("daysorcredit").ToString <> vbNullString Then
                        remain2 = dr("daysorcredit")
                    End If

                    If dr("numoftime").ToString <> vbNullString Then
                        notime2 = dr("numoftime")
                    End If
                End If

            End While

            dr.Close()


            sAppName = Application.CommonAppDataRegistry.GetValue("Odin")

            Title = Application.CommonAppDataRegistry.GetValue("Title")

            ' A missing title is replaced by the default and written back, so the next start finds
            ' it in the registry.
            If Title = "" Then
                Title = "Speed Pro"
                Application.CommonAppDataRegistry.SetValue("Title", Title)
            End If

            ' The saved value chooses W_PARA. Any other value, including none, opens frmSelectOdin
            ' instead and leaves W_PARA unchanged.
            If sAppName = "Diet" Then
                W_PARA = 33259

            ElseIf sAppName = "Client" Then
                W_PARA = 33442
            Else
                SelOdin = New frmSelectOdin
                SelOdin.Show()
            End If

        Catch ex As Exception
            ' One message with the stack trace is shown, and every load step after the failing one
            ' is skipped.
            MsgBox(ex.Message & ex.StackTrace, , "MainForm Load")
        End Try
    End Sub

   
    ''' <summary>
    ''' Stops both timers so they do not tick while chldwnds is rebuilt. If the window is not found,
    ''' the method returns with the timers still stopped.
    ''' </summary>
    Private Sub FindHandlesAndDisplayWindows()
        Timer1.Stop()
        Timer2.Stop()
        chkListbox.Items.Clear()

        If GetHandleFromPartialCaption(lhWndP, Title) Then

            hWnd1 = IntPtr.Zero
            ' The MDI client area of the found window is the parent whose children are listed.
            hWnd1 = FindWindowEx(lhWndP, hWnd1, "MDIClient", "")

            chldwnds = GetWindows(hWnd1)

        Else

            MsgBox("Application not found!", MsgBoxStyle.Exclamation)
            Exit Sub

        End If

        Timer1.Start()
        Timer2.Start()

    End Sub

    ''' <summary>
    ''' Walks the top-level windows in z-order with GW_HWNDNEXT, starting from the window FindWindow
    ''' returns for a null class and null title. The first one whose caption contains sCaption wins,
    ''' and the result is False when the walk runs out at handle 0.
    ''' </summary>
    Private Function GetHandleFromPartialCaption(ByRef lWnd As Long, _
                 ByVal sCaption As String) As Boolean

        Dim sStr As System.Text.StringBuilder

        GetHandleFromPartialCaption = False

        lhWndP = FindWindow(vbNullString, vbNullString)

        Do While Not (lhWndP = 0)

            ' The length excludes the terminating null, so one is added before the buffer is sized
            ' and WM_GETTEXT is sent. Windows with no caption are skipped.
            len = SendMessage(lhWndP, WM_GETTEXTLENGTH, IntPtr.Zero, IntPtr.Zero)
            If len > 0 Then
                len = len + 1

                sStr = New System.Text.StringBuilder(len)

                SendMessage(lhWndP, WM_GETTEXT, CType(len, IntPtr), sStr)

                ' InStr is a case-sensitive substring test, so a caption of "Pro - [Quotes]"
                ' matches a search for "Pro".
                If InStr(1, sStr.ToString, sCaption) > 0 Then

                    GetHandleFromPartialCaption = True

                    lWnd = lhWndP

                    Exit Do

                End If

            End If

            lhWndP = GetWindow(lhWndP, GW_HWNDNEXT)

        Loop

    End Function

    ''' <summary>
    ''' For each child of the parent it stores the first SysListView32 inside that child and adds
    ''' the child's caption to chkListbox. The index i and the length len are shared fields, not
    ''' locals.
    ''' </summary>
    Public Function GetWindows(ByVal ParentWindowHandle As IntPtr) As IntPtr()

        Dim hChldHWND As IntPtr

        Dim sStr As System.Text.StringBuilder

        ' Eleven slots, 0 to 10, to begin with; each further child window adds one.
        Dim lhWnds(0 To 10) As IntPtr


        i = 0
        hChldHWND = GetWindow(ParentWindowHandle, GW_CHILD)

        Do Until hChldHWND.Equals(IntPtr.Zero)

            ' The array grows by one slot only once i passes 10, e.g. the twelfth child (i = 11)
            ' makes it 0 to 11.
            If i > UBound(lhWnds) Then ReDim Preserve lhWnds(i)
            ' The slot is still zero here, so FindWindowEx searches from the first child of
            ' hChldHWND.
            lhWnds(i) = FindWindowEx(hChldHWND, lhWnds(i), "SysListView32", "")

            len = SendMessage(hChldHWND, WM_GETTEXTLENGTH, IntPtr.Zero, IntPtr.Zero)

            If len > 0 Then
                len = len + 1

                sStr = New System.Text.StringBuilder(len)

                SendMessage(hChldHWND, WM_GETTEXT, CType(len, IntPtr), sStr)

                ' Children without a caption get no list entry but still use an array slot, so
                ' list positions and array indexes can differ.
                chkListbox.Items.Add(sStr.ToString)
            End If

            hChldHWND = GetWindow(hChldHWND, GW_HWNDNEXT)
            i += 1

        Loop

        ' With fewer than eleven children the remaining slots stay IntPtr.Zero.
        Return lhWnds

    End Function

    Private Sub mnuclient_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuclient.Click
        ClientMaster = New frmClient
        ClientMaster.Show()
    End Sub

    Private Sub mnuscript_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuscript.Click
        ScriptMaster = New frmScript
        ScriptMaster.Show()
    End Sub

    Private Sub mnuclientscript_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuclientscript.Click
        ClientScript = New frmClientScript
        ClientScript.Show()
    End Sub

    Private Sub cmdstopextract_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdstopextract.Click
        ' The day's counter is saved before any check, so it is written even when the stop is
        ' refused below.
        com1 = New OleDbCommand("update smscount set [counter]=" & _
                                gSMSCounter & " where entrydate=? ", con)
        com1.Parameters.AddWithValue("?", Now.Date())
        com1.ExecuteNonQuery()
        ' The full stop path runs only when the web, formula, Excel and live start buttons are all
        ' enabled. Otherwise only extraction itself is stopped in the Else branch.
        If cmdstartweb.Enabled And cmdstartformula.Enabled And cmdstartexcel.Enabled And cmdstartlive.Enabled Then

            ' Each still-running server adds its name, e.g. with sending and posting running the
            ' text becomes " Stop Sending Server , Stop Post SMS ".
            error_mes = ""

            If cmdstartsend.Enabled = False Then
                error_mes = " Stop Sending Server "
            End If

            If cmdstartalert.Enabled = False Then

                If error_mes <> "" Then
                    error_mes = error_mes & ", Stop Alert Server "
                Else
                    error_mes = " Stop Alert Server "
                End If

            End If

            If cmdstartautoreply.Enabled = False Then

                If error_mes <> "" Then
                    error_mes = error_mes & ", Stop AutoReply "
                Else
                    error_mes = " Stop AutoReply "
                End If

            End If


            If cmdstartpost.Enabled = False Then
                If error_mes <> "" Then
                    error_mes = error_mes & ", Stop Post SMS "
                Else
                    error_mes = " Stop Post SMS "
                End If
            End If

            If error_mes <> "" Then
                MsgBox("Please" & error_mes & "First and then click on Stop Extract", , "Stop Error")
                Exit Sub
            Else
                ' Every worker flag is set to 1 together, and the dependent start buttons are
                ' locked again until extraction restarts.
                gflag1 = 1
                gflag2 = 1
                gflag3 = 1
                gflag5 = 1
                gflag4 = 1
                gflag6 = 1

                gauto = 1
                gpost = 1
                glive = 1

                Timer2.Enabled = False
                txtdelay.Enabled = True
                cmdstartextract.Enabled = True
                cmdstopextract.Enabled = False

                cmdstartsend.Enabled = False
                cmdstopsend.Enabled = False
                cmdstartalert.Enabled = False
                cmdstopalert.Enabled = False
                cmdstartautoreply.Enabled = False
                cmdstopautoreply.Enabled = False
                cmdstartpost.Enabled = False
                cmdstoppost.Enabled = False

                C_Extract = Nothing
            End If

        Else
            gflag1 = 1
            Timer2.Enabled = False
            txtdelay.Enabled = True
            cmdstartextract.Enabled = True
            cmdstopextract.Enabled = False
            C_Extract = Nothing
        End If
    End Sub

    Private Sub cmdstartextract_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdstartextract.Click
        ' The worker parses StrData, which Timer2 (ReadData) fills from the checked watch lists.
        ' It does not start while the delay box holds no positive number.
        If Not IsDelay(txtdelay.Text) Then Exit Sub
        ' gflag1 is cleared before the thread starts; both stop paths set it back to 1.
        gflag1 = False
        ' The delay is re-read because the box may have been edited since load, and the box is
        ' then locked while extraction runs.
        gDelay = txtdelay.Text * 1000
        txtdelay.Enabled = False
        C_Extract = New ScriptUpdate
        thr_e = New System.Threading.Thread(AddressOf C_Extract.extract_rate)
        thr_e.Start()
        Timer2.Enabled = True
        cmdstartextract.Enabled = False
        cmdstopextract.Enabled = True
        Check()
    End Sub

    Private Sub cmdsmssetting_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Setting = New frmSMSSettings
        Setting.Show()
    End Sub

    Private Sub mnuexit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuexit.Click
        flag = True
        CloseApplication()
    End Sub

    Private Sub CloseApplication()

        ' The settings are saved before the question, so they are written even when the user
        ' answers No.
        Application.CommonAppDataRegistry.SetValue("Delay", txtdelay.Text)
        Application.CommonAppDataRegistry.SetValue("WebDelay", txtwebdelay.Text)
        Application.CommonAppDataRegistry.SetValue("FormulaDelay", txtfdelay.Text)
        Application.CommonAppDataRegistry.SetValue("ExcelDelay", txtedelay.Text)
        Application.CommonAppDataRegistry.SetValue("BrasatixDelay", txtbdelay.Text)
        Application.CommonAppDataRegistry.SetValue("BrasatixURL", txturl.Text)

        Try
            If flag Then
                flag = False


                Dim ans As String

                ans = MessageBox.Show("Are You Sure Want To Quit From This Application ?", "Odin SMS Manager", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                If ans = vbNo Then
                    flag = True
                    Exit Sub
                Else


                    ' Answering Yes sets every worker flag to 1 and drops each worker reference
                    ' before the window and the message loop are closed.
                    gflag1 = 1
                    gflag2 = 1
                    gflag3 = 1
                    gflag4 = 1
                    gflag5 = 1
                    gflag6 = 1

                    gauto = 1
                    gpost = 1
                    glive = 1

                    C_Extract = Nothing

                    For i = 0 To cnt1 - 1
                        C_Send(i) = Nothing
                    Next

                    For i = 0 To cnt2 - 1
                        C_SendVar(i) = Nothing
                    Next

                    C_Alert = Nothing
                    Web_Extract = Nothing
                    C_Live = Nothing

                    C_Excel = Nothing

                    C_Formula = Nothing
                    Me.Close()
                    Application.Exit()
                    Application.ExitThread()

                End If
            End If

        Catch Ex As Exception

        End Try

    End Sub

    Private Sub cmdstopsend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdstopsend.Click

        ' Only the GroupClass and VariableClass references counted in cnt1 and cnt2 are cleared
        ' here; gflag2 is set to 1 for the other send threads.
        gflag2 = 1
        cmdstartsend.Enabled = True
        cmdstopsend.Enabled = False

        For i = 0 To cnt1 - 1
            C_Send(i) = Nothing
        Next

        For i = 0 To cnt2 - 1
            C_SendVar(i) = Nothing
        Next

    End Sub

    ''' <summary>
    ''' Every active fixed and variable group gets its workers. Through the gateway a group runs n
    ''' script threads (worker k of n takes its share of the members); through the queue folder it
    ''' runs one GroupClass or VariableClass, counted in cnt1 and cnt2 for cmdstopsend.
    ''' </summary>
    Private Sub cmdstartsend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdstartsend.Click
        gflag2 = False
        cnt1 = 0
        cnt2 = 0
        ' The thread counters are locals starting at 0, so each click fills the thread arrays
        ' again from index 0.
        Dim ns, nd, nvs, nvd, n, k As Integer
        Dim groups As New DataTable
        da = New OleDbDataAdapter("select * from fixedgroup where active=True order by groupname", con)
        da.Fill(groups)
        For Each g As DataRow In groups.Rows
            ' A group runs script threads when sending through the gateway or when its scripts
            ' differ. Only a same-scripts group without the gateway uses a GroupClass.
            If ThruInternet Or g("samescripts") = False Then
                ' Through the queue folders a different-scripts group runs one thread.
                n = If(ThruInternet, GroupThreadCount(g("groupname")), 1)
                ' Each worker gets n and its own k, e.g. a gateway thread count of 3 starts
                ' workers 0, 1 and 2 for one group.
                For k = 0 To n - 1
                    If g("samescripts") = True Then
                        C_same_scr(ns) = New SameScriptThread(g("groupname"), n, k, g("TimeInterval"), g("starttime"), g("endtime"))
                        thr_same_scr(ns) = New Thread(AddressOf C_same_scr(ns).Generatesms)
                        thr_same_scr(ns).Start()
                        ns += 1
                    Else
                        C_diff_scr(nd) = New DifferentScriptThread(g("groupname"), n, k, g("TimeInterval"), g("starttime"), g("endtime"))
                        thr_diff_scr(nd) = New Thread(AddressOf C_diff_scr(nd).Generatesms)
                        thr_diff_scr(nd).Start()
                        nd += 1
                    End If
                Next
            Else
                C_Send(cnt1) = New GroupClass(g("groupname"))
                thr_g(cnt1) = New Thread(AddressOf C_Send(cnt1).Generatesms)
                thr_g(cnt1).Start()
                cnt1 += 1
            End If
        Next

        groups = New DataTable
        da = New OleDbDataAdapter("select * from variablegroup where active=True order by groupname", con)
        da.Fill(groups)
        For Each g As DataRow In groups.Rows
            If ThruInternet Or g("samescripts") = False Then
                ' Through the queue folders a different-scripts group runs one thread.
                n = If(ThruInternet, GroupThreadCount(g("groupname")), 1)
                For k = 0 To n - 1
                    If g("samescripts") = True Then
                        ' Variable groups pass only their TimeDifference, where fixed groups pass
                        ' an interval with start and end times.
                        C_var_same_scr(nvs) = New VarSameScriptThread(g("groupname"), n, k, g("TimeDifference"))
                        thr_var_same_scr(nvs) = New Thread(AddressOf C_var_same_scr(nvs).Generatesms)
                        thr_var_same_scr(nvs).Start()
                        nvs += 1
                    Else
                        C_var_diff_scr(nvd) = New VarDiffScriptThread(g("groupname"), n, k, g("TimeDifference"))
                        thr_var_diff_scr(nvd) = New Thread(AddressOf C_var_diff_scr(nvd).Generatesms)
                        thr_var_diff_scr(nvd).Start()
                        nvd += 1
                    End If
                Next
            Else
                C_SendVar(cnt2) = New VariableClass(g("groupname"))
                thr_v(cnt2) = New Thread(AddressOf C_SendVar(cnt2).Generatesms)
                thr_v(cnt2).Start()
                cnt2 += 1
            End If
        Next

        cmdstartsend.Enabled = False
        cmdstopsend.Enabled = True
    End Sub

    ''' <summary>
    ''' The group's own gateway row (frmGroupSettings) sets its thread count; without one the
    ''' settings row's ThreadCount applies.
    ''' </summary>
    Private Function GroupThreadCount(ByVal group As String) As Integer
        GroupThreadCount = ThreadCount
        ' Only the first gsettings row for the group is read, with the group name bound as a
        ' parameter.
        Dim gcom As New OleDbCommand("select * from gsettings where groupname=? ", con)
        gcom.Parameters.AddWithValue("?", group)
        Dim gdr As OleDbDataReader = gcom.ExecuteReader
        If gdr.Read Then GroupThreadCount = gdr("threadcount")
        gdr.Close()
    End Function

    ''' <summary>
    ''' Runs on every text change, typed or chosen, so the combo is completed and the SMS view
    ''' refreshed for each keystroke.
    ''' </summary>
    Private Sub cmbclient_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbclient.TextChanged
        AutoCompleteCombo(sender)
        RefreshSMS()
    End Sub

End Class
