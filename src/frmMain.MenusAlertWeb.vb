' Main form logic for composing the SMS preview, polling other windows for text, and starting or
' stopping background services. RefreshSMS builds the preview text from database rows: first a
' settings row for the chosen group (or the Default row), then the client's scripts, and finally
' each script's quote fields. Timer1 repeats that preview on every tick, reloads the script grid,
' copies the shared counters and log into the form, and can send a stop notice. Timer2 gathers
' text from the checked child windows into MainModule.StrData. The start and stop buttons share
' state through MainModule flags and worker objects. They enable and disable each other, and Check
' re-enables the dependent services after a source starts.
Imports System.Data.OleDb
Imports System.IO.StreamReader
Imports System.Net.Mail
Imports System.Runtime.InteropServices
Imports ElveLin.BII.SMS
Imports System.Net.Sockets
Imports Odin_Tools.Excel_DataExtract

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Puts the finished text in txtmessage and its length in lblcount. tdr2 holds the settings row
    ''' and stays open for the whole build, because its check and label columns are read again for
    ''' every script row. tdr walks the script list, and tdr1 walks the scriptinfo rows for one
    ''' script.
    ''' </summary>
    Private Sub RefreshSMS()
        Dim sstr As String = ""
        Dim sep As String
        Try
            ' With no client selected nothing is read, and the message box keeps its earlier text.
            If cmbclient.Text <> "" Then

                If cmbgroup.Text <> "" Then

                    tcom2 = New OleDb.OleDbCommand("select * from smssetting where groupname=? ", tcon1)
                    tcom2.Parameters.AddWithValue("@groupname", Me.cmbgroup.Text)
                    tdr2 = tcom2.ExecuteReader
                    ' A group with no smssetting row of its own falls back to the row named
                    ' 'Default'. If that row is also missing, Read fails and sstr stays empty.
                    If tdr2.HasRows = False Then
                        tdr2.Close()
                        tcom2 = New OleDb.OleDbCommand("select * from smssetting where groupname= 'Default' ", tcon1)
                        tdr2 = tcom2.ExecuteReader
                    End If
                    If tdr2.Read Then
                        sstr = ""
                        ' The value "Space" gives a space, and any other value gives a new line.
                        ' The separator goes after the header, after the time and after each
                        ' script line.
                        If tdr2("optseperator") = "Space" Then
                            sep = " "
                        Else
                            sep = vbNewLine
                        End If
                        If tdr2("header").ToString <> "" Then
                            sstr = tdr2("header") & sep
                        Else
                            sstr = ""
                        End If
                        ' The time part is the label text followed at once by the current short
                        ' time, with nothing between them.
                        If tdr2("chktime") = True Then
                            sstr = sstr & tdr2("txttime") & Now.ToShortTimeString & sep
                        End If
                        ' Only scripts of the selected group count, and only when the client is a
                        ' member of that group. If no row matches, the client's own clientscript
                        ' list is used.
                        tcom = New OleDb.OleDbCommand("select groupscript.* from groupscript,clientmaster,groupclient where groupscript.groupname=groupclient.groupname and groupclient.clientname=clientmaster.clientname and clientmaster.clientname=? and groupscript.groupname=? ", tcon1)
                        tcom.Parameters.AddWithValue("@clientname", cmbclient.Text)
                        tcom.Parameters.AddWithValue("@groupname", Me.cmbgroup.Text)
                        tdr = tcom.ExecuteReader
                        If tdr.HasRows = False Then
                            tdr.Close()
                            tcom = New OleDb.OleDbCommand("select * from clientscript where clientname=? ", tcon1)
                            tcom.Parameters.AddWithValue("@clientname", Me.cmbclient.Text)
                            tdr = tcom.ExecuteReader
                        End If
                        While tdr.Read
                            ' Each scriptinfo row with this name becomes one line of the message.
                            tcom1 = New OleDb.OleDbCommand("select * from scriptinfo where scriptname=? ", tcon1)
                            tcom1.Parameters.AddWithValue("@scriptname", tdr("scriptname").ToString)
                            tdr1 = tcom1.ExecuteReader
                            While tdr1.Read
                                ' Each enabled field adds its label and then its value, with no
                                ' separator between fields. For example, labels "Sym:" and "LTP:"
                                ' give "Sym:ABC LTP:100" only if the labels themselves carry the
                                ' spaces.
                                If tdr2("chksymbol") = True Then
                                    sstr = sstr & tdr2("txtsymbol") & tdr1("scriptname")
                                End If
                                If tdr2("chkshort") = True Then
                                    sstr = sstr & tdr2("txtshort") & tdr1("shortname")
                                End If
                                If tdr2("chklasttrade") = True Then
                                    sstr = sstr & tdr2("txtltrade") & tdr1("lasttrade")
                                End If
                                If tdr2("chkchange") = True Then
                                    sstr = sstr & tdr2("txtchange") & tdr1("change")
                                End If
                                If tdr2("chklttime") = True Then
                                    sstr = sstr & tdr2("txtlttime") & tdr1("lasttradetime")
                                End If
                                If tdr2("chkopen") = True Then
                                    sstr = sstr & tdr2("txtopen") & tdr1("openprice")
                                End If
                                If tdr2("chkhigh") = True Then
                                    sstr = sstr & tdr2("txthigh") & tdr1("dayhigh")
                                End If
                                If tdr2("chklow") = True Then
                                    sstr = sstr & tdr2("txtlow") & tdr1("daylow")
                                End If
                                If tdr2("chkpclose") = True Then
                                    sstr = sstr & tdr2("txtpclose") & tdr1("prevclose")
                                End If
                                If tdr2("chkvolume") = True Then
                                    sstr = sstr & tdr2("txtvolume") & tdr1("volume")
                                End If
                                ' VB's Trim strips only spaces, and it works on the whole message
                                ' so far, not just this line. With sep " ", header "Rates" and one
                                ' field "A:" / "100", the text goes "Rates " then "Rates A:100",
                                ' and after this step "Rates A:100 ". With a newline separator the
                                ' earlier newlines survive.
                                sstr = Trim(sstr) & sep
                            End While
                            tdr1.Close()
                        End While
                        tdr.Close()
                        ' The footer follows the last line's separator directly, so it gets no
                        ' separator of its own.
                        If tdr2("footer").ToString <> "" Then
                            sstr = sstr & tdr2("footer")
                        End If
                    End If
                Else
                    ' With no group chosen, the Default settings row is used, and the script query
                    ' has no group condition.
                    tcom2 = New OleDb.OleDbCommand("select * from smssetting where groupname= 'Default' ", tcon1)
                    tdr2 = tcom2.ExecuteReader
                    If tdr2.Read Then
                        sstr = ""
                        If tdr2("optseperator") = "Space" Then
                            sep = " "
                        Else
                            sep = vbNewLine
                        End If
                        If tdr2("header").ToString <> "" Then
                            sstr = tdr2("header") & sep
                        Else
                            sstr = ""
                        End If
                        If tdr2("chktime") = True Then
                            sstr = sstr & tdr2("txttime") & Now.ToShortTimeString & sep
                        End If
                        ' Scripts come from every group that contains the client. A script listed
                        ' in several of those groups gives one line for each listing.
                        tcom = New OleDb.OleDbCommand("select groupscript.* from groupscript,clientmaster,groupclient where groupscript.groupname=groupclient.groupname and groupclient.clientname=clientmaster.clientname and clientmaster.clientname=? ", tcon1)
                        tcom.Parameters.AddWithValue("@clientname", cmbclient.Text)
                        tdr = tcom.ExecuteReader
                        If tdr.HasRows = False Then
                            tdr.Close()
                            tcom = New OleDb.OleDbCommand("select * from clientscript where clientname=? ", tcon1)
                            tcom.Parameters.AddWithValue("@clientname", Me.cmbclient.Text)
                            tdr = tcom.ExecuteReader
                        End If
                        While tdr.Read

                            tcom1 = New OleDb.OleDbCommand("select * from scriptinfo where scriptname=? ", tcon1)
                            tcom1.Parameters.AddWithValue("@scriptname", tdr("scriptname").ToString)
                            tdr1 = tcom1.ExecuteReader
                            While tdr1.Read
                                If tdr2("chksymbol") = True Then
                                    sstr = sstr & tdr2("txtsymbol") & tdr1("scriptname")
                                End If
                                If tdr2("chkshort") = True Then
                                    sstr = sstr & tdr2("txtshort") & tdr1("shortname")
                                End If
                                If tdr2("chklasttrade") = True Then
                                    sstr = sstr & tdr2("txtltrade") & tdr1("lasttrade")
                                End If
                                If tdr2("chkchange") = True Then
                                    sstr = sstr & tdr2("txtchange") & tdr1("change")
                                End If
                                If tdr2("chklttime") = True Then
                                    sstr = sstr & tdr2("txtlttime") & tdr1("lasttradetime")
                                End If
                                If tdr2("chkopen") = True Then
                                    sstr = sstr & tdr2("txtopen") & tdr1("openprice")
                                End If
                                If tdr2("chkhigh") = True Then
                                    sstr = sstr & tdr2("txthigh") & tdr1("dayhigh")
                                End If
                                If tdr2("chklow") = True Then
                                    sstr = sstr & tdr2("txtlow") & tdr1("daylow")
                                End If
                                If tdr2("chkpclose") = True Then
                                    sstr = sstr & tdr2("txtpclose") & tdr1("prevclose")
                                End If
                                If tdr2("chkvolume") = True Then
                                    sstr = sstr & tdr2("txtvolume") & tdr1("volume")
                                End If
                                sstr = Trim(sstr) & sep
                            End While
                            tdr1.Close()
                        End While
                        tdr.Close()
                        If tdr2("footer").ToString <> "" Then
                            sstr = sstr & tdr2("footer")
                        End If
                    End If
                End If
                ' Both branches reach this point, so tdr2 is closed here even when Read found no
                ' row.
                tdr2.Close()
                Me.txtmessage.Text = sstr
                Me.lblcount.Text = Me.txtmessage.Text.Length
            End If
        Catch ex As Exception
            ' On an error, txtmessage and lblcount keep their previous values.
            MsgBox(ex.Message & ex.StackTrace, MsgBoxStyle.OkOnly, "Error")
        End Try

    End Sub


    ''' <summary>
    ''' The count is the raw character length, so each vbNewLine separator adds two.
    ''' </summary>
    Private Sub txtmessage_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtmessage.TextChanged
        Me.lblcount.Text = Me.txtmessage.Text.Length
    End Sub


    ''' <summary>
    ''' Each tick reloads all of scriptinfo through con, a different connection from the tcon1 used
    ''' by RefreshSMS. The tick then rebuilds the preview, so any hand edit in txtmessage is
    ''' replaced while a client is selected.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Try
            Me.lblcounter.Text = MainModule.gSMSCounter
            Me.rtbprocess.Text = MainModule.globaltext
            Dim dt As New DataTable
            tda = New OleDbDataAdapter("select * from scriptinfo order by scriptname", con)
            tda.Fill(dt)
            tda.Dispose()
            dgscriptinfo.DataSource = dt
            RefreshSMS()
            ' Runs only while extraction is running, which is when its start button is disabled.
            ' gCounter is read here but never changed.
            If cmdstartextract.Enabled = False Then
                If MainModule.gCounter >= 5 Then
                    ' The stop line goes at the start of the log on every tick while gCounter is 5
                    ' or more. rtbprocess shows it on the next tick.
                    MainModule.globaltext = MainModule.globaltext.Insert(0, "Data Update Stopped thru Odin." & Now() & vbNewLine)
                    ' The notice is sent on every tick where gCounter is exactly 6.
                    If MainModule.gCounter = 6 Then
                        If MainModule.ThruInternet = True Then
                            ' CheckInternetExpire receives the number as stored, before any prefix
                            ' is added.
                            CheckInternetExpire(MainModule.OdinStopNo)
                            Dim stopno As String
                            If MainModule.MobileFormat = "International" Then
                                ' "91" is prepended only when MobileFormat is "International".
                                stopno = "91" + MainModule.OdinStopNo
                            Else
                                stopno = MainModule.OdinStopNo
                            End If
                            ' On the web path this method raises gSMSCounter itself. The
                            ' GenerateSMS path leaves the counter alone here.
                            MakeWebRequest(stopno, "Data Update Stopped thru Odin.")
                            MainModule.gSMSCounter = MainModule.gSMSCounter + 1
                        Else
                            GenerateSMS(MainModule.OdinStopNo, "Data Update Stopped thru Odin.")
                        End If

                    End If

                End If

            End If

        Catch ex As Exception
            ' A failure anywhere, including the grid reload, skips the rest of the tick. The next
            ' tick tries again.
            MsgBox(ex.Message & ex.StackTrace)
        End Try
    End Sub


    Private Sub mnuscriptdetail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuscriptdetail.Click
        MainModule.ScriptDetail = New frmScriptInfo
        MainModule.ScriptDetail.Show()
    End Sub

    Private Sub txtdelay_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtdelay.TextChanged
        ' The text is read as seconds and converted to milliseconds for both timers, e.g. "5"
        ' gives 5000 ms. Text that is not a positive number (empty while a new value is typed, or
        ' 0, which is no Timer interval) is neither saved nor used: the last delay stays.
        If Not IsDelay(Me.txtdelay.Text) Then Exit Sub
        ' The raw text is stored, so a fractional value such as "0.5" is written to the registry
        ' as typed.
        Application.CommonAppDataRegistry.SetValue("Delay", Me.txtdelay.Text)
        ' The string converts to a number implicitly. IsDelay has already ensured it is numeric,
        ' so "0.5" gives 500 ms.
        MainModule.gDelay = Me.txtdelay.Text * 1000
        Me.Timer1.Interval = MainModule.gDelay
        Me.Timer2.Interval = MainModule.gDelay
    End Sub

    ''' <summary>
    ''' The one rule for the delay box, shared by load, typing and Start Extract: a number of
    ''' seconds that gives at least 1 ms.
    ''' </summary>
    Private Function IsDelay(ByVal text As String) As Boolean
        ' The conversion happens only when IsNumeric is true, because AndAlso short-circuits.
        ' "0.001" gives 1 and passes, "0.0005" gives 0.5 and fails, and any negative value fails.
        Return IsNumeric(text) AndAlso text * 1000 >= 1
    End Function

    ''' <summary>
    ''' Hide keeps this form, and the timers it owns, alive while the register dialog is shown.
    ''' </summary>
    Private Sub mnuregister_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuregister.Click
        MainModule.Dia1 = New Dialog1
        MainModule.Dia1.Show()
        Me.Hide()
    End Sub

    Private Sub mnuunregister_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuunregister.Click
        Dim result As String
        result = MessageBox.Show("Are You Sure Want To Unregister This Application ?", "Unregister - Odin SMS Manager", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        ' No leaves everything as it was. Any other result opens the unregister dialog and hides
        ' this form.
        If result = vbNo Then
        Else
            MainModule.Dia2 = New Dialog2
            MainModule.Dia2.Show()
            Me.Hide()
        End If

    End Sub

    ''' <summary>
    ''' Returns "" for a zero handle. Otherwise there is no Return, so the value is Nothing, and
    ''' callers use MainModule.StrData instead.
    ''' </summary>
    Function WindowText(ByVal hWnd As IntPtr)
        If hWnd.Equals(IntPtr.Zero) Then
            Return ""
        Else
            ' SendMessage waits until the window has handled the message, so the clipboard read
            ' below sees whatever that handling left there.
            SendMessage(hWnd, 273, W_PARA, IntPtr.Zero)
            ' Text is appended, never replaced, so one ReadData pass joins the text of all checked
            ' windows in the order they are checked.
            MainModule.StrData = MainModule.StrData & Clipboard.GetText
            SendMessage(hWnd, 775, IntPtr.Zero, IntPtr.Zero)
        End If
    End Function


    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        ' Each tick replaces StrData with a fresh read.
        ReadData()
    End Sub

    Private Sub ReadData()
        Try
            ' Cleared first, so StrData holds only this pass's text and not text from earlier
            ' ticks.
            MainModule.StrData = ""
            For Each idx In chkListbox.CheckedIndices
                ' The checked index is used directly as a position in chldwnds. The list entries
                ' and chldwnds must therefore stay in the same order, and refreshing one without
                ' the other maps boxes to the wrong windows.
                WindowText(chldwnds(CInt(idx)))
            Next
        Catch ex As Exception
            MsgBox(ex.Message & ex.StackTrace, MsgBoxStyle.OkOnly, "Error")
        End Try
    End Sub

    Private Sub cmdclear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdclear.Click
        ' Only the shared text is cleared. rtbprocess empties when Timer1 next copies globaltext
        ' into it.
        MainModule.globaltext = ""
    End Sub

    Private Sub cmdrefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdrefresh.Click
        ' Rebuilds the window list, so checked items must be chosen again.
        FindHandlesAndDisplayWindows()
    End Sub

    Private Sub chkListbox_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkListbox.Click
        ' Shown on every click in the list, including clicks that only check or uncheck an item.
        MsgBox("Please include following columns to ODIN Market Watch " & vbNewLine &
               " Symbol | Ser/Exp | Last Traded Price | % Change | Open | High | Low | Close | Volume | Last Traded Time | Strike Price | Option Type ", MsgBoxStyle.OkOnly, "ODIN Column Profile")
    End Sub

    Private Sub mnuaboutus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuaboutus.Click
        MainModule.ObjAboutUs = New frmAboutUs1
        MainModule.ObjAboutUs.Show()
    End Sub

    Private Sub mnufixed_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnufixed.Click
        ' Each menu handler creates a new form and stores it in a MainModule field, replacing the
        ' earlier reference. A form opened before stays open.
        MainModule.FixedGrp = New frmFixedGroup
        MainModule.FixedGrp.Show()
    End Sub

    Private Sub mnuvariable_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuvariable.Click
        MainModule.VarGrp = New frmVariableGroup
        MainModule.VarGrp.Show()
    End Sub

    Private Sub mnuclientalert_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuclientalert.Click
        MainModule.ClientAlert = New frmClientAlertSetting
        MainModule.ClientAlert.Show()
    End Sub

    Private Sub mnusendtips_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnusendtips.Click
        MainModule.SendTips = New frmTips
        MainModule.SendTips.Show()
    End Sub

    Private Sub mnualert_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnualert.Click
        MainModule.AlertMaster = New frmAlertManagement
        MainModule.AlertMaster.Show()

    End Sub

    Private Sub mnuquicksms_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuquicksms.Click
        MainModule.QuickSMS = New frmQuickSMS
        MainModule.QuickSMS.Show()
    End Sub

    Private Sub mnugateway_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnugateway.Click
        MainModule.Settings = New frmSettings
        MainModule.Settings.Show()
    End Sub

    Private Sub mnudate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnudate.Click
        MainModule.DateSetting = New frmDateSetting
        MainModule.DateSetting.Show()
    End Sub

    Private Sub cmdstopalert_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdstopalert.Click
        ' gflag3 = True is the stop signal for the alert thread. Dropping C_Alert does not end the
        ' thread, because its delegate still references the object.
        MainModule.gflag3 = True
        Me.cmdstartalert.Enabled = True
        Me.cmdstopalert.Enabled = False
        MainModule.C_Alert = Nothing
    End Sub

    Private Sub cmdstartalert_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdstartalert.Click
        ' The flag is cleared before the thread starts, so a stop signal left over from an earlier
        ' run is not seen.
        MainModule.gflag3 = False
        MainModule.C_Alert = New AlertThread
        MainModule.thr_alert = New System.Threading.Thread(AddressOf MainModule.C_Alert.CheckAlerts)
        MainModule.thr_alert.Start()
        Me.cmdstartalert.Enabled = False
        Me.cmdstopalert.Enabled = True
    End Sub

    Private Sub mnufile2sms_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnufile2sms.Click
        MainModule.FileToSMS = New frmExcelToSMS
        MainModule.FileToSMS.Show()
    End Sub

    Private Sub mnugroupscript_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnugroupscript.Click
        MainModule.GroupScript = New frmGroupScript
        MainModule.GroupScript.Show()
    End Sub

    Private Sub mnuwebitem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuwebitem.Click
        MainModule.WebItems = New frmItem
        MainModule.WebItems.Show()
    End Sub

    Private Sub mnuwebsetting_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuwebsetting.Click
        MainModule.WebItemSetting = New frmWebSetting
        MainModule.WebItemSetting.Show()
    End Sub

    Private Sub mnusmssetting_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnusmssetting.Click
        MainModule.Setting = New frmSMSSettings
        MainModule.Setting.Show()
    End Sub

    Private Sub mnuunresolved_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuunresolved.Click
        MainModule.UnResolved = New frmUnResolved
        MainModule.UnResolved.Show()
    End Sub


    Private Sub cmdstopweb_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdstopweb.Click
        ' Today's SMS count is saved before any other check, so it is written even when the stop
        ' is refused. Only an existing smscount row for today is updated.
        MainModule.com1 = New OleDb.OleDbCommand("update smscount set [counter]=" & MainModule.gSMSCounter & " where entrydate=? ", MainModule.con)
        MainModule.com1.Parameters.AddWithValue("?", Now().Date)
        MainModule.com1.ExecuteNonQuery()
        ' True when the other four sources are idle, which makes the web source the last one
        ' running. Sending, alert, autoreply and post must then be stopped first.
        If Me.cmdstartextract.Enabled = True And Me.cmdstartformula.Enabled = True And Me.cmdstartexcel.Enabled = True And Me.cmdstartlive.Enabled = True Then
            error_mes = ""
            If Me.cmdstartsend.Enabled = False Then
                ' Parts join as in "Please Stop Sending Server , Stop AutoReply First and then
                ' click on Stop Extract" when sending and autoreply are running.
                error_mes = " Stop Sending Server "
            End If
            If Me.cmdstartalert.Enabled = False Then
                If error_mes <> "" Then
                    error_mes = error_mes & ", Stop Alert Server "
                Else
                    error_mes = " Stop Alert Server "
                End If
            End If

            If Me.cmdstartautoreply.Enabled = False Then
                If error_mes <> "" Then
                    error_mes = error_mes & ", Stop AutoReply "
                Else
                    error_mes = " Stop AutoReply "
                End If
            End If
            If Me.cmdstartpost.Enabled = False Then
                If error_mes <> "" Then
                    error_mes = error_mes & ", Stop Post SMS "
                Else
                    error_mes = " Stop Post SMS "
                End If
            End If
            If error_mes <> "" Then
                MsgBox("Please" & error_mes & "First and then click on Stop Extract", MsgBoxStyle.OkOnly, "Stop Error")
            Else
                ' Every stop flag is set together, so any worker still reading one of them ends.
                MainModule.gflag6 = True
                MainModule.gflag5 = True
                MainModule.gflag4 = True
                MainModule.gflag2 = True
                MainModule.gflag3 = True
                MainModule.gflag1 = True
                MainModule.gauto = True
                MainModule.gpost = True
                MainModule.glive = True
                Me.txtwebdelay.Enabled = True
                Me.cmdstartweb.Enabled = True
                Me.cmdstopweb.Enabled = False
                ' Both the start and the stop buttons of each dependent service are disabled.
                ' Check re-enables their start buttons once a source is started again.
                Me.cmdstartsend.Enabled = False
                Me.cmdstopsend.Enabled = False
                Me.cmdstartalert.Enabled = False
                Me.cmdstopalert.Enabled = False
                Me.cmdstartautoreply.Enabled = False
                Me.cmdstopautoreply.Enabled = False
                Me.cmdstartpost.Enabled = False
                Me.cmdstoppost.Enabled = False
                MainModule.Web_Extract = Nothing
            End If
        Else
            ' Another source is still running, so only the web worker's flag is set and the
            ' dependent services keep running.
            MainModule.gflag4 = True
            Me.txtwebdelay.Enabled = True
            Me.cmdstartweb.Enabled = True
            Me.cmdstopweb.Enabled = False
            MainModule.Web_Extract = Nothing
        End If

    End Sub

    Private Sub cmdstartweb_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdstartweb.Click
        MainModule.gflag4 = False
        ' The delay is taken before the thread starts, and the box is locked so that it cannot
        ' change while the thread runs.
        MainModule.gWebDelay = Me.txtwebdelay.Text
        Me.txtwebdelay.Enabled = False
        MainModule.Web_Extract = New WebScriptUpdate
        MainModule.thr_w = New System.Threading.Thread(AddressOf MainModule.Web_Extract.extract_webrate)
        MainModule.thr_w.Start()
        Me.cmdstartweb.Enabled = False
        Me.cmdstopweb.Enabled = True
        ' Runs after cmdstartweb is disabled, so Check sees the web source as running.
        Check()
    End Sub

    Private Sub txtwebdelay_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtwebdelay.TextChanged
        ' Every edit is stored and applied as typed, with no check. The box is disabled while the
        ' web worker runs, so edits only affect the next start.
        Application.CommonAppDataRegistry.SetValue("WebDelay", Me.txtwebdelay.Text)
        MainModule.gWebDelay = Me.txtwebdelay.Text
    End Sub

    Private Sub mnuclientsearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuclientsearch.Click
        MainModule.ClientSearch = New frmClientSearch
        MainModule.ClientSearch.Show()
    End Sub

    Private Sub SMSSettingGroupToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SMSSettingGroupToolStripMenuItem.Click
        MainModule.GSetting = New frmGroupSMSSettings
        MainModule.GSetting.Show()
    End Sub

    Private Sub mnuformulaitem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuformulaitem.Click
        MainModule.FItem = New frmFormulaItem
        MainModule.FItem.Show()
    End Sub


    ''' <summary>
    ''' The test passes when any of the extract, web, formula or excel start buttons is enabled.
    ''' cmdstartlive is not part of it. For example, after cmdstartweb disables its own button, an
    ''' idle extract button still satisfies the test.
    ''' </summary>
    Private Sub Check()
        If cmdstartextract.Enabled = True Or cmdstartweb.Enabled = True Or cmdstartformula.Enabled = True Or cmdstartexcel.Enabled = True Then
            ' A service whose start and stop buttons are both disabled, as cmdstopweb leaves them,
            ' gets its start button back. A service that is running or already ready is left
            ' unchanged.
            If cmdstopsend.Enabled = False And cmdstartsend.Enabled = False Then
                cmdstartsend.Enabled = True
            End If

            If cmdstopalert.Enabled = False And cmdstartalert.Enabled = False Then
                cmdstartalert.Enabled = True
            End If
            If cmdstopautoreply.Enabled = False And cmdstartautoreply.Enabled = False Then
                cmdstartautoreply.Enabled = True
            End If
            If cmdstoppost.Enabled = False And cmdstartpost.Enabled = False Then
                cmdstartpost.Enabled = True
            End If
        End If
    End Sub

End Class
